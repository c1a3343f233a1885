Option Compare Text

Imports System.Runtime.CompilerServices
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports Telerik.WinControls.UI
Imports veldeDor.Library.mUITools.Windows

Namespace Global.veldeDor.Library.mExtenders

    ''' <summary>
    ''' Sets the caption of a control from its label text and registers the control with
    ''' ControlsHandler, so the labels editor finds its key. The text comes from
    ''' LabelTools.Text(key, defaultText, languageId, switchName); without a key it is
    ''' "mSecureReader.[UserControl or Form type].[control name].Text" and the default is the
    ''' control's current text. "$[..]" placeholders are replaced from the given list. Every change
    ''' goes through the ControlDelegates of mUITools, so the calls may come from any thread. The
    ''' key "&lt;leer&gt;" shows an empty text and registers nothing. Only SetCheckboxControl is an
    ''' extension (of CheckBox): an extension of Control would capture the unqualified calls made
    ''' inside a control as calls on Me.
    ''' </summary>
    Public Module ExtendersUi
        Private Const EmptyKey As String = "<leer>"
        ''' <summary>Shows the tooltip texts given as strings.</summary>
        Private ReadOnly ToolTips As New ToolTip

        Public Function GetPath(ctrl As Control) As String
            Return mSecureReader_Windows.ControlsHandler.GetPath(ctrl)
        End Function
        Public Function GetTopControl(ctrl As Control, Optional namePattern As String = "") As Control
            Return mSecureReader_Windows.ControlsHandler.GetTopControl(ctrl, namePattern)
        End Function

        ''' <summary>Example: "mSecureReader.UcLogIn.bLogIn.Text" for bLogIn inside UcLogIn.</summary>
        Private Function DefaultKey(ctrl As Control, name As String) As String
            Dim top As Control = GetTopControl(ctrl)
            Return "mSecureReader." & If(IsNothing(top), "", top.GetType.Name & ".") & name & ".Text"
        End Function

        Private Function LabelText(key As String, defaultText As String, languageId As Integer, switchName As String, placeholders As List(Of KeyValuePair(Of String, String))) As String
            If key = EmptyKey Then Return String.Empty
            Return ExtendStrings.ReplacePlaceholders(LabelTools.Text(key, defaultText, CShort(languageId), switchName), placeholders)
        End Function

        Private Sub Register(ctrl As Control, key As String, switchName As String, defaultText As String)
            If Not IsNothing(ctrl) AndAlso key <> EmptyKey Then mSecureReader_Windows.ControlsHandler.RegisterControl(ctrl, key, switchName, defaultText)
        End Sub

        Private Sub SetToolTip(ctrl As Control, toolTip As String)
            If Len(toolTip) > 0 Then UIs.ControlDelegates.SetToolTip(ctrl, ToolTips, toolTip)
        End Sub

#Region "Labels"
        ''' <summary>
        ''' ctrl is a Control (a Label, RadLabel or any other) or a RadLabelElement. toolTip is a
        ''' ToolTip, which then shows the text, or a tooltip string. An empty foreColor keeps the
        ''' current colour.
        ''' </summary>
        Public Sub SetLabelControl(ctrl As Object, key As String, defaultText As String, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing, Optional foreColor As Color = Nothing, Optional toolTip As Object = Nothing)
            Dim text As String = LabelText(key, defaultText, languageId, switchName, placeholders)
            SetLabel(ctrl, text, visible, enabled, foreColor, toolTip)
            If TypeOf ctrl Is RadLabelElement Then
                ' An element is no Control: it is registered as a virtual control.
                If key <> EmptyKey Then mSecureReader_Windows.ControlsHandler.RegisterControlVirtual(Nothing, If(Len(ctrl.Name) > 0, ctrl.Name, key), switchName, key, defaultText)
            Else
                Register(ctrl, key, switchName, defaultText)
            End If
        End Sub
        ''' <summary>A label key given without its default text.</summary>
        Public Sub SetLabelControl(ctrl As Object, key As String, languageId As Integer, switchName As String, visible As Boolean, enabled As Boolean, placeholders As List(Of KeyValuePair(Of String, String)), foreColor As Color, toolTip As Object)
            SetLabelControl(ctrl, key, CStr(ctrl.Text), languageId, switchName, visible, enabled, placeholders, foreColor, toolTip)
        End Sub
        ''' <summary>The key is built from the control's name.</summary>
        Public Sub SetLabelControl(ctrl As Object, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing, Optional foreColor As Color = Nothing, Optional toolTip As Object = Nothing)
            Dim key As String = If(TypeOf ctrl Is Control, DefaultKey(ctrl, ctrl.Name), "mSecureReader." & ctrl.Name & ".Text")
            SetLabelControl(ctrl, key, CStr(ctrl.Text), languageId, switchName, visible, enabled, placeholders, foreColor, toolTip)
        End Sub
        ''' <summary>Only shows or hides and enables or disables; the text stays.</summary>
        Public Sub SetLabelControl(ctrl As Object, visible As Boolean, enabled As Boolean)
            SetLabel(ctrl, Nothing, visible, enabled, Nothing, Nothing)
        End Sub

        Private Sub SetLabel(ctrl As Object, text As String, visible As Boolean, enabled As Boolean, foreColor As Color, toolTip As Object)
            Dim fore As Color = If(foreColor.IsEmpty, CType(ctrl.ForeColor, Color), foreColor)
            Dim tip As ToolTip = TryCast(toolTip, ToolTip)
            Dim tipText As String = If(TypeOf toolTip Is String, CStr(toolTip), "")
            If TypeOf ctrl Is RadLabelElement Then
                Dim element As RadLabelElement = ctrl
                UIs.Telerik.ControlDelegates.SetLabelElement(element, text, Nothing, fore, enabled, visible, If(Len(tipText) > 0, tipText, element.ToolTipText))
                Return
            ElseIf TypeOf ctrl Is RadLabel Then
                UIs.Telerik.ControlDelegates.SetLabel(CType(ctrl, RadLabel), text, Nothing, fore, enabled, visible, tip)
            ElseIf TypeOf ctrl Is Label Then
                UIs.ControlDelegates.SetLabel(CType(ctrl, Label), text, Nothing, fore, enabled, visible, tip, If(text, CStr(ctrl.Text)))
            Else
                UIs.Telerik.ControlDelegates.SetControlText(CType(ctrl, Control), text, Nothing, fore, enabled, visible)
            End If
            SetToolTip(ctrl, tipText)
        End Sub
#End Region

#Region "Buttons"
        Public Sub SetButtonControl(ctrl As Control, key As String, defaultText As String, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional image As Image = Nothing, Optional toolTip As String = "", Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            SetButton(ctrl, LabelText(key, defaultText, languageId, switchName, placeholders), visible, enabled, image, toolTip)
            Register(ctrl, key, switchName, defaultText)
        End Sub
        ''' <summary>The key is built from the control's name.</summary>
        Public Sub SetButtonControl(ctrl As Control, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional image As Image = Nothing, Optional toolTip As String = "", Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            Dim key As String = DefaultKey(ctrl, ctrl.Name)
            Dim defaultText As String = ctrl.Text
            SetButton(ctrl, LabelText(key, defaultText, languageId, switchName, placeholders), visible, enabled, image, toolTip)
            Register(ctrl, key, switchName, defaultText)
        End Sub
        ''' <summary>The key is built from the control's name, in the current language.</summary>
        Public Sub SetButtonControl(ctrl As Control, switchName As String, visible As Boolean, enabled As Boolean, Optional image As Image = Nothing, Optional toolTip As String = "", Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            SetButtonControl(ctrl, -1, switchName, visible, enabled, image, toolTip, placeholders)
        End Sub
        ''' <summary>Keeps the text; only its placeholders are replaced.</summary>
        Public Sub SetButtonControl(ctrl As Control, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional image As Image = Nothing, Optional toolTip As String = "", Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            SetButton(ctrl, ExtendStrings.ReplacePlaceholders(ctrl.Text, placeholders), visible, enabled, image, toolTip)
        End Sub

        Public Sub SetButtonControlColors(ctrl As Button, foreColor As Color, backColor As Color)
            UIs.ControlDelegates.SetButtonColors(ctrl, foreColor, backColor)
        End Sub

        ''' <summary>A Nothing image keeps the current one.</summary>
        Private Sub SetButton(ctrl As Control, text As String, visible As Boolean, enabled As Boolean, image As Image, toolTip As String)
            If TypeOf ctrl Is RadButton Then
                UIs.Telerik.ControlDelegates.SetButton(CType(ctrl, RadButton), text, enabled, visible, If(image, CType(ctrl, RadButton).Image))
            ElseIf TypeOf ctrl Is Button Then
                UIs.ControlDelegates.SetButton(CType(ctrl, Button), text, enabled, visible, image)
            Else
                UIs.Telerik.ControlDelegates.SetControlText(ctrl, text, Nothing, ctrl.ForeColor, enabled, visible)
            End If
            SetToolTip(ctrl, toolTip)
        End Sub
#End Region

#Region "Check boxes"
        ''' <summary>checked is a Boolean or a TriState; Nothing or UseDefault keeps the current state.</summary>
        <Extension()>
        Public Sub SetCheckboxControl(ctrl As CheckBox, key As String, defaultText As String, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional checked As Object = Nothing, Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            Dim text As String = LabelText(key, defaultText, languageId, switchName, placeholders)
            Dim isChecked As Boolean = If(IsNothing(checked) OrElse CInt(checked) = TriState.UseDefault, ctrl.Checked, CBool(checked))
            If TypeOf ctrl Is RadCheckBox Then
                UIs.Telerik.ControlDelegates.SetCheckbox(CType(ctrl, RadCheckBox), text, visible, enabled, isChecked)
            Else
                UIs.ControlDelegates.SetCheckbox(ctrl, text, visible, enabled, isChecked)
            End If
            Register(ctrl, key, switchName, defaultText)
        End Sub
        ''' <summary>The key is built from the control's name.</summary>
        <Extension()>
        Public Sub SetCheckboxControl(ctrl As CheckBox, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional checked As Object = Nothing, Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            SetCheckboxControl(ctrl, DefaultKey(ctrl, ctrl.Name), ctrl.Text, languageId, switchName, visible, enabled, checked, placeholders)
        End Sub
#End Region

#Region "Grid columns, tool strip items, forms"
        ''' <summary>The label is registered on the grid.</summary>
        Public Sub SetGridViewColumnControl(col As GridViewColumn, grid As RadGridView, key As String, headerText As String, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing, Optional headerImage As Image = Nothing, Optional width As Integer = -1)
            UIs.Telerik.ControlDelegates.SetGridViewColumn(col, grid, LabelText(key, headerText, languageId, switchName, placeholders), visible, enabled, headerImage, width)
            Register(grid, key, switchName, headerText)
        End Sub
        ''' <summary>Example key: "mSecureReader.UcLabelsEditor.gvLabels.colKey.Text". The visibility stays.</summary>
        Public Sub SetGridViewColumnControl(col As GridViewColumn, grid As RadGridView, Optional switchName As String = "", Optional languageId As Integer = -1)
            SetGridViewColumnControl(col, grid, DefaultKey(grid, grid.Name & "." & col.Name), col.HeaderText, languageId, switchName, col.IsVisible)
        End Sub

        ''' <summary>
        ''' The item's Tag holds its key, else it is built from its name. toolTip is the label text
        ''' and becomes the item's text and tooltip; the label is registered on the item's tool strip.
        ''' </summary>
        Public Sub SetToolStripItemControl(item As ToolStripItem, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional image As Image = Nothing, Optional toolTip As String = "", Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            Dim text As String = ExtendStrings.ReplacePlaceholders(If(Len(toolTip) > 0, toolTip, item.Text), placeholders)
            UIs.ControlDelegates.SetToolStripItem(item, text, enabled, visible, image)
            Register(item.Owner, If(Len(CStr(item.Tag)) > 0, CStr(item.Tag), DefaultKey(item.Owner, item.Name)), AppCore.CurrentSwitchName, text)
        End Sub
        Public Sub SetToolStripButtonControl(item As ToolStripButton, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional image As Image = Nothing, Optional toolTip As String = "", Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            SetToolStripItemControl(item, visible, enabled, image, toolTip, placeholders)
        End Sub

        ''' <summary>The key is "mSecureReader.[form type].Text".</summary>
        Public Sub SetFormControl(f As Form, Optional languageId As Integer = -1, Optional switchName As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional icon As Icon = Nothing, Optional placeholders As List(Of KeyValuePair(Of String, String)) = Nothing)
            Dim key As String = "mSecureReader." & f.GetType.Name & ".Text"
            Dim defaultText As String = f.Text
            Dim text As String = LabelText(key, defaultText, languageId, switchName, placeholders)
            If TypeOf f Is RadForm Then
                UIs.Telerik.ControlDelegates.SetForm(CType(f, RadForm), , , text, enabled, visible, icon)
            Else
                UIs.ControlDelegates.SetForm(f, text, icon, enabled, visible)
            End If
            Register(f, key, switchName, defaultText)
        End Sub
#End Region
    End Module
End Namespace

' The files import the module under these names as well.
Namespace Global.mExtenders
    Public Module ExtendersUi
    End Module
End Namespace
Namespace mExtenders
    Public Module ControlExtenders
    End Module
End Namespace
