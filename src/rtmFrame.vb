''' <summary>
''' One keyframe: Time plus one rtmFrameMove per component. Components are found by name through
''' SelectComponent, and most edits are passed down the LinkProfile hierarchy so that children
''' follow their parent.
''' </summary>
Public Class rtmFrame
    Public Time As Single
    Public Moves() As rtmFrameMove
    'A move is a structure containing 4 informations: the name of the component, is type (bone or object), the transforms and attachments (if the component is an object)
    Sub Init(ByVal ComponentCount As Integer)
        'init the array of Moves
        ReDim Preserve Moves(0 To (ComponentCount - 1))
        ' A ComponentCount of 0 gives an empty array, and the loop does not run.
        For i = 0 To ComponentCount - 1 Step 1
            Moves(i) = New rtmFrameMove
            Moves(i).Init()
        Next
    End Sub
    Sub Setnull()
        'sets all components transforms to the null transform
        For i = 0 To Moves.Length - 1 Step 1
            Moves(i).SetNull()
        Next
    End Sub
    Sub SetFrame(ByVal NewFrame As rtmFrame)
        Time = NewFrame.Time
        ' Moves is reallocated, and every slot gets a new rtmFrameMove filled by SetMove. This
        ' frame never holds NewFrame's move objects.
        ReDim Moves(0 To NewFrame.Moves.Length - 1)
        For i = 0 To NewFrame.Moves.Length - 1
            Moves(i) = New rtmFrameMove
            Moves(i).Init()
            Moves(i).SetMove(NewFrame.Moves(i))
        Next
    End Sub
    Function isEqualTo(ByVal Frame As rtmFrame) As Boolean
        Dim i As Integer
        Dim Res As Boolean
        Res = True
        i = 0
        ' Moves are compared by index, so both frames must list components in the same order (see
        ' SortMoves). Frame must also have at least as many moves as this one. The loop stops at
        ' the first difference.
        While (i <= Moves.Length - 1) And (Res = True)
            If Moves(i).isEqualTo(Frame.Moves(i)) = False Then Res = False
            i = i + 1
        End While
        Return Res
    End Function
    Sub AddOffset(ByVal offset As Tcoords)
        'moves the pivot of all components with a translation of (Offset.X ; Offset.Y ; Offset.Z)
        For i = 0 To Moves.Length - 1 Step 1
            Moves(i).addOffset(offset)
        Next
    End Sub
    Function Get2Doffset(ByVal Linking As LinkProfiles) As Tcoords
        'returns the offset between the first moves transORigin and the transORigin of the moves in the given frame
        Dim RefName As String
        Dim index As Integer
        RefName = Linking.CenterOn
        index = SelectComponent(RefName)
        If index = -1 Then Return New Tcoords
        Return Moves(index).Get2dOffset
    End Function
    Function SelectComponent(ByVal componentName As String) As Integer
        'returns the component index in the move array
        Dim index As Integer = 0
        Dim test As Boolean = False
        ' This is a linear search on the exact name, and the first match wins if names repeat.
        ' When nothing matches, a message box is shown and -1 is returned, so callers that index
        ' Moves need the name to exist.
        While (index < Moves.Length) And (test = False)
            If Moves(index).ComponentName = componentName Then
                test = True
            Else
                index = index + 1
            End If
        End While
        If test = False Then
            MsgBox("Error Class rtmFrame.selectComponent : " & componentName & " not found")
            index = -1
        End If
        Return index
    End Function
    Sub SortMoves(ByVal Compnames() As String)
        'sort the moves by the component name so that the moves are alwyas in the same order
        Dim i, j As Integer
        Dim test As Boolean
        test = True
        i = 0
        ' Fast path: the loop walks while names already match Compnames position by position, and
        ' if all match, nothing is copied. Compnames needs at least Moves.Length entries.
        While (test = True) And (i < Moves.Length)
            If Moves(i).ComponentName = Compnames(i) Then i = i + 1 Else test = False
        End While
        If test = False Then
            Dim framecopy As New rtmFrame
            ' A snapshot is needed because Moves(i) is overwritten in place during the loop.
            ' Looking names up in Me would read slots that were already replaced.
            framecopy.SetFrame(Me)
            For i = 0 To framecopy.Moves.Length - 1
                j = framecopy.SelectComponent(Compnames(i))
                Moves(i).SetMove(framecopy.Moves(j))
            Next
        End If
    End Sub
    Sub addMove(ByVal newMove As rtmFrameMove)
        ' The array grows by one, and ReDim Preserve keeps the existing entries. The new slot
        ' holds a new object filled from newMove, not newMove itself.
        ReDim Preserve Moves(0 To Moves.Length)
        Moves(Moves.Length - 1) = New rtmFrameMove
        Moves(Moves.Length - 1).SetMove(newMove)
    End Sub
    Sub deleteMove(ByVal index As Integer)
        Moves(index) = Nothing
        ' Later entries shift down one, then the last slot is trimmed. For 4 moves, deleting index
        ' 1 moves entries 2 and 3 to 1 and 2, leaving 3 moves.
        For i = index To Moves.Length - 2
            Moves(i) = Moves(i + 1)
        Next
        ReDim Preserve Moves(0 To Moves.Length - 2)
    End Sub
    Function GetPivot(ByVal ComponentName As String, ByVal Linking As LinkProfile) As Tcoords
        'gets the real world pivot of a component in the transorigin of his parent
        'this transORigin is independant from the restpose considering that a linked component's parent has all his transorm informations in the RTM
        Dim componentnode As LinkNode = Linking.GetComponentNode(ComponentName)
        Dim pivot As New Tcoords
        pivot.SetCoords(componentnode.pivot)
        Dim Transform As New matrix3d
        ' A root component has no parent, so its own transform carries the pivot. Otherwise the
        ' parent's transform does.
        If componentnode.parent Is Nothing Then
            Transform.SetTransform(GetTransform(ComponentName))
        Else
            Transform.SetTransform(GetTransform(componentnode.parent.ComponentName))
        End If
        pivot.Multiply(Transform)
        Return pivot
    End Function
    Sub SetTransform(ByVal Component As String, ByVal Transform As matrix3d)
        Dim index As Integer = SelectComponent(Component)
        If index <> -1 Then Moves(index).SetTransform(Transform)
    End Sub
    Function GetTransform(ByVal Component As String) As matrix3d
        Dim index As Integer = SelectComponent(Component)
        Dim Transform As New matrix3d
        Transform.Init()
        If index <> -1 Then Transform = Moves(index).Transform
        Return Transform
    End Function
    Sub ApplyRelativeTransform(ByVal componentName As String, ByVal OldMove As matrix3d, ByVal NewMove As matrix3d, ByVal Linking As LinkProfile)
        'applies the transformation from OldMove to NewMove and applies this same transformation for all children of the component
        Dim componentNode As LinkNode = Linking.GetComponentNode(componentName)
        'apply relative transformation
        Dim index As Integer = SelectComponent(componentName)
        ' Every descendant gets the same OldMove to NewMove change, so the subtree moves rigidly.
        ' The recursion relies on the hierarchy having no cycles.
        Moves(index).ApplyRelativeTransform(OldMove, NewMove)
        'apply for all children
        If componentNode.children IsNot Nothing Then
            For i = 0 To componentNode.children.Length - 1 Step 1
                ApplyRelativeTransform(componentNode.children(i).ComponentName, OldMove, NewMove, Linking)
            Next
        End If
    End Sub
    Sub ResetComponent(ByVal ComponentName As String, ByVal Linking As LinkProfile, ByVal ResetChildren As Boolean)
        'gets the transform of the parent and set the component's one equal to this one
        'this aligns the component onto the parent
        Dim OldTransform As New matrix3d
        ' The current transform is captured before anything changes, because
        ' ApplyRelativeTransform needs both old and new. For a root, ParentTransform keeps its
        ' Init() value.
        OldTransform.SetTransform(GetTransform(ComponentName))
        Dim ParentTransform As New matrix3d
        ParentTransform.Init()
        Dim ParentNode As LinkNode
        Dim Index As Integer
        Index = Linking.GetComponentIndex(ComponentName)
        ParentNode = Linking.Links(Index).parent
        If ParentNode IsNot Nothing Then ParentTransform.SetTransform(GetTransform(ParentNode.ComponentName))
        ' The whole subtree follows the component first. Then, with ResetChildren, each child is
        ' reset onto its parent's new transform, top-down.
        ApplyRelativeTransform(ComponentName, OldTransform, ParentTransform, Linking)
        'apply for all children
        If ResetChildren = True Then
            Dim currentNode As LinkNode = Linking.GetComponentNode(ComponentName)
            If currentNode.children IsNot Nothing Then
                For i = 0 To currentNode.children.Length - 1 Step 1
                    ResetComponent(currentNode.children(i).ComponentName, Linking, True)
                Next
            End If
        End If
    End Sub
    Sub CopyComponentMove(ByVal ComponentName As String, ByVal CopiedFrame As rtmFrame, ByVal Linking As LinkProfile, ByVal CopyChildren As Boolean)
        'gets the moves of the component and its parent used in that frame and applies this same transformation on the new componentNode's parent
        Dim OldParentTransform As New matrix3d
        Dim CopiedParentTransform As New matrix3d
        Dim OldTransform As New matrix3d
        Dim CopiedTransform As New matrix3d
        Dim Componentnode As LinkNode = Linking.GetComponentNode(ComponentName)
        ' A root has no parent, so both parent transforms are set to null before the relative
        ' copy.
        If Componentnode.parent Is Nothing Then
            OldParentTransform.Init()
            CopiedParentTransform.Init()
        Else
            Dim ParentComponentName As String = Componentnode.parent.ComponentName
            OldParentTransform.SetTransform(GetTransform(ParentComponentName))
            CopiedParentTransform.SetTransform(CopiedFrame.GetTransform(ParentComponentName))
        End If
        OldTransform.SetTransform(GetTransform(ComponentName))
        CopiedTransform.SetTransform(CopiedFrame.GetTransform(ComponentName))
        Dim i As Integer = SelectComponent(ComponentName)
        Moves(i).Copyrelative(OldParentTransform, CopiedParentTransform, CopiedTransform)
        'copy for all children
        If Componentnode.children IsNot Nothing Then
            ' This is read after Copyrelative, so it holds the component's new transform. Children
            ' that are not copied follow the change from OldTransform to this value.
            Dim NewTransform As matrix3d = GetTransform(ComponentName)
            Dim ChildName As String
            For i = 0 To Componentnode.children.Length - 1 Step 1
                ChildName = Componentnode.children(i).ComponentName
                If CopyChildren = True Then
                    CopyComponentMove(ChildName, CopiedFrame, Linking, True)
                Else
                    ApplyRelativeTransform(ChildName, OldTransform, NewTransform, Linking)
                End If
            Next
        End If
    End Sub
    Sub CancelTranslation(ByVal ComponentName As String, ByVal Linking As LinkProfile, ByVal CancelChildrenTranslation As Boolean)
        'disables the component's translation, without changing the other components positions
        'creates rotations on the pivot point and cancels out the translation in the others transform matrix
        'automatically replaces the component if it becomes outside its parent
        Dim OldTransform As New matrix3d
        OldTransform.SetTransform(GetTransform(ComponentName))
        Dim CurrentPivot As New Tcoords
        CurrentPivot.SetCoords(GetPivot(ComponentName, Linking))
        Dim LinkedComponentPivot As New Tcoords
        Dim ComponentNode As LinkNode = Linking.GetComponentNode(ComponentName)
        LinkedComponentPivot.SetCoords(ComponentNode.pivot)
        Dim MoveTrans As New Tcoords
        ' The offset is the current pivot minus the linked rest pivot. For example, (5,2,0) minus
        ' (3,2,0) gives (2,0,0).
        MoveTrans.X = CurrentPivot.X - LinkedComponentPivot.X
        MoveTrans.Y = CurrentPivot.Y - LinkedComponentPivot.Y
        MoveTrans.Z = CurrentPivot.Z - LinkedComponentPivot.Z
        Dim MoveRot As New Tcoords
        MoveRot.SetCoords(GetTransform(ComponentName).GetRotation)
        ' Rotate negates its angles (see SetRotation), so the angles read back are inverted first.
        MoveRot.invert()
        Dim MoveTransform As New matrix3d
        MoveTransform.SetTranslation(MoveTrans)
        ' The children follow this step and then Rotate's, so they take the whole change once.
        ApplyRelativeTransform(ComponentName, OldTransform, MoveTransform, Linking)
        Rotate(ComponentName, MoveRot, False, True, Linking)

        If ComponentNode.children IsNot Nothing Then
            For i = 0 To ComponentNode.children.Length - 1 Step 1
                If CancelChildrenTranslation = True Then
                    CancelTranslation(ComponentNode.children(i).ComponentName, Linking, True)
                End If
            Next
        End If
    End Sub
    Sub Translate(ByVal ComponentName As String, ByVal Coords As Tcoords, ByVal AbsoluteAxis As Boolean, ByVal Linking As LinkProfile)
        'translates the component
        Dim MoveTransform As New matrix3d
        Dim OldTransform As New matrix3d
        Dim NewTransform As New matrix3d
        MoveTransform.SetTranslation(Coords)
        OldTransform.SetTransform(GetTransform(ComponentName))
        ' AbsoluteAxis puts the translation before OldTransform in the product, otherwise after
        ' it. This order decides which axes the offset is measured in.
        If AbsoluteAxis = True Then
            NewTransform.SetTransform(MoveTransform)
            NewTransform.Multiply(OldTransform)
        Else
            NewTransform.SetTransform(OldTransform)
            NewTransform.Multiply(MoveTransform)
        End If
        SetTransform(ComponentName, NewTransform)
        Dim Componentnode As LinkNode = Linking.GetComponentNode(ComponentName)
        If Componentnode.children IsNot Nothing Then
            For i = 0 To Componentnode.children.Length - 1 Step 1
                ' OldTransform was captured before SetTransform, so children receive exactly the
                ' change just applied.
                ApplyRelativeTransform(Componentnode.children(i).ComponentName, OldTransform, NewTransform, Linking)
            Next
        End If
    End Sub
    Sub ReScale(ByVal ComponentName As String, ByVal Coords As Tcoords, ByVal AbsoluteAxis As Boolean, ByVal RescaleChildren As Boolean, ByVal Linking As LinkProfile)
        'rescales a component either relatively to the pivot (AbsoluteAxis = False) or relatively to the parent bone - the translation offset point (AbsoluteAxis = True)
        Dim Componentnode As LinkNode = Linking.GetComponentNode(ComponentName)
        Dim ScaleTransform As New matrix3d
        Dim MoveToOrigin As New matrix3d
        Dim MoveToLinkedPivot As New matrix3d
        Dim NewTransform As New matrix3d
        Dim OldTransform As New matrix3d
        ScaleTransform.SetScale(Coords)
        OldTransform.SetTransform(GetTransform(ComponentName))
        NewTransform.Init()
        Dim Pivot As New Tcoords
        Pivot.SetCoords(Componentnode.pivot)
        ' MoveToLinkedPivot translates by the pivot and MoveToOrigin by its negation. Wrapping
        ' ScaleTransform between them scales about the pivot instead of the origin. For pivot
        ' (1,0,0), the translations are (1,0,0) and (-1,0,0).
        MoveToLinkedPivot.SetTranslation(Pivot)
        Pivot.invert()
        MoveToOrigin.SetTranslation(Pivot)
        If AbsoluteAxis = True Then
            NewTransform.Multiply(ScaleTransform)
            NewTransform.Multiply(OldTransform)
        Else
            NewTransform.SetTransform(OldTransform)
            NewTransform.Multiply(MoveToLinkedPivot)
            NewTransform.Multiply(ScaleTransform)
            NewTransform.Multiply(MoveToOrigin)
        End If
        SetTransform(ComponentName, NewTransform)
        'rescale also for children
        If Componentnode.children IsNot Nothing Then
            ' Children follow only when RescaleChildren is True. Otherwise they keep their
            ' transforms.
            If RescaleChildren = True Then
                For i = 0 To Componentnode.children.Length - 1 Step 1
                    ApplyRelativeTransform(Componentnode.children(i).ComponentName, OldTransform, NewTransform, Linking)
                Next
            End If
        End If
    End Sub
    Sub Rotate(ByVal ComponentName As String, ByVal Coords As Tcoords, ByVal AbsolutePivot As Boolean, ByVal AbsoluteAxis As Boolean, ByVal Linking As LinkProfile)
        'rotates the component either along its own pivot (abolutePivot = false) or along the linked (CoM) pivot 
        'rotate in a relative axis (absoluteAxis = false) that is the component's own axis (NOT THE WORLD'S ONES)

        Dim componentnode As LinkNode = Linking.GetComponentNode(ComponentName)

        'get the transforms
        Dim Rotation As New matrix3d
        Dim OldTransform As New matrix3d
        Dim newTransform As New matrix3d
        Dim relativePivot As New Tcoords
        Dim MoveToOrigin As New matrix3d
        Dim MoveToAnchor As New matrix3d
        Rotation.SetRotation(Coords)
        OldTransform.SetTransform(GetTransform(ComponentName))

        If AbsolutePivot = True Then
            'rotates around the absolute anchors
            newTransform.SetTransform(Rotation)
            newTransform.Multiply(OldTransform)
        Else
            'rotates around the relative anchors
            relativePivot.SetCoords(componentnode.pivot)
            If AbsoluteAxis = True Then
                'rotates on the absolute axis aligned for the pivot
                relativePivot.SetCoords(GetPivot(ComponentName, Linking))
                MoveToAnchor.SetTranslation(relativePivot)
                relativePivot.invert()
                MoveToOrigin.SetTranslation(relativePivot)

                ' Anchor, then Rotation, then Origin makes the rotation turn about the pivot, and
                ' that product is then applied to OldTransform.
                newTransform.SetTransform(MoveToAnchor)
                newTransform.Multiply(Rotation)
                newTransform.Multiply(MoveToOrigin)
                newTransform.Multiply(OldTransform)
            Else
                'rotates on the pivot's axis
                MoveToAnchor.SetTranslation(relativePivot)
                relativePivot.invert()
                MoveToOrigin.SetTranslation(relativePivot)
                newTransform.SetTransform(OldTransform)
                ' Here the pivot translations come after OldTransform, so the rotation turns about
                ' the pivot in the component's own axes.
                newTransform.Multiply(MoveToAnchor)
                newTransform.Multiply(Rotation)
                newTransform.Multiply(MoveToOrigin)
            End If

        End If
        SetTransform(ComponentName, newTransform)
        'rotate also for children
        If componentnode.children IsNot Nothing Then
            For i = 0 To componentnode.children.Length - 1 Step 1
                ApplyRelativeTransform(componentnode.children(i).ComponentName, OldTransform, newTransform, Linking)
            Next
        End If
    End Sub
    Sub Generate(ByVal Frame1 As rtmFrame, ByVal Frame2 As rtmFrame, ByVal Linking As LinkProfile)
        'generates a tween of this component between frame1 and frame2's positions (in parent's referential) in time, given the transorigin offset (2doffset)

        Dim transform1, transform2 As New matrix3d
        Dim ParentTransform1, ParentTransform2 As New matrix3d
        Dim componentNode As LinkNode
        Dim scale1, scale2, scaleFrame As New Tcoords
        Dim rotation1, rotation2, rotationFrame As New Tcoords
        Dim translation1, translation2, translationFrame As New Tcoords

        For i = 0 To Moves.Length - 1 Step 1

            componentNode = Linking.GetComponentNode(Moves(i).ComponentName)

            'renitialise les matrices
            If componentNode.parent Is Nothing Then
                ParentTransform1.Init()
                ParentTransform2.Init()
            Else
                ParentTransform1.SetTransform(Frame1.GetTransform(componentNode.parent.ComponentName))
                ParentTransform2.SetTransform(Frame2.GetTransform(componentNode.parent.ComponentName))
                ' The parent transforms are inverted so that each keyframe's transform is taken
                ' relative to its parent, and the tween is built in the parent's space.
                ParentTransform1.Invert()
                ParentTransform2.Invert()
            End If

            transform1.SetTransform(Frame1.Moves(i).Transform)
            transform2.SetTransform(Frame2.Moves(i).Transform)
            transform1.Multiply(ParentTransform1)
            transform2.Multiply(ParentTransform2)
            ' Components that are identical in both keyframes are left unchanged.
            If transform1.isEqualTo(transform2) = False Then
                'sets the transforms scale, rotation and translation in the parent's referential (relative spatial coordinates)
                scale1.SetCoords(transform1.GetScale())
                scale2.SetCoords(transform2.GetScale())
                rotation1.SetCoords(transform1.GetRotation())
                rotation2.SetCoords(transform2.GetRotation())
                translation1.SetCoords(transform1.GetTranslation())
                translation2.SetCoords(transform2.GetTranslation())

                ' SetAverage gives the midpoint, and each of the three then becomes the half-way
                ' change from frame 1: for example, rotation1.X 0.2 and rotation2.X 0.6 average
                ' to 0.4, giving a change of 0.2; scale1.X 1 and scale2.X 3 give a factor of 2.
                scaleFrame.SetAverage(scale1, scale2)
                scaleFrame.X = (scaleFrame.X / scale1.X)
                scaleFrame.Y = (scaleFrame.Y / scale1.Y)
                scaleFrame.Z = (scaleFrame.Z / scale1.Z)
                rotationFrame.SetAverage(rotation1, rotation2)
                rotationFrame.X = (rotationFrame.X - rotation1.X)
                rotationFrame.Y = (rotationFrame.Y - rotation1.Y)
                rotationFrame.Z = (rotationFrame.Z - rotation1.Z)
                translationFrame.SetAverage(translation1, translation2)
                translationFrame.X = (translationFrame.X - translation1.X)
                translationFrame.Y = (translationFrame.Y - translation1.Y)
                translationFrame.Z = (translationFrame.Z - translation1.Z)

                ' The changes are applied to this frame's current transform, the rotation and the
                ' scale about the component's own pivot, and children follow through
                ' ApplyRelativeTransform. Rotate negates its angles (see SetRotation), so the
                ' rotation read back by GetRotation is inverted first.
                rotationFrame.invert()
                Rotate(Moves(i).ComponentName, rotationFrame, False, True, Linking)
                ReScale(Moves(i).ComponentName, scaleFrame, False, True, Linking)
                Translate(Moves(i).ComponentName, translationFrame, True, Linking)

            End If
        Next
    End Sub
End Class
