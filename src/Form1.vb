''' <summary>
''' Main window for loading, inspecting and editing rtm animations. Rtm1 is the animation being
''' worked on, and Rtm2 is an optional reference that must use the same component list. Opening a
''' file goes through a file dialog whose FileOk handler reads the animation, restores its play time
''' from a separate INI keyed by full path and, for Rtm1, rebuilds the linking profiles from its
''' component names. Menu and tree context actions then change Rtm1 through rtm methods and usually
''' call SaveRtm. After any load or unload, RefreshEnabledActions and the Display* routines must be
''' rerun so the controls match which animations are in memory.
''' </summary>
Public Class Form1


  'Globales
  Public Rtm1 As rtm
  Public Rtm2 As rtm
  ''' <summary>
  ''' Created at startup, unlike Rtm1 and Rtm2, which stay Nothing until a file is opened.
  ''' </summary>
  Public Rtm3 As New rtm
  Public rtmLinkings As LinkProfiles              'the reference rtm used for linking
  Public rtmLinking As LinkProfile              'the reference linking used
  Public appPath As String = Application.StartupPath
  ''' <summary>
  ''' General settings: last rtm directory, linking profile and component job directories, and the
  ''' autosave flag.
  ''' </summary>
  Public ini As New IniReader(appPath & "/RtmToolBox.ini")
  ''' <summary>
  ''' Play times are kept apart from the general settings, in a "Playtime" section keyed by each
  ''' animation's full file name and stored in milliseconds.
  ''' </summary>
  Public iniPtime As New IniReader(appPath & "/RtmToolBoxPlayTimes.ini")
  ''' <summary>
  ''' Restored at load and written back on closing only if the directory still exists; the open
  ''' dialogs fall back on it.
  ''' </summary>
  Public RtmInitialDir As String

  ''' <summary>
  ''' Passed to LinkProfiles.DisplayTree to choose how tree nodes are drawn, and toggled by
  ''' CheckBox_TranslatorOn.
  ''' </summary>
  Private TranslatorOn As Boolean = True
  ''' <summary>
  ''' Appended directly to appPath when profiles are loaded, so any separator must be part of the
  ''' stored value.
  ''' </summary>
  Public LinkingProfilesDir As String = ""
  Public ComponentJobsDir As String = ""
  Public AutoSave As Boolean = True
