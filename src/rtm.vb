''' <summary>
''' An anim in the .rtm format (binary, little-endian): "RTM_0101"; Total Move as three Singles;
''' the frame count and the component count as Int32; each component name in 32 bytes padded with
''' zeros; then for each frame its Time (0 at the first frame, 1 at the last) and for each
''' component its 32-byte name and twelve Singles, Transform(i, j) for column j = 0 to 3 and row
''' i = 0 to 2.
''' </summary>
Public Class rtm
    Public FileName As String = ""
    Public PlayTime As Single        'seconds
    Public Saved As Boolean
    Public TotalMove As New Tcoords
    Public Frames() As rtmFrame = {}
    Public ComponentNameList() As String = {}

    Private Shared ReadOnly NameEncoding As Text.Encoding = Text.Encoding.GetEncoding("iso-8859-1")

    Public ReadOnly Property FrameCount As Integer
        Get
            Return Frames.Length
        End Get
    End Property

    Public ReadOnly Property ComponentCount As Integer
        Get
            Return ComponentNameList.Length
        End Get
    End Property

#Region "File"
    Private Shared Function ReadName(ByVal Bytes() As Byte) As String
        Dim Length As Integer = Array.IndexOf(Bytes, CByte(0))
        If Length = -1 Then Length = Bytes.Length
        Return NameEncoding.GetString(Bytes, 0, Length)
    End Function

    Private Shared Function NameBytes(ByVal Name As String) As Byte()
        Dim Bytes(31) As Byte
        Dim Encoded() As Byte = NameEncoding.GetBytes(Name)
        Array.Copy(Encoded, Bytes, Math.Min(Encoded.Length, 32))
        Return Bytes
    End Function

    ''' <summary>
    ''' Reads the file at FileName. The moves of each frame are put in the header's order.
    ''' </summary>
    Public Sub ReadFromRtm()
        Using Reader As New System.IO.BinaryReader(System.IO.File.OpenRead(FileName))
            Reader.ReadBytes(8)
            TotalMove = New Tcoords With {.X = Reader.ReadSingle(), .Y = Reader.ReadSingle(), .Z = Reader.ReadSingle()}
            Dim FramesRead As Integer = Reader.ReadInt32()
            Dim ComponentsRead As Integer = Reader.ReadInt32()
            ReDim ComponentNameList(ComponentsRead - 1)
            For c As Integer = 0 To ComponentsRead - 1
                ComponentNameList(c) = ReadName(Reader.ReadBytes(32))
            Next
            ReDim Frames(FramesRead - 1)
            For f As Integer = 0 To FramesRead - 1
                Frames(f) = New rtmFrame
                Frames(f).Init(ComponentsRead)
                Frames(f).Time = Reader.ReadSingle()
                For Each Move As rtmFrameMove In Frames(f).Moves
                    Move.Component = Reader.ReadBytes(32)
                    Move.ComponentName = ReadName(Move.Component)
                    For j As Integer = 0 To 3
                        For i As Integer = 0 To 2
                            Move.Transform.Transform(i, j) = Reader.ReadSingle()
                        Next
                    Next
                Next
                Frames(f).SortMoves(ComponentNameList)
            Next
        End Using
        Saved = True
    End Sub

    Public Sub WriteToRtm()
        Using Writer As New System.IO.BinaryWriter(System.IO.File.Create(FileName))
            Writer.Write(Text.Encoding.ASCII.GetBytes("RTM_0101"))
            Writer.Write(TotalMove.X)
            Writer.Write(TotalMove.Y)
            Writer.Write(TotalMove.Z)
            Writer.Write(FrameCount)
            Writer.Write(ComponentCount)
            For Each Name As String In ComponentNameList
                Writer.Write(NameBytes(Name))
            Next
            For Each Frame As rtmFrame In Frames
                Writer.Write(Frame.Time)
                For Each Move As rtmFrameMove In Frame.Moves
                    Writer.Write(Move.Component)
                    For j As Integer = 0 To 3
                        For i As Integer = 0 To 2
                            Writer.Write(Move.Transform.Transform(i, j))
                        Next
                    Next
                Next
            Next
        End Using
        Saved = True
    End Sub

    Public Function SameComponents(ByVal ComponentNames() As String) As Boolean
        Return Functions.ComponentListsMatches(ComponentNameList, ComponentNames)
    End Function

    ''' <summary>
    ''' Deep copy of Anim, FileName and PlayTime included.
    ''' </summary>
    Public Sub SetAnim(ByVal Anim As rtm)
        FileName = Anim.FileName
        PlayTime = Anim.PlayTime
        Saved = Anim.Saved
        TotalMove = New Tcoords
        TotalMove.SetCoords(Anim.TotalMove)
        ComponentNameList = CType(Anim.ComponentNameList.Clone(), String())
        Frames = Anim.Frames.Select(Function(Frame) CopyFrame(Frame)).ToArray()
    End Sub

    ''' <summary>
    ''' A copy of Frame with its moves in this anim's order.
    ''' </summary>
    Private Function CopyFrame(ByVal Frame As rtmFrame) As rtmFrame
        Dim NewFrame As New rtmFrame
        NewFrame.SetFrame(Frame)
        NewFrame.SortMoves(ComponentNameList)
        Return NewFrame
    End Function
