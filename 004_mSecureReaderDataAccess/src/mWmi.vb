Imports System.Management

Namespace Global.veldeDor.Library.mWmi

    ''' <summary>
    ''' Windows facts read through WMI (System.Management). Where WMI is not there (Mono, Linux) the
    ''' query fails and the callers' error paths take over.
    ''' </summary>
    Public Module WMIAccess

        ''' <summary>
        ''' The product key stored in the firmware (SoftwareLicensingService.OA3xOriginalProductKey);
        ''' "" with the reason in err when there is none or WMI fails.
        ''' </summary>
        Public Function GetWindowsProductKey(ByRef err As String) As String
            Try
                Using searcher As New ManagementObjectSearcher("SELECT OA3xOriginalProductKey FROM SoftwareLicensingService")
                    For Each mo As ManagementObject In searcher.Get()
                        Dim key = mo("OA3xOriginalProductKey")
                        If Not IsNothing(key) AndAlso Len(CStr(key)) > 0 Then Return CStr(key)
                    Next
                End Using
                err = "no product key found"
            Catch ex As Exception
                err = ex.Message
            End Try
            Return String.Empty
        End Function

    End Module

    ''' <summary>
    ''' Printer facts read through WMI (Win32_Printer).
    ''' </summary>
    Public Module mPrinterAccess

        ''' <summary>
        ''' The properties (Caption, DeviceID, DriverName, PortName, ...) of the printer named
        ''' printerName; Nothing when no such printer is known. Throws when WMI is not available.
        ''' </summary>
        Public Function PrinterProperties(printerName As String) As PropertyDataCollection
            Dim name = Replace(Replace(printerName, "\", "\\"), "'", "\'")
            Using searcher As New ManagementObjectSearcher("SELECT * FROM Win32_Printer WHERE Name = '" & name & "'")
                For Each mo As ManagementObject In searcher.Get()
                    Return mo.Properties
                Next
            End Using
            Return Nothing
        End Function

    End Module

End Namespace
