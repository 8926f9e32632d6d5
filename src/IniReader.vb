''' <summary>
''' Reads and writes an INI text file: [section] lines followed by key=value lines. Section and key
''' names match without regard to case. A missing file, section or key gives the default.
''' </summary>
Public Class IniReader
    Private Path As String

    Public Sub New(ByVal Path As String)
        Me.Path = Path
    End Sub

    Private Function ReadLines() As List(Of String)
        If Not System.IO.File.Exists(Path) Then Return New List(Of String)
        Return New List(Of String)(System.IO.File.ReadAllLines(Path))
    End Function

    Private Shared Function IsSection(ByVal Line As String) As Boolean
        Return Line.StartsWith("[") And Line.EndsWith("]")
    End Function

    ''' <summary>
    ''' Index of the line that holds Key in Section, or -1. SectionEnd is the index after the
    ''' section's last key line, or -1 when the section is missing.
    ''' </summary>
    Private Shared Function FindKey(ByVal Lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef SectionEnd As Integer) As Integer
        Dim InSection As Boolean = False
        SectionEnd = -1
        For i As Integer = 0 To Lines.Count - 1
            Dim Line As String = Lines(i).Trim()
            If IsSection(Line) Then
                InSection = String.Equals(Line.Substring(1, Line.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
                If InSection Then SectionEnd = i + 1
            ElseIf InSection And Line <> "" Then
                SectionEnd = i + 1
                Dim Equal As Integer = Line.IndexOf("=")
                If Equal >= 0 AndAlso String.Equals(Line.Substring(0, Equal).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    Public Function ReadString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Dim Lines As List(Of String) = ReadLines()
        Dim i As Integer = FindKey(Lines, Section, Key, 0)
        If i = -1 Then Return DefaultValue
        Return Lines(i).Substring(Lines(i).IndexOf("=") + 1).Trim()
    End Function

    Public Function ReadInteger(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Integer) As Integer
        Dim Value As Integer
        If Integer.TryParse(ReadString(Section, Key, ""), Value) Then Return Value
        Return DefaultValue
    End Function

    Public Function ReadLong(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Long) As Long
        Dim Value As Long
        If Long.TryParse(ReadString(Section, Key, ""), Value) Then Return Value
        Return DefaultValue
    End Function

    Public Function ReadBoolean(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Boolean) As Boolean
        Dim Value As Boolean
        If Boolean.TryParse(ReadString(Section, Key, ""), Value) Then Return Value
        Return DefaultValue
    End Function

    ''' <summary>
    ''' Sets Key in Section to Value (a String, Integer or Boolean), creating the file, the section
    ''' or the key as needed. Every other line is kept as it was.
    ''' </summary>
    Public Sub Write(ByVal Section As String, ByVal Key As String, ByVal Value As Object)
        Dim Lines As List(Of String) = ReadLines()
        Dim SectionEnd As Integer
        Dim NewLine As String = Key & "=" & Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture)
        Dim i As Integer = FindKey(Lines, Section, Key, SectionEnd)
        If i <> -1 Then
            Lines(i) = NewLine
        ElseIf SectionEnd <> -1 Then
            Lines.Insert(SectionEnd, NewLine)
        Else
            Lines.Add("[" & Section & "]")
            Lines.Add(NewLine)
        End If
        System.IO.File.WriteAllLines(Path, Lines)
    End Sub
End Class
