''' <summary>
''' Members the data layer calls on ServiceInstance: the service address, the owner's email and
''' an argument-less online check.
''' </summary>
Partial Public Class ServiceInstance

    ''' <summary>The base address of the web services (WsBaseURL), e.g. for "$[Url]" in texts.</summary>
    Public ReadOnly Property Item(reload As Boolean) As String
        Get
            Return WsBaseURL(reload)
        End Get
    End Property

    ''' <summary>The base address of the web services, for "$[service.url]".</summary>
    Public ReadOnly Property MainUrl As String
        Get
            Return WsBaseURL(False)
        End Get
    End Property

    ''' <summary>
    ''' The email of the logged-in account; when no account was checked yet, the owner's email
    ''' from the licence.
    ''' </summary>
    Public Function OwnerEmail() As String
        If Not IsNothing(_BenutzerItem) AndAlso Len(_BenutzerItem.Email) > 0 Then Return _BenutzerItem.Email
        Return Datas.Instances(SwitchName).OwnerEmail(False)
    End Function

End Class
