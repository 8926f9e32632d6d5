''' <summary>
''' Keeps one model's linking data: the ordered component names, a set of LinkProfile objects built
''' against them, an optional CenterOn component and the .linking ini file they came from.
''' LoadLinking asks FindIni for a file whose component list matches the rtm's, then LoadIni
''' rebuilds everything from it, or CreateDefault makes a single-profile fallback. Component edits
''' change Components first and then go to every profile, and SaveIni writes back the general and
''' component keys that LoadIni reads.
''' </summary>
Public Class LinkProfiles

    Public ModelType As String
    Public Components() As String
    Public Profiles() As LinkProfile
    Public IniPath As String = ""
    Public ini As IniReader
    Public CenterOn As String = ""

    ''' <summary>
    ''' Discards any existing profiles and makes ProfileCount new empty LinkProfile objects, which
    ''' callers then fill; a count of 0 leaves an empty array.
    ''' </summary>
    Public Sub init(ByVal ModelType As String, ByVal ProfileCount As Integer)
        Me.ModelType = ModelType
        ReDim Me.Profiles(ProfileCount - 1)
        Dim i As Integer
        For i = 0 To ProfileCount - 1
            Me.Profiles(i) = New LinkProfile
        Next
    End Sub

    ''' <summary>
    ''' Builds a linking with no backing file: it clears the ini link and CenterOn, copies the names
    ''' into a new array so that later edits leave the caller's array alone, and derives one profile
    ''' from them.
    ''' </summary>
    Public Sub CreateDefault(ByVal ComponentList() As String)
        IniPath = ""
        ini = Nothing
        CenterOn = ""
        Dim count As Integer = ComponentList.Length
        ReDim Me.Components(count - 1)
        Dim i As Integer
        For i = 0 To count - 1
            Me.Components(i) = ComponentList(i)
        Next
        Me.init("Unknown model", 1)
        Me.Profiles(0).CreateDefault(Me.Components)
    End Sub

    ''' <summary>
    ''' Component names go into a new array, and each profile is rebuilt with init and filled from
    ''' its counterpart by SetProfile instead of taking the other object's profile references.
    ''' </summary>
    Public Sub SetLinking(ByVal Linking As LinkProfiles)
        Dim count, i As Integer

        IniPath = Linking.IniPath
        Me.ini = Linking.ini
        CenterOn = Linking.CenterOn

        count = Linking.Components.Length
        ReDim Me.Components(count - 1)
        For i = 0 To count - 1
            Me.Components(i) = Linking.Components(i)
        Next

        count = Linking.Profiles.Length
        Me.init(Linking.ModelType, count)
        For i = 0 To count - 1
            Me.Profiles(i).SetProfile(Linking.Profiles(i))
        Next

    End Sub

    Public Function ComponentListMatches(ByVal ComponentList() As String) As Boolean
        Return Functions.ComponentListsMatches(Me.Components, ComponentList)
    End Function

    ''' <summary>
    ''' When nothing matches, CreateDefault also sets ini to Nothing, which clears the reader
    ''' FindIni left on the last file it scanned.
    ''' </summary>
    Public Sub LoadLinking(ByVal RtmComponentList() As String, ByVal IniDirectory As String)
        IniPath = FindIni(RtmComponentList, IniDirectory)
        If IniPath <> "" Then
            LoadIni(IniPath)
        Else
            Me.CreateDefault(RtmComponentList)
            MsgBox("No linking profile was found that matches this rtm's component list." + ControlChars.Cr + "It is strongly recommanded to create one with the linking profile manager")
        End If
    End Sub

    ''' <summary>
    ''' Returns the full path of the first .linking file whose component names match
    ''' RtmComponentList, or an empty string. Files whose componentcount differs from the list
    ''' length are skipped before any names are read. Me.ini is reopened on each candidate, so
    ''' afterwards it refers to the last .linking file inspected.
    ''' </summary>
    Public Function FindIni(ByVal RtmComponentList() As String, ByVal iniDirectory As String) As String

        Dim Files() As String
        Dim i, count As Integer
        Dim FoundIniComponents() As String
        Dim j As Integer
        Dim LookingFor As Boolean = True

        FindIni = ""
        Files = System.IO.Directory.GetFiles(iniDirectory)
        ' With an empty directory, Files.Length - 1 is also -1, so the loop ends at once;
        ' LookingFor set to False stops it at the first match.
        i = -1
        Do Until (i = Files.Length - 1 Or Not LookingFor)
            i = i + 1
            If Functions.GetFileExtension(Files(i)) = ".linking" Then
                Me.ini = New IniReader(Files(i))
                count = Me.ini.ReadInteger("general", "componentcount", 0)
                If count = RtmComponentList.Length Then
                    ReDim FoundIniComponents(count - 1)
                    For j = 0 To count - 1
                        FoundIniComponents(j) = Me.ini.ReadString("component" & CStr(j), "name", "unnamed component")
                    Next
                    If Functions.ComponentListsMatches(FoundIniComponents, RtmComponentList) Then
                        LookingFor = False
                        FindIni = Files(i)
                    End If
                End If
            End If
        Loop

    End Function

    ''' <summary>
    ''' Runs init first, then reads CenterOn and the component names, and fills the profiles last,
    ''' so each LoadFromIni call gets the finished Components array and its own index. A missing
    ''' file changes no field and only shows a message.
    ''' </summary>
    Public Sub LoadIni(ByVal iniPath As String)
        If System.IO.File.Exists(iniPath) Then
            Me.IniPath = iniPath
            Me.ini = New IniReader(iniPath)

            Dim i, j, ProfileCount As Integer
            Dim ModelType As String
            ProfileCount = ini.ReadInteger("general", "profilecount", 0)
            ModelType = ini.ReadString("general", "modeltype", "unnamed model")
            Me.init(ModelType, ProfileCount)
            Me.CenterOn = ini.ReadString("general", "CenterOn", "")
            i = ini.ReadInteger("general", "componentcount", 0)
            ReDim Me.Components(i - 1)
            For j = 0 To i - 1
                Me.Components(j) = ini.ReadString("component" & CStr(j), "name", "unnamed component")
            Next
            For j = 0 To ProfileCount - 1
                Me.Profiles(j).LoadFromIni(ini, Me.Components, j)
            Next
        Else
            MsgBox("Error, File Not Found: " & Form1.LinkingProfilesDir & "\" & Functions.GetFileName(iniPath), MsgBoxStyle.Exclamation, "Error Loading .Linking")
        End If
    End Sub

    ''' <summary>
    ''' Needs Me.ini to refer to a reader, and CreateDefault sets it to Nothing. The counts written
    ''' here tell LoadIni how many componentN sections and profiles to read back.
    ''' </summary>
    Public Sub SaveIni()
        Dim i, count As Integer
        Me.ini.Write("general", "modeltype", Me.ModelType)
        Me.ini.Write("general", "CenterOn", Me.CenterOn)
        Me.ini.Write("general", "componentcount", Me.Components.Length)
        For i = 0 To Me.Components.Length - 1
            Me.ini.Write("component" & CStr(i), "name", Me.Components(i))
        Next
        count = Me.Profiles.Length
        Me.ini.Write("general", "profilecount", count)
        For i = 0 To count - 1
            Me.Profiles(i).WriteIni(Me.ini, i)
        Next
    End Sub

    Public Sub DisplayTree(ByVal ProfileIndex As Integer, ByVal Treeview As System.Windows.Forms.TreeView, ByVal TranslatorOn As Boolean)
        Me.Profiles(ProfileIndex).DisplayTree(Treeview, TranslatorOn)
    End Sub

    ''' <summary>
    ''' The array grows first, so existing indices stay the same and IndexReferenceProfile still
    ''' points at the profile to copy.
    ''' </summary>
    Public Sub AddProfile(ByVal NewProfileName As String, ByVal IndexReferenceProfile As Integer)
        ReDim Preserve Me.Profiles(Me.Profiles.Length)
        Dim index As Integer
        index = Me.Profiles.Length - 1
        Me.Profiles(index) = New LinkProfile
        Me.Profiles(index).SetProfile(Me.Profiles(IndexReferenceProfile))
        Me.Profiles(index).ProfileName = NewProfileName
    End Sub

    ''' <summary>
    ''' Example: with 4 profiles and index 1, entries 2 and 3 move down to 1 and 2 and the array is
    ''' cut to 3 entries; for the last index the shift loop does not run.
    ''' </summary>
    Public Sub DeleteProfile(ByVal index As Integer)
        Me.Profiles(index) = Nothing
        Dim count, i As Integer
        count = Me.Profiles.Length - 1
        For i = index + 1 To count
            Me.Profiles(i - 1) = Me.Profiles(i)
        Next
        ReDim Preserve Me.Profiles(count - 1)

    End Sub

    Public Sub UpdateTransName(ByVal ComponentName As String)
        Dim i As Integer
        For i = 0 To Me.Profiles.Length - 1
            Me.Profiles(i).UpdateTransName(ComponentName)
        Next
    End Sub


    Public Sub addComponent(ByVal CompName As String, ByVal CopyMovesFrom As String)
        Dim count, i As Integer
        count = Me.Components.Length + 1
        ReDim Preserve Me.Components(count - 1)
        Me.Components(count - 1) = CompName
        For i = 0 To Me.Profiles.Length - 1
            Me.Profiles(i).addComponent(CompName, CopyMovesFrom)
        Next
    End Sub

    ''' <summary>
    ''' Removes only the first entry equal to CompName. The profiles and CenterOn are still updated
    ''' when the name is not in the list.
    ''' </summary>
    Public Sub deleteComponent(ByVal CompName As String)
        Dim count, i As Integer
        Dim flag As Boolean
        count = Me.Components.Length
        flag = False
        i = 0
        Do Until (flag = True Or i >= count)
            If Me.Components(i) = CompName Then
                flag = True
                Dim j As Integer
                For j = i + 1 To count - 1
                    Me.Components(j - 1) = Me.Components(j)
                Next
                ReDim Preserve Me.Components(count - 2)
            Else
                i = i + 1
            End If
        Loop
        For i = 0 To Me.Profiles.Length - 1
            Me.Profiles(i).deleteComponent(CompName)
        Next
        If CenterOn = CompName Then CenterOn = ""

    End Sub

    ''' <summary>
    ''' Renames only the first matching entry, then passes the rename to every profile and to
    ''' CenterOn.
    ''' </summary>
    Public Sub renameComponent(ByVal CompName As String, ByVal NewName As String)
        Dim count, i As Integer
        Dim flag As Boolean
        count = Me.Components.Length
        flag = False
        i = 0
        Do Until (flag = True Or i >= count)
            If Me.Components(i) = CompName Then
                flag = True
                Me.Components(i) = NewName
            Else
                i = i + 1
            End If
        Loop
        For i = 0 To Me.Profiles.Length - 1
            Me.Profiles(i).renameComponent(CompName, NewName)
        Next
        If CenterOn = CompName Then CenterOn = NewName
    End Sub


    Public Function GetPivot(ByVal CompName As String, ByVal ProfileIndex As Integer) As Tcoords
        Return Profiles(ProfileIndex).GetPivot(CompName)
    End Function

    Public Sub SetPivot(ByVal CompName As String, ByVal NewPivot As Tcoords, ByVal ProfileIndex As Integer)
        Profiles(ProfileIndex).SetPivot(CompName, NewPivot)
    End Sub

    Public Sub SetPivotAllProfiles(ByVal CompName As String, ByVal NewPivot As Tcoords)
        Dim i As Integer
        For i = 0 To Profiles.Length - 1
            Profiles(i).SetPivot(CompName, NewPivot)
        Next
    End Sub

End Class
