''' <summary>
''' One component in a linking profile: its pivot in the rest pose and its place in the hierarchy.
''' </summary>
Public Class LinkNode
    Public ComponentName As String
    Public TransName As String
    Public pivot As New Tcoords
    Public parent As LinkNode
    Public children() As LinkNode

    Public Sub New()
    End Sub

    Public Sub New(ByVal ComponentName As String)
        Me.ComponentName = ComponentName
        Me.TransName = Functions.Translate(ComponentName)
    End Sub
End Class

''' <summary>
''' One hierarchy of a model's components. Links holds one node per component, in the order of
''' LinkProfiles.Components; each node's children are rebuilt from the parents by Relink.
''' </summary>
Public Class LinkProfile
    Public ProfileName As String = ""
    Public Links() As LinkNode = {}

    Public Function GetComponentIndex(ByVal ComponentName As String) As Integer
        For i As Integer = 0 To Links.Length - 1
            If Links(i).ComponentName = ComponentName Then Return i
        Next
        Return -1
    End Function

    Public Function GetComponentNode(ByVal ComponentName As String) As LinkNode
        Return Links(GetComponentIndex(ComponentName))
    End Function

    ''' <summary>
    ''' Sets each node's children to the nodes whose parent it is, in the order of Links.
    ''' </summary>
    Private Sub Relink()
        For Each Node As LinkNode In Links
            Dim Parent As LinkNode = Node
            Node.children = Links.Where(Function(Child) Child.parent Is Parent).ToArray()
        Next
    End Sub

    ''' <summary>
    ''' A profile named "Default" in which every component is a root with pivot (0, 0, 0).
    ''' </summary>
    Public Sub CreateDefault(ByVal Components() As String)
        ProfileName = "Default"
        Links = Components.Select(Function(Name) New LinkNode(Name)).ToArray()
        Relink()
    End Sub

    ''' <summary>
    ''' Deep copy: the parents of the new nodes point at the new nodes.
    ''' </summary>
    Public Sub SetProfile(ByVal Profile As LinkProfile)
        ProfileName = Profile.ProfileName
        ReDim Links(Profile.Links.Length - 1)
        For i As Integer = 0 To Links.Length - 1
            Links(i) = New LinkNode With {.ComponentName = Profile.Links(i).ComponentName, .TransName = Profile.Links(i).TransName}
            Links(i).pivot.SetCoords(Profile.Links(i).pivot)
        Next
        For i As Integer = 0 To Links.Length - 1
            If Profile.Links(i).parent IsNot Nothing Then Links(i).parent = GetComponentNode(Profile.Links(i).parent.ComponentName)
        Next
        Relink()
    End Sub

    ''' <summary>
    ''' Reads section [profile&lt;Index&gt;]: name, and for each component k parent&lt;k&gt; (the
    ''' parent's name, empty for a root) and pivotx&lt;k&gt;, pivoty&lt;k&gt;, pivotz&lt;k&gt;.
    ''' </summary>
    Public Sub LoadFromIni(ByVal ini As IniReader, ByVal Components() As String, ByVal Index As Integer)
        Dim Section As String = "profile" & CStr(Index)
        CreateDefault(Components)
        ProfileName = ini.ReadString(Section, "name", "Profile " & CStr(Index))
        For k As Integer = 0 To Links.Length - 1
            Dim ParentName As String = ini.ReadString(Section, "parent" & CStr(k), "")
            If ParentName <> "" Then Links(k).parent = GetComponentNode(ParentName)
            Links(k).pivot.X = ReadSingle(ini, Section, "pivotx" & CStr(k))
            Links(k).pivot.Y = ReadSingle(ini, Section, "pivoty" & CStr(k))
            Links(k).pivot.Z = ReadSingle(ini, Section, "pivotz" & CStr(k))
        Next
        Relink()
    End Sub

    Private Shared Function ReadSingle(ByVal ini As IniReader, ByVal Section As String, ByVal Key As String) As Single
        Return Single.Parse(ini.ReadString(Section, Key, "0"), Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub WriteIni(ByVal ini As IniReader, ByVal Index As Integer)
        Dim Section As String = "profile" & CStr(Index)
        ini.Write(Section, "name", ProfileName)
        For k As Integer = 0 To Links.Length - 1
            ini.Write(Section, "parent" & CStr(k), If(Links(k).parent Is Nothing, "", Links(k).parent.ComponentName))
            ini.Write(Section, "pivotx" & CStr(k), Links(k).pivot.X)
            ini.Write(Section, "pivoty" & CStr(k), Links(k).pivot.Y)
            ini.Write(Section, "pivotz" & CStr(k), Links(k).pivot.Z)
        Next
    End Sub

    ''' <summary>
    ''' Fills the TreeView with the hierarchy, all expanded. Each node's Tag is the component name.
    ''' </summary>
    Public Sub DisplayTree(ByVal Treeview As System.Windows.Forms.TreeView, ByVal TranslatorOn As Boolean)
        Treeview.Nodes.Clear()
        For Each Node As LinkNode In Links
            If Node.parent Is Nothing Then AddTreeNode(Treeview.Nodes, Node, TranslatorOn)
        Next
        Treeview.ExpandAll()
    End Sub

    Private Sub AddTreeNode(ByVal Nodes As TreeNodeCollection, ByVal Node As LinkNode, ByVal TranslatorOn As Boolean)
        Dim TreeNode As TreeNode = Nodes.Add(If(TranslatorOn, Node.TransName, Node.ComponentName))
        TreeNode.Tag = Node.ComponentName
        For Each Child As LinkNode In Node.children
            AddTreeNode(TreeNode.Nodes, Child, TranslatorOn)
        Next
    End Sub

    Public Sub UpdateTransName(ByVal ComponentName As String)
        GetComponentNode(ComponentName).TransName = Functions.Translate(ComponentName)
    End Sub

    ''' <summary>
    ''' The new node has the same parent and pivot as CopyMovesFrom.
    ''' </summary>
    Public Sub addComponent(ByVal CompName As String, ByVal CopyMovesFrom As String)
        Dim Source As LinkNode = GetComponentNode(CopyMovesFrom)
        Dim Node As New LinkNode(CompName) With {.parent = Source.parent}
        Node.pivot.SetCoords(Source.pivot)
        Links = Links.Concat({Node}).ToArray()
        Relink()
    End Sub

    ''' <summary>
    ''' The node goes, and its children move to its parent (they become roots when it had none).
    ''' </summary>
    Public Sub deleteComponent(ByVal CompName As String)
        Dim Node As LinkNode = GetComponentNode(CompName)
        For Each Child As LinkNode In Node.children
            Child.parent = Node.parent
        Next
        Links = Links.Where(Function(Link) Link IsNot Node).ToArray()
        Relink()
    End Sub

    Public Sub renameComponent(ByVal CompName As String, ByVal NewName As String)
        Dim Node As LinkNode = GetComponentNode(CompName)
        Node.ComponentName = NewName
        Node.TransName = Functions.Translate(NewName)
    End Sub

    ''' <summary>
    ''' Moves the node under ParentName, or makes it a root when ParentName is "".
    ''' </summary>
    Public Sub SetParent(ByVal CompName As String, ByVal ParentName As String)
        GetComponentNode(CompName).parent = If(ParentName = "", Nothing, GetComponentNode(ParentName))
        Relink()
    End Sub

    Public Function GetPivot(ByVal CompName As String) As Tcoords
        Return GetComponentNode(CompName).pivot
    End Function

    Public Sub SetPivot(ByVal CompName As String, ByVal NewPivot As Tcoords)
        GetComponentNode(CompName).pivot.SetCoords(NewPivot)
    End Sub
End Class
