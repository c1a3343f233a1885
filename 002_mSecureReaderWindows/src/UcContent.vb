Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.srContent
Imports veldeDor.Library.mUITools.Windows.UIs

''' <summary>
''' "Über ..." page: the instance's title and its content from the content service, the object
''' group tree (GetObjectGroupsTree through Datas.ObjectGroupItems) in the current language. A
''' selected group shows its description.
''' </summary>
Partial Public Class UcContent

    ''' <summary>
    ''' Empty means the current switch; the getter fills it in on the first read.
    ''' </summary>
    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then Return String.Empty
            ' Empty or "default" resolves to the current switch, and the result is cached.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                ' Once cached, a later change of the current switch no longer affects this
                ' control.
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            ' Setting "default" keeps the previous value. Under Option Compare Text the equality
            ' check ignores case, so "Main" after "main" changes nothing.
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    Private Sub UcContent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        lblTitle.Text = $"{Datas.Instances(SwitchName).AppTitle} {Application.ProductVersion}"
        LoadContentAsync()
    End Sub

    Private Sub UcContent_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Removes the handler added in Load, so language changes no longer reach a disposed
        ' control.
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        LoadContentAsync()
    End Sub

    Private Sub LoadContentAsync()
        ' Each call starts its own thread, so two quick language changes can load in parallel, and
        ' the later Invoke decides what the tree shows.
        Dim th As New Threading.Thread(Sub() LoadContent()) With {.Name = "UcContent.LoadContent()"}
        th.Start()
    End Sub

    ''' <summary>
    ''' Reads the object groups (online from the content service, offline from the saved copy) and
    ''' builds the tree from the top-level groups down.
    ''' </summary>
    Private Sub LoadContent()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim groups As New List(Of ObjectGroupTreeItem)
        Dim err As String = String.Empty
        Try
            ' On an error the tree is cleared and lblInfo shows the message instead.
            groups = Datas.Instances(SwitchName).ObjectGroupItems(LanguageTools.CurrentLanguageId, True).ToList
        Catch ex As Exception
            err = ex.Message
        End Try

        ' Top-level groups are those with no parent list or an empty one; their children are added
        ' through CreateNode.
        Dim roots = groups.Where(Function(g) IsNothing(g.ParentObjectGroupItems) OrElse g.ParentObjectGroupItems.Count = 0).ToList
        ' The nodes are built on this background thread before they belong to the tree, so only
        ' the swap below needs the UI thread.
        Dim nodes = roots.Select(Function(g) CreateNode(g)).ToArray

        Try
            ' Invoke throws if the control has no handle or was disposed meanwhile; that case is
            ' only logged.
            Me.Invoke(Sub()
                          tvContent.BeginUpdate()
                          tvContent.Nodes.Clear()
                          tvContent.Nodes.AddRange(nodes)
                          tvContent.ExpandAll()
                          tvContent.EndUpdate()
                          ' An empty err clears a message left by an earlier failed load.
                          lblInfo.Text = err
                      End Sub)
        Catch ex As Exception
            AppCore.DebugMessage("UcContent.LoadContent", ex.Message, SwitchName)
        End Try
    End Sub

    Private Function CreateNode(item As ObjectGroupTreeItem) As TreeNode
        ' A tree item without an ObjectGroup gets an empty caption. The item goes into Tag, so
        ' AfterSelect can show its description.
        Dim node As New TreeNode(If(IsNothing(item.ObjectGroup), String.Empty, item.ObjectGroup.Bezeichnung)) With {.Tag = item}
        If Not IsNothing(item.ChildObjectGroupItems) Then
            node.Nodes.AddRange(item.ChildObjectGroupItems.Select(Function(c) CreateNode(c)).ToArray)
        End If
        Return node
    End Function

    Private Sub tvContent_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvContent.AfterSelect
        Dim item = TryCast(e.Node.Tag, ObjectGroupTreeItem)
        If IsNothing(item) OrElse IsNothing(item.ObjectGroup) Then
            tDescription.Text = String.Empty
        Else
            tDescription.Text = item.ObjectGroup.Beschreibung
        End If
    End Sub

End Class
