Imports System.Reflection
Imports RtmToolBox

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Files and objects that the tests share: a three-component anim (root, arm under root, hand
''' under arm) and its linking.
''' </summary>
Public Module TestData
    Public ReadOnly Names() As String = {"root", "arm", "hand"}

    Public Function NewFolder() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' The translation of component c in frame f; every rotation is the identity.
    ''' </summary>
    Public Function Translation(ByVal f As Integer, ByVal c As Integer) As Single()
        Return {f + 0.5F, c, 3 * f}
    End Function

    ''' <summary>
    ''' Writes an .rtm file of Names with one frame per time. Orders(f), when given, lists the
    ''' component indices in the order frame f stores them.
    ''' </summary>
    Public Sub WriteRtm(ByVal Path As String, ByVal Times() As Single, Optional ByVal Orders()() As Integer = Nothing)
        Using Writer As New IO.BinaryWriter(IO.File.Create(Path))
            Writer.Write(Text.Encoding.ASCII.GetBytes("RTM_0101"))
            Writer.Write(New Byte(11) {})
            Writer.Write(Times.Length)
            Writer.Write(Names.Length)
            For Each Name As String In Names
                Writer.Write(Text.Encoding.ASCII.GetBytes(Name.PadRight(32, Chr(0))))
            Next
            For f As Integer = 0 To Times.Length - 1
                Writer.Write(Times(f))
                For Each c As Integer In If(Orders Is Nothing, {0, 1, 2}, Orders(f))
                    Writer.Write(Text.Encoding.ASCII.GetBytes(Names(c).PadRight(32, Chr(0))))
                    For j As Integer = 0 To 3
                        For i As Integer = 0 To 2
                            Writer.Write(If(j = 3, Translation(f, c)(i), If(i = j, 1.0F, 0.0F)))
                        Next
                    Next
                Next
            Next
        End Using
    End Sub

    Public Function ReadRtm(ByVal Path As String) As rtm
        Dim Anim As New rtm With {.FileName = Path}
        Anim.ReadFromRtm()
        Return Anim
    End Function

    Public Function NewRtm(ByVal Times() As Single, Optional ByVal PlayTime As Single = 0) As rtm
        Dim Path As String = IO.Path.Combine(NewFolder(), "walk.rtm")
        WriteRtm(Path, Times)
        Dim Anim As rtm = ReadRtm(Path)
        Anim.PlayTime = PlayTime
        Return Anim
    End Function

    ''' <summary>
    ''' Model "robot", CenterOn root; pivots (0, 0, 0), (1, 0, 0) and (2, 0, 0).
    ''' </summary>
    Public Function NewLinking() As LinkProfiles
        Dim Linking As New LinkProfiles
        Linking.CreateDefault(Names)
        Linking.ModelType = "robot"
        Linking.CenterOn = "root"
        Linking.Profiles(0).SetParent("arm", "root")
        Linking.Profiles(0).SetParent("hand", "arm")
        Linking.SetPivot("arm", New Tcoords With {.X = 1}, 0)
        Linking.SetPivot("hand", New Tcoords With {.X = 2}, 0)
        Return Linking
    End Function

    Public Sub SaveLinking(ByVal Linking As LinkProfiles, ByVal Path As String)
        Linking.IniPath = Path
        Linking.ini = New IniReader(Path)
        Linking.SaveIni()
    End Sub

    ''' <summary>
    ''' The main form's default instance with no anim, auto-save off, and its INI files and
    ''' linking profiles in a new folder.
    ''' </summary>
    Public Function MainForm() As Form1
        Dim Main As Form1 = Global.RtmToolBox.My.MyProject.Forms.Form1
        Dim Folder As String = NewFolder()
        Main.appPath = Folder
        Main.LinkingProfilesDir = ""
        Main.ini = New IniReader(Folder & "/RtmToolBox.ini")
        Main.iniPtime = New IniReader(Folder & "/RtmToolBoxPlayTimes.ini")
        Main.AutoSave = False
        Main.Rtm1 = Nothing
        Main.Rtm2 = Nothing
        Return Main
    End Function

    ''' <summary>
    ''' Runs a form's private event handler, as the event would.
    ''' </summary>
    Public Sub RunHandler(ByVal Target As Object, ByVal Handler As String, Optional ByVal e As EventArgs = Nothing)
        Target.GetType().GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Opens Path as Rtm1 through the open dialog's FileOk, with the linking saved beside the
    ''' INI files so that it is found.
    ''' </summary>
    Public Sub OpenRtm1(ByVal Main As Form1, ByVal Path As String)
        SaveLinking(NewLinking(), Main.appPath & "/robot.linking")
        Main.OpenFileDialog1.FileName = Path
        RunHandler(Main, "OpenFileDialog1_FileOk", New ComponentModel.CancelEventArgs())
    End Sub

    ''' <summary>
    ''' The main form with a three-frame anim open as Rtm1.
    ''' </summary>
    Public Function MainFormWithAnim() As Form1
        Dim Main As Form1 = MainForm()
        Dim Path As String = IO.Path.Combine(NewFolder(), "walk.rtm")
        WriteRtm(Path, {0, 0.5, 1})
        OpenRtm1(Main, Path)
        Return Main
    End Function

    Public Function Point(ByVal Transform As matrix3d, ByVal X As Single, ByVal Y As Single, ByVal Z As Single) As Tcoords
        Dim Coords As New Tcoords With {.X = X, .Y = Y, .Z = Z}
        Coords.Multiply(Transform)
        Return Coords
    End Function
End Module
