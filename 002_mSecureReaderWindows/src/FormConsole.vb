' Builds a tabbed console window with one page for each entry in AppCore.Instances, and each page
' hosts a UcConsole tied to that instance's switch name. On load, the form is set up through
' SetFormControl using SwitchName, then the pages are filled, and the form is kept topmost. As
' each page is built, a start entry is written to that instance's protocol.
Imports Telerik.WinControls.UI
Imports veldeDor.Library.mExtenders.ExtendersUi
Imports veldeDor.Library
Imports mSecureReaderDataAccess

Public Class FormConsole
    ''' <summary>
    ''' Must be set before Load, since Load uses it for SetFormControl and for choosing which page
    ''' starts selected.
    ''' </summary>
    Public Property SwitchName As String = String.Empty
    Private Sub FormConsole_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetFormControl(Me, , SwitchName, , , , )

        Call FillInstances()

        Me.TopMost = True

    End Sub

    Private Sub FillInstances()

        Dim objPage As RadPageViewPage = Nothing
        Dim usercontrol As UcConsole = Nothing

        For Each objInstance In AppCore.Instances

            objPage = New RadPageViewPage

            With objPage
                .Image = veldeDor.Library.mExtenders.ExtendImagesAndBitmaps.Resize(Datas.Instances(objInstance.SwitchName).ProviderLogo, 24)
                ' The leading spaces separate the text from the logo only when a resized logo
                ' exists.
                If Not IsNothing(.Image) Then
                    .Text = "  " & objInstance.SwitchName
                Else
                    .Text = objInstance.SwitchName
                End If
                .ToolTipText = objInstance.Title
                .Tag = objInstance.SwitchName

                '--Start protocol
                Call Datas.Instances(objInstance.SwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Start, "FormConsole.FillInstances", "Start")

                usercontrol = New UcConsole
                usercontrol.Dock = DockStyle.Fill
                usercontrol.SwitchName = objInstance.SwitchName
                .Controls.Add(usercontrol)
            End With

            pageviewInstances.Pages.Add(objPage)
            ' Matching ignores case, so a SwitchName of "abc" selects the page for "ABC".
            If objInstance.SwitchName.Equals(SwitchName, StringComparison.OrdinalIgnoreCase) Then
                pageviewInstances.SelectedPage = objPage
            End If
        Next

    End Sub

End Class
