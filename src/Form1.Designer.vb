<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
  Inherits System.Windows.Forms.Form

  'Form remplace la méthode Dispose pour nettoyer la liste des composants.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Requise par le Concepteur Windows Form
  Private components As System.ComponentModel.IContainer

  'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
  'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
  'Ne la modifiez pas à l'aide de l'éditeur de code.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
    Me.Button_Rtm1Open = New System.Windows.Forms.Button()
    Me.Disp_Rtm1Path = New System.Windows.Forms.Label()
    Me.Disp_Rtm1ComponentCount = New System.Windows.Forms.Label()
    Me.Disp_Rtm1FrameCount = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Numeric_Rtm1PlayTime = New System.Windows.Forms.NumericUpDown()
    Me.Disp_Rtm1FrameList = New System.Windows.Forms.ListBox()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Numeric_Rtm2PlayTime = New System.Windows.Forms.NumericUpDown()
    Me.Disp_Rtm2FrameList = New System.Windows.Forms.ListBox()
    Me.Button_Rtm2Open = New System.Windows.Forms.Button()
    Me.Disp_Rtm2path = New System.Windows.Forms.Label()
    Me.Disp_Rtm2FrameCount = New System.Windows.Forms.Label()
    Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
    Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FileOpenRtmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FileOpenReferenceRtmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
    Me.SaveRtm1AsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SaveRtm2AsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.FileExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ComponentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ComponentsLinkingManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ComponentsJobManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FramesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FramesInsertdeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FramesMergeAnimsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FramesSplitAnimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FramesReverseAnimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.GenerateFrameAnimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CenterWithOffsetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CenterTotalMoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReCenterAllAnimsInDirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.Disp_LinkingTree = New System.Windows.Forms.TreeView()
    Me.ContextMenuTreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ContextMenuTreeViewCopyMove = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuTreeViewCopyDynamics = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.ContextMenuTreeViewRotate = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuTreeViewTranslate = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuTreeViewScale = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuTreeViewInvert = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuTreeViewCancelTranslation = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenuTreeViewReset = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
    Me.ContextMenuTreeViewTransformMatrix = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
    Me.ContextMenuTreeViewTranslator = New System.Windows.Forms.ToolStripMenuItem()
    Me.EstimateTransformToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.LinkingFrame = New System.Windows.Forms.GroupBox()
    Me.CheckBox_TranslatorOn = New System.Windows.Forms.CheckBox()
    Me.Disp_ModelType = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Disp_profiles = New System.Windows.Forms.ComboBox()
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.Disp_RtmFullPath = New System.Windows.Forms.ToolStripStatusLabel()
    Me.CheckBox_AutoSave = New System.Windows.Forms.CheckBox()
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
    Me.GroupBox1.SuspendLayout()
    CType(Me.Numeric_Rtm1PlayTime, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
    CType(Me.Numeric_Rtm2PlayTime, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.MenuStrip1.SuspendLayout()
    Me.ContextMenuTreeView.SuspendLayout()
    Me.LinkingFrame.SuspendLayout()
    Me.StatusStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'OpenFileDialog1
    '
    Me.OpenFileDialog1.DefaultExt = "rtm"
    Me.OpenFileDialog1.FileName = "*.rtm"
    resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
    '
    'Button_Rtm1Open
    '
    resources.ApplyResources(Me.Button_Rtm1Open, "Button_Rtm1Open")
    Me.Button_Rtm1Open.Name = "Button_Rtm1Open"
    Me.Button_Rtm1Open.UseVisualStyleBackColor = True
    '
    'Disp_Rtm1Path
    '
    resources.ApplyResources(Me.Disp_Rtm1Path, "Disp_Rtm1Path")
    Me.Disp_Rtm1Path.BackColor = System.Drawing.SystemColors.InactiveCaption
    Me.Disp_Rtm1Path.MinimumSize = New System.Drawing.Size(150, 0)
    Me.Disp_Rtm1Path.Name = "Disp_Rtm1Path"
    '
    'Disp_Rtm1ComponentCount
    '
    resources.ApplyResources(Me.Disp_Rtm1ComponentCount, "Disp_Rtm1ComponentCount")
    Me.Disp_Rtm1ComponentCount.Name = "Disp_Rtm1ComponentCount"
    '
    'Disp_Rtm1FrameCount
    '
    resources.ApplyResources(Me.Disp_Rtm1FrameCount, "Disp_Rtm1FrameCount")
    Me.Disp_Rtm1FrameCount.Name = "Disp_Rtm1FrameCount"
    '
    'GroupBox1
    '
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.Numeric_Rtm1PlayTime)
    Me.GroupBox1.Controls.Add(Me.Disp_Rtm1FrameList)
    Me.GroupBox1.Controls.Add(Me.Disp_Rtm1FrameCount)
    Me.GroupBox1.Controls.Add(Me.Disp_Rtm1Path)
    Me.GroupBox1.Controls.Add(Me.Button_Rtm1Open)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = False
    '
    'Label4
    '
    resources.ApplyResources(Me.Label4, "Label4")
    Me.Label4.Name = "Label4"
    '
    'Numeric_Rtm1PlayTime
    '
    Me.Numeric_Rtm1PlayTime.DecimalPlaces = 3
    Me.Numeric_Rtm1PlayTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    resources.ApplyResources(Me.Numeric_Rtm1PlayTime, "Numeric_Rtm1PlayTime")
    Me.Numeric_Rtm1PlayTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
    Me.Numeric_Rtm1PlayTime.Name = "Numeric_Rtm1PlayTime"
    '
    'Disp_Rtm1FrameList
    '
    resources.ApplyResources(Me.Disp_Rtm1FrameList, "Disp_Rtm1FrameList")
    Me.Disp_Rtm1FrameList.FormattingEnabled = True
    Me.Disp_Rtm1FrameList.Name = "Disp_Rtm1FrameList"
    Me.Disp_Rtm1FrameList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
    '
    'GroupBox2
    '
    resources.ApplyResources(Me.GroupBox2, "GroupBox2")
    Me.GroupBox2.Controls.Add(Me.Label5)
    Me.GroupBox2.Controls.Add(Me.Numeric_Rtm2PlayTime)
    Me.GroupBox2.Controls.Add(Me.Disp_Rtm2FrameList)
    Me.GroupBox2.Controls.Add(Me.Button_Rtm2Open)
    Me.GroupBox2.Controls.Add(Me.Disp_Rtm2path)
    Me.GroupBox2.Controls.Add(Me.Disp_Rtm2FrameCount)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.TabStop = False
    '
    'Label5
    '
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.Name = "Label5"
    '
    'Numeric_Rtm2PlayTime
    '
    Me.Numeric_Rtm2PlayTime.DecimalPlaces = 3
    Me.Numeric_Rtm2PlayTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    resources.ApplyResources(Me.Numeric_Rtm2PlayTime, "Numeric_Rtm2PlayTime")
    Me.Numeric_Rtm2PlayTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
    Me.Numeric_Rtm2PlayTime.Name = "Numeric_Rtm2PlayTime"
    '
    'Disp_Rtm2FrameList
    '
    resources.ApplyResources(Me.Disp_Rtm2FrameList, "Disp_Rtm2FrameList")
    Me.Disp_Rtm2FrameList.FormattingEnabled = True
    Me.Disp_Rtm2FrameList.Name = "Disp_Rtm2FrameList"
    '
    'Button_Rtm2Open
    '
    resources.ApplyResources(Me.Button_Rtm2Open, "Button_Rtm2Open")
    Me.Button_Rtm2Open.Name = "Button_Rtm2Open"
    Me.Button_Rtm2Open.UseVisualStyleBackColor = True
    '
    'Disp_Rtm2path
    '
    resources.ApplyResources(Me.Disp_Rtm2path, "Disp_Rtm2path")
    Me.Disp_Rtm2path.BackColor = System.Drawing.SystemColors.InactiveCaption
    Me.Disp_Rtm2path.MinimumSize = New System.Drawing.Size(150, 0)
    Me.Disp_Rtm2path.Name = "Disp_Rtm2path"
    '
    'Disp_Rtm2FrameCount
    '
    resources.ApplyResources(Me.Disp_Rtm2FrameCount, "Disp_Rtm2FrameCount")
    Me.Disp_Rtm2FrameCount.Name = "Disp_Rtm2FrameCount"
    '
    'OpenFileDialog2
    '
    Me.OpenFileDialog2.DefaultExt = "rtm"
    Me.OpenFileDialog2.FileName = "*.rtm"
    resources.ApplyResources(Me.OpenFileDialog2, "OpenFileDialog2")
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ComponentsToolStripMenuItem, Me.FramesToolStripMenuItem, Me.CenterToolStripMenuItem, Me.AboutToolStripMenuItem})
    resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
    Me.MenuStrip1.Name = "MenuStrip1"
    '
    'FileToolStripMenuItem
    '
    Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileOpenRtmToolStripMenuItem, Me.FileOpenReferenceRtmToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveRtm1AsToolStripMenuItem, Me.SaveRtm2AsToolStripMenuItem, Me.ToolStripSeparator2, Me.FileExitToolStripMenuItem})
    Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
    resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
    '
    'FileOpenRtmToolStripMenuItem
    '
    Me.FileOpenRtmToolStripMenuItem.Name = "FileOpenRtmToolStripMenuItem"
    resources.ApplyResources(Me.FileOpenRtmToolStripMenuItem, "FileOpenRtmToolStripMenuItem")
    '
    'FileOpenReferenceRtmToolStripMenuItem
    '
    Me.FileOpenReferenceRtmToolStripMenuItem.Name = "FileOpenReferenceRtmToolStripMenuItem"
    resources.ApplyResources(Me.FileOpenReferenceRtmToolStripMenuItem, "FileOpenReferenceRtmToolStripMenuItem")
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
    '
    'SaveRtm1AsToolStripMenuItem
    '
    Me.SaveRtm1AsToolStripMenuItem.Name = "SaveRtm1AsToolStripMenuItem"
    resources.ApplyResources(Me.SaveRtm1AsToolStripMenuItem, "SaveRtm1AsToolStripMenuItem")
    '
    'SaveRtm2AsToolStripMenuItem
    '
    Me.SaveRtm2AsToolStripMenuItem.Name = "SaveRtm2AsToolStripMenuItem"
    resources.ApplyResources(Me.SaveRtm2AsToolStripMenuItem, "SaveRtm2AsToolStripMenuItem")
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
    '
    'FileExitToolStripMenuItem
    '
    Me.FileExitToolStripMenuItem.Name = "FileExitToolStripMenuItem"
    resources.ApplyResources(Me.FileExitToolStripMenuItem, "FileExitToolStripMenuItem")
    '
    'ComponentsToolStripMenuItem
    '
    Me.ComponentsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComponentsLinkingManagerToolStripMenuItem, Me.ComponentsJobManagerToolStripMenuItem})
    Me.ComponentsToolStripMenuItem.Name = "ComponentsToolStripMenuItem"
    resources.ApplyResources(Me.ComponentsToolStripMenuItem, "ComponentsToolStripMenuItem")
    '
    'ComponentsLinkingManagerToolStripMenuItem
    '
    Me.ComponentsLinkingManagerToolStripMenuItem.Name = "ComponentsLinkingManagerToolStripMenuItem"
    resources.ApplyResources(Me.ComponentsLinkingManagerToolStripMenuItem, "ComponentsLinkingManagerToolStripMenuItem")
    '
    'ComponentsJobManagerToolStripMenuItem
    '
    Me.ComponentsJobManagerToolStripMenuItem.Name = "ComponentsJobManagerToolStripMenuItem"
    resources.ApplyResources(Me.ComponentsJobManagerToolStripMenuItem, "ComponentsJobManagerToolStripMenuItem")
    '
    'FramesToolStripMenuItem
    '
    Me.FramesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FramesInsertdeleteToolStripMenuItem, Me.FramesMergeAnimsToolStripMenuItem, Me.FramesSplitAnimToolStripMenuItem, Me.FramesReverseAnimToolStripMenuItem, Me.GenerateFrameAnimToolStripMenuItem})
    Me.FramesToolStripMenuItem.Name = "FramesToolStripMenuItem"
    resources.ApplyResources(Me.FramesToolStripMenuItem, "FramesToolStripMenuItem")
    '
    'FramesInsertdeleteToolStripMenuItem
    '
    Me.FramesInsertdeleteToolStripMenuItem.Name = "FramesInsertdeleteToolStripMenuItem"
    resources.ApplyResources(Me.FramesInsertdeleteToolStripMenuItem, "FramesInsertdeleteToolStripMenuItem")
    '
    'FramesMergeAnimsToolStripMenuItem
    '
    Me.FramesMergeAnimsToolStripMenuItem.Name = "FramesMergeAnimsToolStripMenuItem"
    resources.ApplyResources(Me.FramesMergeAnimsToolStripMenuItem, "FramesMergeAnimsToolStripMenuItem")
    '
    'FramesSplitAnimToolStripMenuItem
    '
    Me.FramesSplitAnimToolStripMenuItem.Name = "FramesSplitAnimToolStripMenuItem"
    resources.ApplyResources(Me.FramesSplitAnimToolStripMenuItem, "FramesSplitAnimToolStripMenuItem")
    '
    'FramesReverseAnimToolStripMenuItem
    '
    Me.FramesReverseAnimToolStripMenuItem.Name = "FramesReverseAnimToolStripMenuItem"
    resources.ApplyResources(Me.FramesReverseAnimToolStripMenuItem, "FramesReverseAnimToolStripMenuItem")
    '
    'GenerateFrameAnimToolStripMenuItem
    '
    Me.GenerateFrameAnimToolStripMenuItem.Name = "GenerateFrameAnimToolStripMenuItem"
    resources.ApplyResources(Me.GenerateFrameAnimToolStripMenuItem, "GenerateFrameAnimToolStripMenuItem")
    '
    'CenterToolStripMenuItem
    '
    Me.CenterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CenterWithOffsetToolStripMenuItem, Me.CenterTotalMoveToolStripMenuItem, Me.ReCenterAllAnimsInDirToolStripMenuItem})
    Me.CenterToolStripMenuItem.Name = "CenterToolStripMenuItem"
    resources.ApplyResources(Me.CenterToolStripMenuItem, "CenterToolStripMenuItem")
    '
    'CenterWithOffsetToolStripMenuItem
    '
    Me.CenterWithOffsetToolStripMenuItem.Name = "CenterWithOffsetToolStripMenuItem"
    resources.ApplyResources(Me.CenterWithOffsetToolStripMenuItem, "CenterWithOffsetToolStripMenuItem")
    '
    'CenterTotalMoveToolStripMenuItem
    '
    Me.CenterTotalMoveToolStripMenuItem.Name = "CenterTotalMoveToolStripMenuItem"
    resources.ApplyResources(Me.CenterTotalMoveToolStripMenuItem, "CenterTotalMoveToolStripMenuItem")
    '
    'ReCenterAllAnimsInDirToolStripMenuItem
    '
    Me.ReCenterAllAnimsInDirToolStripMenuItem.Name = "ReCenterAllAnimsInDirToolStripMenuItem"
    resources.ApplyResources(Me.ReCenterAllAnimsInDirToolStripMenuItem, "ReCenterAllAnimsInDirToolStripMenuItem")
    '
    'AboutToolStripMenuItem
    '
    Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
    resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
    '
    'Disp_LinkingTree
    '
    resources.ApplyResources(Me.Disp_LinkingTree, "Disp_LinkingTree")
    Me.Disp_LinkingTree.CheckBoxes = True
    Me.Disp_LinkingTree.ContextMenuStrip = Me.ContextMenuTreeView
    Me.Disp_LinkingTree.HideSelection = False
    Me.Disp_LinkingTree.Name = "Disp_LinkingTree"
    '
    'ContextMenuTreeView
    '
    Me.ContextMenuTreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuTreeViewCopyMove, Me.ContextMenuTreeViewCopyDynamics, Me.ToolStripSeparator1, Me.ContextMenuTreeViewRotate, Me.ContextMenuTreeViewTranslate, Me.ContextMenuTreeViewScale, Me.ContextMenuTreeViewInvert, Me.ContextMenuTreeViewCancelTranslation, Me.ContextMenuTreeViewReset, Me.ToolStripSeparator5, Me.ContextMenuTreeViewTransformMatrix, Me.ToolStripSeparator4, Me.ContextMenuTreeViewTranslator, Me.EstimateTransformToolStripMenuItem})
    Me.ContextMenuTreeView.Name = "ContextMenuTreeView"
    resources.ApplyResources(Me.ContextMenuTreeView, "ContextMenuTreeView")
    '
    'ContextMenuTreeViewCopyMove
    '
    Me.ContextMenuTreeViewCopyMove.Name = "ContextMenuTreeViewCopyMove"
    resources.ApplyResources(Me.ContextMenuTreeViewCopyMove, "ContextMenuTreeViewCopyMove")
    '
    'ContextMenuTreeViewCopyDynamics
    '
    Me.ContextMenuTreeViewCopyDynamics.Name = "ContextMenuTreeViewCopyDynamics"
    resources.ApplyResources(Me.ContextMenuTreeViewCopyDynamics, "ContextMenuTreeViewCopyDynamics")
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
    '
    'ContextMenuTreeViewRotate
    '
    Me.ContextMenuTreeViewRotate.Name = "ContextMenuTreeViewRotate"
    resources.ApplyResources(Me.ContextMenuTreeViewRotate, "ContextMenuTreeViewRotate")
    '
    'ContextMenuTreeViewTranslate
    '
    Me.ContextMenuTreeViewTranslate.Name = "ContextMenuTreeViewTranslate"
    resources.ApplyResources(Me.ContextMenuTreeViewTranslate, "ContextMenuTreeViewTranslate")
    '
    'ContextMenuTreeViewScale
    '
    Me.ContextMenuTreeViewScale.Name = "ContextMenuTreeViewScale"
    resources.ApplyResources(Me.ContextMenuTreeViewScale, "ContextMenuTreeViewScale")
    '
    'ContextMenuTreeViewInvert
    '
    Me.ContextMenuTreeViewInvert.Name = "ContextMenuTreeViewInvert"
    resources.ApplyResources(Me.ContextMenuTreeViewInvert, "ContextMenuTreeViewInvert")
    '
    'ContextMenuTreeViewCancelTranslation
    '
    Me.ContextMenuTreeViewCancelTranslation.Name = "ContextMenuTreeViewCancelTranslation"
    resources.ApplyResources(Me.ContextMenuTreeViewCancelTranslation, "ContextMenuTreeViewCancelTranslation")
    '
    'ContextMenuTreeViewReset
    '
    Me.ContextMenuTreeViewReset.Name = "ContextMenuTreeViewReset"
    resources.ApplyResources(Me.ContextMenuTreeViewReset, "ContextMenuTreeViewReset")
    '
    'ToolStripSeparator5
    '
    Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
    resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
    '
    'ContextMenuTreeViewTransformMatrix
    '
    Me.ContextMenuTreeViewTransformMatrix.Name = "ContextMenuTreeViewTransformMatrix"
    resources.ApplyResources(Me.ContextMenuTreeViewTransformMatrix, "ContextMenuTreeViewTransformMatrix")
    '
    'ToolStripSeparator4
    '
    Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
    resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
    '
    'ContextMenuTreeViewTranslator
    '
    Me.ContextMenuTreeViewTranslator.Name = "ContextMenuTreeViewTranslator"
    resources.ApplyResources(Me.ContextMenuTreeViewTranslator, "ContextMenuTreeViewTranslator")
    '
    'EstimateTransformToolStripMenuItem
    '
    Me.EstimateTransformToolStripMenuItem.Name = "EstimateTransformToolStripMenuItem"
    resources.ApplyResources(Me.EstimateTransformToolStripMenuItem, "EstimateTransformToolStripMenuItem")
    '
    'LinkingFrame
    '
    resources.ApplyResources(Me.LinkingFrame, "LinkingFrame")
    Me.LinkingFrame.Controls.Add(Me.CheckBox_TranslatorOn)
    Me.LinkingFrame.Controls.Add(Me.Disp_ModelType)
    Me.LinkingFrame.Controls.Add(Me.Label8)
    Me.LinkingFrame.Controls.Add(Me.Disp_profiles)
    Me.LinkingFrame.Controls.Add(Me.Disp_Rtm1ComponentCount)
    Me.LinkingFrame.Controls.Add(Me.Disp_LinkingTree)
    Me.LinkingFrame.Name = "LinkingFrame"
    Me.LinkingFrame.TabStop = False
    '
    'CheckBox_TranslatorOn
    '
    resources.ApplyResources(Me.CheckBox_TranslatorOn, "CheckBox_TranslatorOn")
    Me.CheckBox_TranslatorOn.Checked = True
    Me.CheckBox_TranslatorOn.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CheckBox_TranslatorOn.Name = "CheckBox_TranslatorOn"
    Me.CheckBox_TranslatorOn.UseVisualStyleBackColor = True
    '
    'Disp_ModelType
    '
    resources.ApplyResources(Me.Disp_ModelType, "Disp_ModelType")
    Me.Disp_ModelType.Name = "Disp_ModelType"
    '
    'Label8
    '
    resources.ApplyResources(Me.Label8, "Label8")
    Me.Label8.Name = "Label8"
    '
    'Disp_profiles
    '
    resources.ApplyResources(Me.Disp_profiles, "Disp_profiles")
    Me.Disp_profiles.FormattingEnabled = True
    Me.Disp_profiles.Name = "Disp_profiles"
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Disp_RtmFullPath})
    resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
    Me.StatusStrip1.Name = "StatusStrip1"
    '
    'Disp_RtmFullPath
    '
    Me.Disp_RtmFullPath.Name = "Disp_RtmFullPath"
    resources.ApplyResources(Me.Disp_RtmFullPath, "Disp_RtmFullPath")
    '
    'CheckBox_AutoSave
    '
    resources.ApplyResources(Me.CheckBox_AutoSave, "CheckBox_AutoSave")
    Me.CheckBox_AutoSave.Name = "CheckBox_AutoSave"
    Me.CheckBox_AutoSave.UseVisualStyleBackColor = True
    '
    'SaveFileDialog1
    '
    Me.SaveFileDialog1.DefaultExt = "rtm"
    resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
    '
    'Form1
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.CheckBox_AutoSave)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.LinkingFrame)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.MainMenuStrip = Me.MenuStrip1
    Me.Name = "Form1"
    Me.ShowIcon = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.Numeric_Rtm1PlayTime, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    CType(Me.Numeric_Rtm2PlayTime, System.ComponentModel.ISupportInitialize).EndInit()
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.ContextMenuTreeView.ResumeLayout(False)
    Me.LinkingFrame.ResumeLayout(False)
    Me.LinkingFrame.PerformLayout()
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents Button_Rtm1Open As System.Windows.Forms.Button
  Friend WithEvents Disp_Rtm1ComponentCount As System.Windows.Forms.Label
  Friend WithEvents Disp_Rtm1FrameCount As System.Windows.Forms.Label
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Disp_Rtm2FrameCount As System.Windows.Forms.Label
  Friend WithEvents Button_Rtm2Open As System.Windows.Forms.Button
  Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents Disp_Rtm1FrameList As System.Windows.Forms.ListBox
  Friend WithEvents Disp_Rtm2FrameList As System.Windows.Forms.ListBox
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FileOpenRtmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FileOpenReferenceRtmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FileExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FramesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FramesInsertdeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FramesMergeAnimsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents FramesSplitAnimToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CenterWithOffsetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CenterTotalMoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents Disp_Rtm1Path As System.Windows.Forms.Label
  Public WithEvents Disp_Rtm2path As System.Windows.Forms.Label
  Friend WithEvents Numeric_Rtm1PlayTime As System.Windows.Forms.NumericUpDown
  Friend WithEvents Numeric_Rtm2PlayTime As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Disp_LinkingTree As System.Windows.Forms.TreeView
  Friend WithEvents LinkingFrame As System.Windows.Forms.GroupBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Disp_profiles As System.Windows.Forms.ComboBox
  Friend WithEvents Disp_ModelType As System.Windows.Forms.Label
  Friend WithEvents ComponentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ComponentsLinkingManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ComponentsJobManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeView As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ContextMenuTreeViewTransformMatrix As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CheckBox_TranslatorOn As System.Windows.Forms.CheckBox
  Friend WithEvents ContextMenuTreeViewTranslator As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ContextMenuTreeViewRotate As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeViewTranslate As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeViewScale As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeViewInvert As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeViewReset As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents Disp_RtmFullPath As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents CheckBox_AutoSave As System.Windows.Forms.CheckBox
  Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents SaveRtm1AsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SaveRtm2AsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents FramesReverseAnimToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeViewCopyMove As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ContextMenuTreeViewCopyDynamics As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ContextMenuTreeViewCancelTranslation As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents EstimateTransformToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents GenerateFrameAnimToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ReCenterAllAnimsInDirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