#Region "Update UI"

  ''' <summary>
  ''' Derives every control's Enabled state from two facts: how many animations are loaded and
  ''' Rtm1's frame count. Rtm2 is counted only when Rtm1 exists, so Animsloaded is 0, 1 or 2. For
  ''' example, a loaded Rtm1 with 2 frames and no Rtm2 enables the Frames menu (2 &gt; 1) but not
  ''' Split (needs 3 or more) or Merge (needs 2 anims).
  ''' </summary>
  Public Sub RefreshEnabledActions()
    'different number of anims loaded in the app
    Dim Animsloaded As Integer = 0
    If Not (Rtm1 Is Nothing) Then                   'at least one anim in memory
      Animsloaded = 1
      If Not (Rtm2 Is Nothing) Then Animsloaded += 1  'two anim in memory
    End If
    'update framecount failsafe
    Dim FramesCount As Integer = 0
    ' Defaults to True so that, with nothing loaded, the TotalMove item reads "Apply TotalMove".
    Dim TotalMoveNull As Boolean = True
    If Not (Rtm1 Is Nothing) Then
      FramesCount = Rtm1.FrameCount                     'rtm1 is loaded
      TotalMoveNull = Rtm1.TotalMove.IsNull
    End If
    'menu ítems
    FileOpenReferenceRtmToolStripMenuItem.Enabled = (Animsloaded > 0)
    SaveRtm1AsToolStripMenuItem.Enabled = (Animsloaded > 0)                    'rtm1 is loaded
    SaveRtm2AsToolStripMenuItem.Enabled = (Animsloaded > 1)
    ComponentsToolStripMenuItem.Enabled = (Animsloaded > 0)
    ComponentsLinkingManagerToolStripMenuItem.Enabled = (Animsloaded > 0)
    ComponentsJobManagerToolStripMenuItem.Enabled = (Animsloaded > 0)
    FramesToolStripMenuItem.Enabled = (Animsloaded > 0) And (FramesCount > 1)
    FramesInsertdeleteToolStripMenuItem.Enabled = (Animsloaded > 0)                   'rtm1 is loaded
    FramesMergeAnimsToolStripMenuItem.Enabled = (Animsloaded > 1)
    FramesSplitAnimToolStripMenuItem.Enabled = (Animsloaded > 0) And (FramesCount > 2)
    FramesReverseAnimToolStripMenuItem.Enabled = (Animsloaded > 0)
    GenerateFrameAnimToolStripMenuItem.Enabled = False      'on hold for now
    CenterToolStripMenuItem.Enabled = (Animsloaded > 0)
    CenterWithOffsetToolStripMenuItem.Enabled = (Animsloaded > 0)
    CenterTotalMoveToolStripMenuItem.Enabled = (Animsloaded > 0)
    ReCenterAllAnimsInDirToolStripMenuItem.Enabled = (Animsloaded > 0)
    ' The same item both applies and cancels TotalMove, so its caption follows Rtm1's current
    ' state and must be refreshed after ReTotalMove.
    If TotalMoveNull Then
      CenterTotalMoveToolStripMenuItem.Text = "Apply TotalMove"
    Else : CenterTotalMoveToolStripMenuItem.Text = "Cancel TotalMove"
    End If

    ContextMenuTreeViewCopyMove.Enabled = (Animsloaded > 1)
    ContextMenuTreeViewCopyDynamics.Enabled = False       'on hold for now
    ContextMenuTreeViewInvert.Enabled = False             'on hold for now
    ContextMenuTreeViewCancelTranslation.Enabled = False  'on hold for now
    ContextMenuTreeViewTransformMatrix.Enabled = False    'on hold for now
    EstimateTransformToolStripMenuItem.Enabled = False    'on hold for now

    '
    'file manager
    Disp_Rtm1Path.Enabled = (Animsloaded > 0)
    Numeric_Rtm1PlayTime.Enabled = (Animsloaded > 0)
    Disp_Rtm1FrameList.Enabled = (Animsloaded > 0)
    Button_Rtm2Open.Enabled = (Animsloaded > 0)
    Disp_Rtm2path.Enabled = (Animsloaded > 1)
    Numeric_Rtm2PlayTime.Enabled = (Animsloaded > 1)
    Disp_Rtm2FrameList.Enabled = (Animsloaded > 1)

    'linkings
    Disp_profiles.Enabled = (Animsloaded > 0)
    Disp_LinkingTree.Enabled = (Animsloaded > 0)
    CheckBox_TranslatorOn.Enabled = (Animsloaded > 0)
  End Sub

  ''' <summary>
  ''' Fills the Rtm1 panel, or clears it when Rtm1 is Nothing. Setting the numeric value raises
  ''' ValueChanged, which writes the same play time back to Rtm1.
  ''' </summary>
  Public Sub DisplayRtm1Info()
    If Not (Rtm1 Is Nothing) Then
      Numeric_Rtm1PlayTime.Value = Convert.ToDecimal(Rtm1.PlayTime)
      Disp_Rtm1Path.Text = GetFileName(Rtm1.FileName)
      Disp_Rtm1FrameCount.Text = "Frame Count : " & Rtm1.FrameCount
      Disp_Rtm1ComponentCount.Text = "Component Count : " & Rtm1.ComponentCount
      Disp_Rtm1FrameList.Items.Clear()
      For i As Integer = 0 To Rtm1.FrameCount - 1
        ' Each entry reads "index : time", e.g. "0 : 0.25", so list positions match frame indices
        ' used by the edit actions.
        Disp_Rtm1FrameList.Items.Add(i & " : " & Rtm1.Frames(i).Time)
      Next i
      ' Selects the first frame; this assumes at least one frame was read.
      Disp_Rtm1FrameList.SelectedIndex = 0
    Else
      ' Its ValueChanged handler ignores this because Rtm1 is Nothing at this point.
      Numeric_Rtm1PlayTime.Value = 0
      Disp_Rtm1Path.Text = ""
      Disp_RtmFullPath.Text = ""
      Disp_Rtm1FrameCount.Text = "Frame Count : "
      Disp_Rtm1FrameList.Items.Clear()
    End If
  End Sub

  ''' <summary>
  ''' Mirrors DisplayRtm1Info for the reference animation, without a component count.
  ''' </summary>
  Public Sub DisplayRtm2Info()
    If Not (Rtm2 Is Nothing) Then
      Numeric_Rtm2PlayTime.Value = Convert.ToDecimal(Rtm2.PlayTime)
      Disp_Rtm2path.Text = GetFileName(Rtm2.FileName)
      Disp_Rtm2FrameCount.Text = "Frame Count : " & Rtm2.FrameCount
      Disp_Rtm2FrameList.Items.Clear()
      For i As Integer = 0 To Rtm2.FrameCount - 1
        Disp_Rtm2FrameList.Items.Add(i & " : " & Rtm2.Frames(i).Time)
      Next i
      Disp_Rtm2FrameList.SelectedIndex = 0
    Else
      Numeric_Rtm2PlayTime.Value = 0
      Disp_Rtm2path.Text = ""
      Disp_RtmFullPath.Text = ""
      Disp_Rtm2FrameCount.Text = "Frame Count : "
      Disp_Rtm2FrameList.Items.Clear()
    End If
  End Sub

  ''' <summary>
  ''' Lists the profile names of the current LinkProfiles. Setting SelectedIndex raises
  ''' Disp_profiles_SelectedIndexChanged, which draws the tree and sets rtmLinking.
  ''' </summary>
  Public Sub DisplayLinkingProfile()
    Disp_ModelType.Text = rtmLinkings.ModelType
    Disp_profiles.Items.Clear()
    For i As Integer = 0 To rtmLinkings.Profiles.Length - 1
      Disp_profiles.Items.Add(rtmLinkings.Profiles(i).ProfileName)
    Next i
    Disp_profiles.SelectedIndex = 0
  End Sub
  Public Sub DisplayLinkingTreeview()
    If Not rtmLinkings Is Nothing Then rtmLinkings.DisplayTree(Disp_profiles.SelectedIndex, Disp_LinkingTree, TranslatorOn)
  End Sub
#End Region

  ''' <summary>
  ''' Stores play time in whole milliseconds, e.g. 2.5 s is written as 2500. Animations with no file
  ''' name or a zero play time are skipped, so a zero never overwrites a stored value.
  ''' </summary>
  Public Sub SavePlayTimeToIni(ByVal rtm As rtm)
    If Not rtm Is Nothing Then
      If (Not rtm.FileName = "") And (Not rtm.PlayTime = 0) Then
        Dim PlayTimeMs As Integer = CInt(rtm.PlayTime * 1000)
        iniPtime.Write("Playtime", rtm.FileName, PlayTimeMs)
      End If

    End If
  End Sub

  ''' <summary>
  ''' Records the play time, then asks about saving if Rtm1 has unsaved changes. Rtm1 is set to
  ''' Nothing and the display refreshed only after a Yes; when the answer is No, or Rtm1 was already
  ''' saved, the object stays loaded until a new one replaces it.
  ''' </summary>
  Public Sub CloseRtm1()
    If Not Rtm1 Is Nothing Then           'close rtm1
      SavePlayTimeToIni(Rtm1)
      If Not Rtm1.Saved Then

        Dim msg = MsgBox("Rtm1 has not been saved. Save it now ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
        If msg = vbYes Then

          SaveRtm(Rtm1, True)
          Rtm1 = Nothing
          DisplayRtm1Info()
          RefreshEnabledActions()
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Same sequence as CloseRtm1, applied to the reference animation.
  ''' </summary>
  Public Sub CloseRtm2()
    'close frames info
    If Not Rtm2 Is Nothing Then           'close rtm2
      SavePlayTimeToIni(Rtm2)
      If Not Rtm2.Saved Then

        Dim msg = MsgBox("Rtm2 has not been saved. Save it now ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
        If msg = vbYes Then

          SaveRtm(Rtm2, True)
          Rtm2 = Nothing
          DisplayRtm2Info()
          RefreshEnabledActions()
        End If


      End If
    End If
  End Sub

  ''' <summary>
  ''' Enablement is refreshed first, while nothing is loaded, so all animation-dependent controls
  ''' start disabled. Setting the checkbox can raise its CheckedChanged handler, which writes the
  ''' value straight back to the INI.
  ''' </summary>
  Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    RefreshEnabledActions()
    RtmInitialDir = ini.ReadString("general", "rtmLastdir", appPath)
    LinkingProfilesDir = ini.ReadString("general", "linkingprofilesdir", "")
    ComponentJobsDir = ini.ReadString("general", "componentjobsdir", "")
    AutoSave = ini.ReadBoolean("general", "autosaveRtm", True)
    CheckBox_AutoSave.Checked = AutoSave
  End Sub

  ''' <summary>
  ''' Both animations get their play-time write and save prompt before the last directory is stored.
  ''' </summary>
  Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    CloseRtm1()
    CloseRtm2()
    If System.IO.Directory.Exists(RtmInitialDir) Then ini.Write("general", "rtmLastdir", RtmInitialDir)
  End Sub

  ''' <summary>
  ''' Only shows the dialog; the actual load happens in OpenFileDialog1_FileOk when the user
  ''' confirms a file.
  ''' </summary>
  Private Sub Button_Rtm1Open_Click(sender As Object, e As EventArgs) Handles Button_Rtm1Open.Click
    CloseRtm1()

    'open rtm1
    If System.IO.Directory.Exists(RtmInitialDir) Then
      OpenFileDialog1.InitialDirectory = RtmInitialDir
    Else : OpenFileDialog1.InitialDirectory = appPath
    End If
    OpenFileDialog1.ShowDialog()
  End Sub

  ''' <summary>
  ''' Loads the chosen file as Rtm1. The stored play time is read back in milliseconds, so 2500
  ''' becomes 2.5 s, and a missing entry gives 0. Linking profiles are rebuilt from Rtm1's component
  ''' names. If a reference is open and its component list differs, it is closed and cleared.
  ''' </summary>
  Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
    Rtm1 = New rtm
    Rtm1.FileName = OpenFileDialog1.FileName
    Rtm1.ReadFromRtm()
    Rtm1.PlayTime = iniPtime.ReadLong("Playtime", Rtm1.FileName, 0) / 1000

    'update linkings from rtm1 components
    rtmLinkings = New LinkProfiles()
    rtmLinkings.LoadLinking(Rtm1.ComponentNameList, appPath & LinkingProfilesDir)
    If Not Rtm2 Is Nothing Then                       'rtm2 exists
      If Not Rtm1.SameComponents(Rtm2.ComponentNameList) Then
        'unload rtm2 if not compatible
        MsgBox("reference anim does not match the animation to process" & vbCr & "please open a reference animation that matches")
        CloseRtm2()
        Rtm2 = Nothing
        DisplayRtm2Info()
      End If
    End If
    ' The display and enablement are refreshed before DisplayLinkingProfile, and its profile
    ' selection event then sets rtmLinking.
    DisplayRtm1Info()
    Disp_RtmFullPath.Text = "Rtm1: " & Rtm1.FileName
    RefreshEnabledActions()
    DisplayLinkingProfile()
    RtmInitialDir = GetDirectory(OpenFileDialog1.FileName)
    ' Selects every frame, so per-frame actions that use SelectedIndices apply to the whole
    ' animation by default.
    For i As Integer = 0 To Rtm1.FrameCount - 1
      Disp_Rtm1FrameList.SelectedIndices.Add(i)
    Next i
  End Sub

  ''' <summary>
  ''' Reachable only when Rtm1 is loaded, because RefreshEnabledActions disables this button
  ''' otherwise. When the remembered directory no longer exists, the dialog keeps its previous
  ''' InitialDirectory.
  ''' </summary>
  Private Sub Button_Rtm2Open_Click(sender As Object, e As EventArgs) Handles Button_Rtm2Open.Click
    'open rtm2
    CloseRtm2()

    'open rtm2
    If System.IO.Directory.Exists(RtmInitialDir) Then
      OpenFileDialog2.InitialDirectory = RtmInitialDir
    End If
    OpenFileDialog2.ShowDialog()
  End Sub

  ''' <summary>
  ''' Accepts the file as reference only if Rtm1.SameComponents agrees with its component list.
  ''' Otherwise Rtm2 is discarded before its play time is read. The directory is remembered in both
  ''' cases.
  ''' </summary>
  Private Sub OpenFileDialog2_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk
    Rtm2 = New rtm
    Rtm2.FileName = OpenFileDialog2.FileName

    Rtm2.ReadFromRtm()
    If Rtm1.SameComponents(Rtm2.ComponentNameList) Then
      Rtm2.PlayTime = iniPtime.ReadLong("Playtime", Rtm2.FileName, 0) / 1000
      RefreshEnabledActions()
      DisplayRtm2Info()
      Disp_RtmFullPath.Text = "Rtm2: " & Rtm2.FileName
    Else
      MsgBox("Error: this animation cannot be used as reference" & vbCr & "as it does not use the same component list as rtm1", MsgBoxStyle.Exclamation)

      Rtm2 = Nothing
      DisplayRtm2Info()
      RefreshEnabledActions()
    End If
    RtmInitialDir = GetDirectory(OpenFileDialog2.FileName)
  End Sub

  Private Sub Numeric_Rtm1PlayTime_ValueChanged(sender As Object, e As EventArgs) Handles Numeric_Rtm1PlayTime.ValueChanged
    ' The Decimal from the control is assigned to PlayTime; SavePlayTimeToIni converts it to
    ' milliseconds later.
    If Not (Rtm1 Is Nothing) Then Rtm1.PlayTime = Numeric_Rtm1PlayTime.Value
  End Sub

  Private Sub Numeric_Rtm2PlayTime_ValueChanged(sender As Object, e As EventArgs) Handles Numeric_Rtm2PlayTime.ValueChanged
    If Not (Rtm2 Is Nothing) Then Rtm2.PlayTime = Numeric_Rtm2PlayTime.Value
  End Sub

  Private Sub Disp_Rtm1Path_Click(sender As Object, e As EventArgs) Handles Disp_Rtm1Path.Click
    Disp_RtmFullPath.Text = "Rtm1: " & Rtm1.FileName
  End Sub

  Private Sub Disp_Rtm2path_Click(sender As Object, e As EventArgs) Handles Disp_Rtm2path.Click
    Disp_RtmFullPath.Text = "Rtm2: " & Rtm2.FileName
  End Sub

  Private Sub CheckBox_AutoSave_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_AutoSave.CheckedChanged
    AutoSave = CheckBox_AutoSave.Checked
    ' Persisted immediately, so the choice survives even if the form is not closed normally.
    ini.Write("general", "autosaveRtm", AutoSave)
  End Sub

#Region "Menu Actions"
  ''' <summary>
  ''' Same steps as Button_Rtm1Open_Click, reached from the File menu.
  ''' </summary>
  Private Sub OpenRtmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileOpenRtmToolStripMenuItem.Click
    CloseRtm1()
    If System.IO.Directory.Exists(RtmInitialDir) Then
      OpenFileDialog1.InitialDirectory = RtmInitialDir
    Else : OpenFileDialog1.InitialDirectory = appPath
    End If
    OpenFileDialog1.ShowDialog()
  End Sub

  Private Sub OpenReferenceRtmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileOpenReferenceRtmToolStripMenuItem.Click
    'close frames info
    CloseRtm2()

    'open rtm2
    If System.IO.Directory.Exists(RtmInitialDir) Then
      OpenFileDialog2.InitialDirectory = RtmInitialDir
    End If
    OpenFileDialog2.ShowDialog()
  End Sub

  ''' <summary>
  ''' The dialog starts on the current file. A new name is adopted only after OK, then written, its
  ''' play time recorded under the new name, and the animation marked saved.
  ''' </summary>
  Private Sub SaveRtm1AsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveRtm1AsToolStripMenuItem.Click
    SaveFileDialog1.InitialDirectory = GetDirectory(Rtm1.FileName)
    SaveFileDialog1.FileName = Rtm1.FileName
    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
      Rtm1.FileName = SaveFileDialog1.FileName
      Rtm1.WriteToRtm()
      SavePlayTimeToIni(Rtm1)
      Rtm1.Saved = True
    End If
  End Sub

  Private Sub SaveRtm2AsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveRtm2AsToolStripMenuItem.Click
    SaveFileDialog1.InitialDirectory = GetDirectory(Rtm2.FileName)
    SaveFileDialog1.FileName = Rtm2.FileName
    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
      Rtm2.FileName = SaveFileDialog1.FileName
      Rtm2.WriteToRtm()
      SavePlayTimeToIni(Rtm2)
      Rtm2.Saved = True
    End If
  End Sub

  Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileExitToolStripMenuItem.Click
    Close()
  End Sub

  Private Sub ComponentsLinkingManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComponentsLinkingManagerToolStripMenuItem.Click
    DialogComponentsLinkingManager.ShowDialog()
  End Sub

  Private Sub ComponentsManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComponentsJobManagerToolStripMenuItem.Click
    DialogComponentsJobManager.ShowDialog()

  End Sub

  ''' <summary>
  ''' Warns if either animation uses TotalMove, but the dialog still opens. Disposing the default
  ''' instance makes the next ShowDialog start from a fresh form.
  ''' </summary>
  Private Sub InsertdeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FramesInsertdeleteToolStripMenuItem.Click
    If Not (Rtm1.TotalMove.IsNull And (Rtm2 Is Nothing OrElse Rtm2.TotalMove.IsNull)) Then
      MsgBox("Warning: One or both anim(s) use Total Move. please cancel it before attempting to insert a frame", MsgBoxStyle.Exclamation)
    End If
    DialogFramesInsertFrame.ShowDialog()
    DialogFramesInsertFrame.Dispose()
  End Sub

  ''' <summary>
  ''' The menu item is enabled only when both animations are loaded, so both TotalMove checks can be
  ''' made. Unsaved changes to Rtm1 are saved under the original name before merging. The merged
  ''' result is then saved under a derived name, e.g. "walk.rtm" becomes "walk_merged.rtm", and the
  ''' original file is left unchanged.
  ''' </summary>
  Private Sub MergeAnimsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FramesMergeAnimsToolStripMenuItem.Click
    If Not Rtm1.TotalMove.IsNull Or Not Rtm2.TotalMove.IsNull Then
      MsgBox("One or both anim(s) use Total Move. please cancel it before attempting to merge the anim", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    Dim res = MsgBox("This process will add rtm2 at the end of rtm1," & vbCr & "and update all frame times and playtime." & vbCr & "Would you like to proceed ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
    If res = vbNo Then Exit Sub
    If Not Rtm1.Saved Then                          'save before changing rtm1
      SaveRtm(Rtm1, True)
      SavePlayTimeToIni(Rtm1)
    End If
    Rtm1.MergeWith(Rtm2)

    Rtm1.FileName = Rtm1.FileName.Insert(Rtm1.FileName.LastIndexOf("."), "_merged")
    SaveRtm(Rtm1, False)
    DisplayRtm1Info()
    DisplayRtm2Info()
  End Sub

  Private Sub SplitAnimToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FramesSplitAnimToolStripMenuItem.Click
    If Not Rtm1.TotalMove.IsNull Then
      MsgBox("Rtm1 uses Total Move. please cancel it before attempting to split the anim", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    DialogFramesSplitRtm.ShowDialog()
  End Sub

  ''' <summary>
  ''' Reversal uses the linking profiles, then the frame list is redrawn and Rtm1 saved.
  ''' </summary>
  Private Sub FramesReverseAnimToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FramesReverseAnimToolStripMenuItem.Click
    Rtm1.Reverse(rtmLinkings)
    DisplayRtm1Info()
    SaveRtm(Rtm1, False)
  End Sub

  Private Sub GenerateFrameAnimToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerateFrameAnimToolStripMenuItem.Click
    Rtm1.GenerateFrame(Disp_Rtm1FrameList.SelectedIndices(0), rtmLinking)
    DisplayRtm1Info()

    SaveRtm(Rtm1, False)
  End Sub

  Private Sub CenterWithOffsetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CenterWithOffsetToolStripMenuItem.Click
    DialogCenterAutocenterOffset.ShowDialog()
  End Sub

  ''' <summary>
  ''' Applies or cancels TotalMove depending on Rtm1's current state; RefreshEnabledActions then
  ''' switches the menu caption.
  ''' </summary>
  Private Sub TotalMoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CenterTotalMoveToolStripMenuItem.Click
    Rtm1.ReTotalMove(rtmLinkings)
    SaveRtm(Rtm1, False)
    RefreshEnabledActions()
    DisplayRtm1Info()
  End Sub

  Private Sub ReCenterAllAnimsInDirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReCenterAllAnimsInDirToolStripMenuItem.Click
    DialogFolderProcess.ShowDialog("ReCenter")
  End Sub

  Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
    DialogAbout.ShowDialog()
  End Sub

#End Region

  Private Sub CheckBox_TranslatorOn_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_TranslatorOn.CheckedChanged
    TranslatorOn = CheckBox_TranslatorOn.Checked
    DisplayLinkingTreeview()


  End Sub

  ''' <summary>
  ''' The tree is drawn from the selected index before rtmLinking is assigned, and both use that
  ''' same profile.
  ''' </summary>
  Private Sub Disp_profiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Disp_profiles.SelectedIndexChanged
    DisplayLinkingTreeview()
    rtmLinking = rtmLinkings.Profiles(Disp_profiles.SelectedIndex)

  End Sub

#Region "TreeView"
  Public selectedNode As TreeNode
  ''' <summary>
  ''' Recursively checks or unchecks a node and its whole subtree, so a component selection visibly
  ''' includes its children.
  ''' </summary>
  Private Sub SelectChildren(node As TreeNode, selected As Boolean)
    node.Checked = selected
    If node.Nodes IsNot Nothing Then
      For i As Integer = 0 To node.Nodes.Count - 1
        SelectChildren(node.Nodes(i), selected)
      Next i
    End If
  End Sub


  ''' <summary>
  ''' Unchecks the previous subtree, then checks the subtree under the click. Clicking empty space
  ''' returns Nothing, which clears selectedNode, and the context actions then do nothing.
  ''' </summary>
  Private Sub Disp_LinkingTree_MouseClick(sender As Object, e As MouseEventArgs) Handles Disp_LinkingTree.MouseClick
    If Not selectedNode Is Nothing Then SelectChildren(selectedNode, False)
    Dim clickedNode As TreeNode
    clickedNode = Disp_LinkingTree.GetNodeAt(e.X, e.Y)
    Disp_LinkingTree.SelectedNode = clickedNode
    If Not clickedNode Is Nothing Then SelectChildren(clickedNode, True)
    selectedNode = clickedNode
  End Sub

  Private Sub ContextMenuTreeViewTranslator_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewTranslator.Click
    If Not selectedNode Is Nothing Then DialogTreeViewTranslateName.ShowDialog()
  End Sub

  Private Sub ContextMenuTreeViewTransformMatrix_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewTransformMatrix.Click
    If Not selectedNode Is Nothing Then
      DialogTransformShowMatrix.ShowDialog()

    End If
  End Sub

  Private Sub ContextMenuTreeViewRotate_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewRotate.Click
    If Not selectedNode Is Nothing Then
      DialogTransformRotate.ShowDialog()

    End If
  End Sub

  Private Sub ContextMenuTreeViewTranslate_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewTranslate.Click
    If Not selectedNode Is Nothing Then

      DialogTransformTranslate.ShowDialog()

    End If
  End Sub

  Private Sub ContextMenuTreeViewScale_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewScale.Click
    If Not selectedNode Is Nothing Then
      DialogTransformRescale.ShowDialog()

    End If
  End Sub

  Private Sub ContextMenuTreeViewInvert_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewInvert.Click
    MsgBox("Function not coded yet")
  End Sub

  ''' <summary>
  ''' The answer to the prompt decides whether child components are included. Only the frames
  ''' selected in the Rtm1 list are reset, using the current rtmLinking.
  ''' </summary>
  Private Sub ContextMenuTreeViewReset_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewReset.Click
    If selectedNode Is Nothing Then Exit Sub
    Dim Resp = MsgBox("Reset child components ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
    Dim children As Boolean = (Resp = vbYes)
    ' The node Tag carries the component name.
    Dim ComponentName = CType(selectedNode.Tag, String)
    Rtm1.ResetComponent(ComponentName, rtmLinking, children, Disp_Rtm1FrameList.SelectedIndices)
    SaveRtm(Rtm1, False)
  End Sub

  Private Sub ContextMenuTreeViewCopyMove_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewCopyMove.Click
    If selectedNode Is Nothing Then Exit Sub
    ' The reference frame is taken from Rtm2 at Rtm1's selected index, so Rtm2 needs that frame.
    If Disp_Rtm1FrameList.SelectedIndex < 0 Or Disp_Rtm1FrameList.SelectedIndex >= Rtm2.FrameCount Then
      MsgBox("Please select a frame of Rtm1 that Rtm2 also has", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    ' Rtm2's frame at the list's SelectedIndex is the single source of the moves, while every
    ' frame in SelectedIndices receives them.
    Dim Resp = MsgBox("Copy moves of child components ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
    Dim children As Boolean = (Resp = vbYes)
    Dim ComponentName = CType(selectedNode.Tag, String)
    Rtm1.CopyComponentMove(ComponentName, Rtm2.Frames(Disp_Rtm1FrameList.SelectedIndex), rtmLinking, children, Disp_Rtm1FrameList.SelectedIndices)
    SaveRtm(Rtm1, False)
  End Sub

  Private Sub ContextMenuTreeViewCopyDynamics_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewCopyDynamics.Click
    MsgBox("Function not coded yet")
  End Sub

  ''' <summary>
  ''' Uses the node Tag as the component name and, like Reset, limits the change to the selected
  ''' Rtm1 frames before saving.
  ''' </summary>
  Private Sub ContextMenuTreeViewCancelTranslation_Click(sender As Object, e As EventArgs) Handles ContextMenuTreeViewCancelTranslation.Click
    If selectedNode Is Nothing Then Exit Sub
    Dim Resp = MsgBox("Cancel translations of child components ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
    Dim children As Boolean = (Resp = vbYes)
    Rtm1.CancelTranslation(CStr(selectedNode.Tag), rtmLinking, children, Disp_Rtm1FrameList.SelectedIndices)
    SaveRtm(Rtm1, False)
  End Sub


#End Region

  ''' <summary>
  ''' Opens the estimate dialog only when a tree node is selected; the menu item itself is kept
  ''' disabled by RefreshEnabledActions.
  ''' </summary>
  Private Sub EstimateTransformToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstimateTransformToolStripMenuItem.Click
    If Not selectedNode Is Nothing Then

      DialogTransformEstimate.ShowDialog()

    End If
  End Sub


End Class
