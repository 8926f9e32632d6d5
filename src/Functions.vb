Public Module Functions
    Public Function GetFileName(ByVal Path As String) As String
        Return System.IO.Path.GetFileName(Path)
    End Function

    Public Function GetDirectory(ByVal Path As String) As String
        Return System.IO.Path.GetDirectoryName(Path)
    End Function

    ''' <summary>
    ''' The extension with its dot, e.g. ".linking".
    ''' </summary>
    Public Function GetFileExtension(ByVal Path As String) As String
        Return System.IO.Path.GetExtension(Path)
    End Function

    ''' <summary>
    ''' True when both lists hold the same component names, in any order.
    ''' </summary>
    Public Function ComponentListsMatches(ByVal List1() As String, ByVal List2() As String) As Boolean
        Dim Sorted1() As String = CType(List1.Clone(), String())
        Dim Sorted2() As String = CType(List2.Clone(), String())
        Array.Sort(Sorted1, StringComparer.Ordinal)
        Array.Sort(Sorted2, StringComparer.Ordinal)
        Return Sorted1.SequenceEqual(Sorted2)
    End Function

    ''' <summary>
    ''' Every edit calls this with Force False: the anim is written only when auto-save is on,
    ''' otherwise it is marked unsaved so that closing asks to save. Force writes it always.
    ''' </summary>
    Public Sub SaveRtm(ByVal Anim As rtm, ByVal Force As Boolean)
        If Force Or Form1.AutoSave Then
            Anim.WriteToRtm()
        Else
            Anim.Saved = False
        End If
    End Sub

    ''' <summary>
    ''' The translated name stored for a component, or the component name when none is stored.
    ''' </summary>
    Public Function Translate(ByVal ComponentName As String) As String
        Return Form1.ini.ReadString("Translator", ComponentName, ComponentName)
    End Function
End Module