#End Region

#Region "Frames"
    ''' <summary>
    ''' Frames from index From on move later by Length seconds (earlier when it is negative), and
    ''' every Time is rescaled over the new total, PlayTime + Length, which becomes PlayTime with
    ''' UpdatePlayTime.
    ''' </summary>
    Private Sub ShiftFrames(ByVal From As Integer, ByVal Length As Single, ByVal UpdatePlayTime As Boolean)
        Dim Total As Single = PlayTime + Length
        For k As Integer = 0 To FrameCount - 1
            Frames(k).Time = (Frames(k).Time * PlayTime + If(k >= From, Length, 0)) / Total
        Next
        If UpdatePlayTime Then PlayTime = Total
    End Sub

    Private Sub InsertAt(ByVal Index As Integer, ByVal Frame As rtmFrame)
        Frames = Frames.Take(Index).Concat({Frame}).Concat(Frames.Skip(Index)).ToArray()
    End Sub

    ''' <summary>
    ''' Inserts a copy of Source.Frames(SourceIndex) before the frame at Index. With
    ''' UpdateFrameTime, the new frame keeps the length it had in Source (from the frame before it,
    ''' or up to the next one for Source's first frame) and takes the time of the frame it is put
    ''' before, which moves later with all those after it.
    ''' </summary>
    Public Sub InsertFrame(ByVal Source As rtm, ByVal SourceIndex As Integer, ByVal Index As Integer, ByVal UpdateFrameTime As Boolean, ByVal UpdatePlayTime As Boolean)
        InsertAt(Index, CopyFrame(Source.Frames(SourceIndex)))
        If UpdateFrameTime Then
            Dim Before As Integer = If(SourceIndex = 0, 1, SourceIndex)
            Dim Length As Single = (Source.Frames(Before).Time - Source.Frames(Before - 1).Time) * Source.PlayTime
            Frames(Index).Time = Frames(Index + 1).Time
            ShiftFrames(Index + 1, Length, UpdatePlayTime)
        End If
    End Sub

    ''' <summary>
    ''' Removes the frame at Index. With UpdateFrameTime, the length it held (up to the next frame,
    ''' or from the one before for the last frame) is taken out of the anim.
    ''' </summary>
    Public Sub DeleteFrame(ByVal Index As Integer, ByVal UpdateFrameTime As Boolean, ByVal UpdatePlayTime As Boolean)
        If UpdateFrameTime Then
            Dim After As Integer = If(Index = FrameCount - 1, Index, Index + 1)
            ShiftFrames(Index + 1, (Frames(After - 1).Time - Frames(After).Time) * PlayTime, UpdatePlayTime)
        End If
        Frames = Frames.Where(Function(Frame, k) k <> Index).ToArray()
    End Sub

    ''' <summary>
    ''' Frames First to Last as a new anim whose times run from 0 to 1, with the share of PlayTime
    ''' that they covered.
    ''' </summary>
    Private Function GetPart(ByVal First As Integer, ByVal Last As Integer) As rtm
        Dim Part As New rtm
        Part.SetAnim(Me)
        Part.Frames = Part.Frames.Skip(First).Take(Last - First + 1).ToArray()
        Dim StartTime As Single = Frames(First).Time
        Dim Span As Single = Frames(Last).Time - StartTime
        For Each Frame As rtmFrame In Part.Frames
            Frame.Time = (Frame.Time - StartTime) / Span
        Next
        Part.PlayTime = PlayTime * Span
        Return Part
    End Function

    ''' <summary>
    ''' Two anims: frames 0 to Index and Index to the last one.
    ''' </summary>
    Public Function Split(ByVal Index As Integer) As rtm()
        Return {GetPart(0, Index), GetPart(Index, FrameCount - 1)}
    End Function

    ''' <summary>
    ''' Anim's frames follow this anim's; PlayTime becomes the sum of both. When both play times
    ''' are 0, each anim takes half of the time.
    ''' </summary>
    Public Sub MergeWith(ByVal Anim As rtm)
        Dim Time1 As Single = PlayTime, Time2 As Single = Anim.PlayTime
        If Time1 = 0 And Time2 = 0 Then
            Time1 = 1
            Time2 = 1
        End If
        Dim Total As Single = Time1 + Time2
        For Each Frame As rtmFrame In Frames
            Frame.Time = Frame.Time * Time1 / Total
        Next
        Dim Added() As rtmFrame = Anim.Frames.Select(Function(Frame) CopyFrame(Frame)).ToArray()
        For Each Frame As rtmFrame In Added
            Frame.Time = (Time1 + Frame.Time * Time2) / Total
        Next
        Frames = Frames.Concat(Added).ToArray()
        PlayTime = PlayTime + Anim.PlayTime
    End Sub

    ''' <summary>
    ''' Frames in reverse order with Time = 1 - Time, and TotalMove reversed.
    ''' </summary>
    Public Sub Reverse(ByVal Linking As LinkProfiles)
        Array.Reverse(Frames)
        For Each Frame As rtmFrame In Frames
            Frame.Time = 1 - Frame.Time
        Next
        TotalMove.invert()
    End Sub

    ''' <summary>
    ''' Inserts after frame Index a tween between it and the next frame, at the mid time.
    ''' </summary>
    Public Sub GenerateFrame(ByVal Index As Integer, ByVal Linking As LinkProfile)
        Dim NewFrame As rtmFrame = CopyFrame(Frames(Index))
        NewFrame.Time = (Frames(Index).Time + Frames(Index + 1).Time) / 2
        NewFrame.Generate(Frames(Index), Frames(Index + 1), Linking)
        InsertAt(Index + 1, NewFrame)
    End Sub
