' Stand-in for the publisher's web services: sr2Content.svc (object-group tree from objectgroups.txt) and sr2Default.svc (ECHO).
Namespace Global.Server

  <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, MaxItemsInObjectGraph:=Integer.MaxValue)>
  Public Class Sr2Content
    Implements Isr2Content

    ''' <summary>The tree below the group whose Code or Id is bereichKeyOrId: one item per child group, with its children nested.</summary>
    Public Function GetObjectGroupsTree(publicationCodes As List(Of String), bereichKeyOrId As String, ByRef returnMsg As String) As List(Of Ct.ObjectGroupTreeItem) Implements Isr2Content.GetObjectGroupsTree
      Dim rows = ObjectGroups.Rows()
      Dim root = rows.FirstOrDefault(Function(r) r("Code").Equals(bereichKeyOrId, StringComparison.OrdinalIgnoreCase) OrElse r("Id") = bereichKeyOrId)
      If root Is Nothing Then
        returnMsg = "unknown object group '" & bereichKeyOrId & "'"
        Return New List(Of Ct.ObjectGroupTreeItem)
      End If
      Return Children(rows, root("Id"), 1)
    End Function

    Private Function Children(rows As List(Of Dictionary(Of String, String)), parentId As String, level As Integer) As List(Of Ct.ObjectGroupTreeItem)
      Return rows.Where(Function(r) r("ParentId") = parentId).OrderBy(Function(r) Int(r("Sequenz"))).Select(Function(r) New Ct.ObjectGroupTreeItem With {
        .Level = level, .IncludeChilds = True, .OnlyActives = True,
        .ObjectGroup = New Ct.ObjectGroup With {.Id = r("Id"), .Code = r("Code"), .Bezeichnung = r("Bezeichnung"), .Sequenz = Int(r("Sequenz")), .LanguageId = CShort(Int(r("LanguageId"), 1)), .Beschreibung = r("Beschreibung"), .IsActive = True},
        .ChildObjectGroupItems = Children(rows, r("Id"), level + 1)}).ToList()
    End Function
  End Class

  <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple)>
  Public Class Sr2Default
    Implements Isr2Default

    Public Function ECHO() As Date Implements Isr2Default.ECHO
      Return Date.Now
    End Function
  End Class

End Namespace