#End Region

#Region "Centering"
    ''' <summary>
    ''' Shifts each frame by Sign × Time × TotalMove.
    ''' </summary>
    Private Sub ShiftByTotalMove(ByVal Sign As Single)
        For Each Frame As rtmFrame In Frames
            Frame.AddOffset(New Tcoords With {.X = Sign * Frame.Time * TotalMove.X, .Y = Sign * Frame.Time * TotalMove.Y, .Z = Sign * Frame.Time * TotalMove.Z})
        Next
    End Sub

    ''' <summary>
    ''' Applies Total Move when it is null: it becomes the move of the CenterOn component from the
    ''' first frame to the last, and the anim then plays in place. Otherwise cancels it.
    ''' </summary>
    Public Sub ReTotalMove(ByVal Linking As LinkProfiles)
        If TotalMove.IsNull Then
            Dim FirstOffset As Tcoords = Frames(0).Get2Doffset(Linking)
            TotalMove.SetCoords(Frames(FrameCount - 1).Get2Doffset(Linking))
            TotalMove.X -= FirstOffset.X
            TotalMove.Y -= FirstOffset.Y
            TotalMove.Z -= FirstOffset.Z
            ShiftByTotalMove(-1)
        Else
            ShiftByTotalMove(1)
            TotalMove.setnull()
        End If
    End Sub

    ''' <summary>
    ''' Shifts every frame so that the CenterOn component stands at Offset (in X and Z) in the
    ''' first frame.
    ''' </summary>
    Public Sub Center(ByVal Linking As LinkProfiles, ByVal Offset As Tcoords)
        Dim FirstOffset As Tcoords = Frames(0).Get2Doffset(Linking)
        Dim Shift As New Tcoords With {.X = Offset.X - FirstOffset.X, .Y = Offset.Y - FirstOffset.Y, .Z = Offset.Z - FirstOffset.Z}
        For Each Frame As rtmFrame In Frames
            Frame.AddOffset(Shift)
        Next
    End Sub
#End Region

#Region "Components"
    Private Sub ForEachFrame(ByVal SelectedFrames As IEnumerable, ByVal Action As Action(Of rtmFrame))
        For Each Index As Integer In SelectedFrames
            Action(Frames(Index))
        Next
    End Sub

    Public Sub Rotate(ByVal ComponentName As String, ByVal Angles As Tcoords, ByVal AbsolutePivot As Boolean, ByVal AbsoluteAxis As Boolean, ByVal Linking As LinkProfile, ByVal SelectedFrames As IEnumerable)
        ForEachFrame(SelectedFrames, Sub(Frame) Frame.Rotate(ComponentName, Angles, AbsolutePivot, AbsoluteAxis, Linking))
    End Sub

    Public Sub Translate(ByVal ComponentName As String, ByVal Coords As Tcoords, ByVal AbsoluteAxis As Boolean, ByVal Linking As LinkProfile, ByVal SelectedFrames As IEnumerable)
        ForEachFrame(SelectedFrames, Sub(Frame) Frame.Translate(ComponentName, Coords, AbsoluteAxis, Linking))
    End Sub

    Public Sub ReScale(ByVal ComponentName As String, ByVal Scale As Tcoords, ByVal AbsoluteAxis As Boolean, ByVal RescaleChildren As Boolean, ByVal Linking As LinkProfile, ByVal SelectedFrames As IEnumerable)
        ForEachFrame(SelectedFrames, Sub(Frame) Frame.ReScale(ComponentName, Scale, AbsoluteAxis, RescaleChildren, Linking))
    End Sub

    Public Sub ResetComponent(ByVal ComponentName As String, ByVal Linking As LinkProfile, ByVal Children As Boolean, ByVal SelectedFrames As IEnumerable)
        ForEachFrame(SelectedFrames, Sub(Frame) Frame.ResetComponent(ComponentName, Linking, Children))
    End Sub

    ''' <summary>
    ''' CopiedFrame is a frame of the reference anim; its move is copied into each selected frame.
    ''' </summary>
    Public Sub CopyComponentMove(ByVal ComponentName As String, ByVal CopiedFrame As rtmFrame, ByVal Linking As LinkProfile, ByVal Children As Boolean, ByVal SelectedFrames As IEnumerable)
        ForEachFrame(SelectedFrames, Sub(Frame) Frame.CopyComponentMove(ComponentName, CopiedFrame, Linking, Children))
    End Sub

    Public Sub CancelTranslation(ByVal ComponentName As String, ByVal Linking As LinkProfile, ByVal Children As Boolean, ByVal SelectedFrames As IEnumerable)
        ForEachFrame(SelectedFrames, Sub(Frame) Frame.CancelTranslation(ComponentName, Linking, Children))
    End Sub

    Public Function GetTransform(ByVal ComponentName As String, ByVal FrameIndex As Integer) As matrix3d
        Return Frames(FrameIndex).GetTransform(ComponentName)
    End Function

    Public Function GetPivot(ByVal ComponentName As String, ByVal Linking As LinkProfile, ByVal FrameIndex As Integer) As Tcoords
        Return Frames(FrameIndex).GetPivot(ComponentName, Linking)
    End Function

    Public Sub ApplyRelativeTransform(ByVal FrameIndex As Integer, ByVal ComponentName As String, ByVal OldMatrix As matrix3d, ByVal NewMatrix As matrix3d, ByVal Linking As LinkProfile)
        Frames(FrameIndex).ApplyRelativeTransform(ComponentName, OldMatrix, NewMatrix, Linking)
    End Sub

    ''' <summary>
    ''' A new component whose move in every frame is a copy of CopyMovesFrom's.
    ''' </summary>
    Public Sub addComponent(ByVal CompName As String, ByVal CopyMovesFrom As String)
        ComponentNameList = ComponentNameList.Concat({CompName}).ToArray()
        For Each Frame As rtmFrame In Frames
            Dim Move As New rtmFrameMove
            Move.SetMove(Frame.Moves(Frame.SelectComponent(CopyMovesFrom)))
            Move.ComponentName = CompName
            Move.Component = NameBytes(CompName)
            Frame.addMove(Move)
        Next
    End Sub

    Public Sub deleteComponent(ByVal CompName As String)
        ComponentNameList = ComponentNameList.Where(Function(Name) Name <> CompName).ToArray()
        For Each Frame As rtmFrame In Frames
            Frame.deleteMove(Frame.SelectComponent(CompName))
        Next
    End Sub

    Public Sub renameComponent(ByVal CompName As String, ByVal NewName As String)
        ComponentNameList(Array.IndexOf(ComponentNameList, CompName)) = NewName
        For Each Frame As rtmFrame In Frames
            Dim Move As rtmFrameMove = Frame.Moves(Frame.SelectComponent(CompName))
            Move.ComponentName = NewName
            Move.Component = NameBytes(NewName)
        Next
    End Sub
#End Region
End Class
