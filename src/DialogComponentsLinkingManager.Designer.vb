<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogComponentsLinkingManager
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_ModelType = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_CenterOn = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Profiles = New System.Windows.Forms.ComboBox()
        Me.Button_DeleteProfile = New System.Windows.Forms.Button()
        Me.TextBox_ProfileName = New System.Windows.Forms.TextBox()
        Me.Button_AddProfile = New System.Windows.Forms.Button()
        Me.TreeView_Linking = New System.Windows.Forms.TreeView()
        Me.GroupBox_Component = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Parent = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDownPivotX = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownPivotY = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownPivotZ = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_AllProfiles = New System.Windows.Forms.CheckBox()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox_Component.SuspendLayout()
        CType(Me.NumericUpDownPivotX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPivotY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPivotZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(366, 384)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Model type :"
        '
        'TextBox_ModelType
        '
        Me.TextBox_ModelType.Location = New System.Drawing.Point(100, 9)
        Me.TextBox_ModelType.Name = "TextBox_ModelType"
        Me.TextBox_ModelType.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_ModelType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Center on :"
        '
        'ComboBox_CenterOn
        '
        Me.ComboBox_CenterOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CenterOn.Location = New System.Drawing.Point(100, 35)
        Me.ComboBox_CenterOn.Name = "ComboBox_CenterOn"
        Me.ComboBox_CenterOn.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_CenterOn.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Profile :"
        '
        'ComboBox_Profiles
        '
        Me.ComboBox_Profiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Profiles.Location = New System.Drawing.Point(100, 62)
        Me.ComboBox_Profiles.Name = "ComboBox_Profiles"
        Me.ComboBox_Profiles.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Profiles.TabIndex = 3
        '
        'Button_DeleteProfile
        '
        Me.Button_DeleteProfile.Location = New System.Drawing.Point(306, 61)
        Me.Button_DeleteProfile.Name = "Button_DeleteProfile"
        Me.Button_DeleteProfile.Size = New System.Drawing.Size(100, 23)
        Me.Button_DeleteProfile.TabIndex = 4
        Me.Button_DeleteProfile.Text = "Delete profile"
        '
        'TextBox_ProfileName
        '
        Me.TextBox_ProfileName.Location = New System.Drawing.Point(100, 90)
        Me.TextBox_ProfileName.Name = "TextBox_ProfileName"
        Me.TextBox_ProfileName.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_ProfileName.TabIndex = 5
        '
        'Button_AddProfile
        '
        Me.Button_AddProfile.Enabled = False
        Me.Button_AddProfile.Location = New System.Drawing.Point(306, 88)
        Me.Button_AddProfile.Name = "Button_AddProfile"
        Me.Button_AddProfile.Size = New System.Drawing.Size(100, 23)
        Me.Button_AddProfile.TabIndex = 6
        Me.Button_AddProfile.Text = "Add as copy"
        '
        'TreeView_Linking
        '
        Me.TreeView_Linking.HideSelection = False
        Me.TreeView_Linking.Location = New System.Drawing.Point(12, 118)
        Me.TreeView_Linking.Name = "TreeView_Linking"
        Me.TreeView_Linking.Size = New System.Drawing.Size(288, 260)
        Me.TreeView_Linking.TabIndex = 7
        '
        'GroupBox_Component
        '
        Me.GroupBox_Component.Controls.Add(Me.Label4)
        Me.GroupBox_Component.Controls.Add(Me.ComboBox_Parent)
        Me.GroupBox_Component.Controls.Add(Me.Label5)
        Me.GroupBox_Component.Controls.Add(Me.NumericUpDownPivotX)
        Me.GroupBox_Component.Controls.Add(Me.NumericUpDownPivotY)
        Me.GroupBox_Component.Controls.Add(Me.NumericUpDownPivotZ)
        Me.GroupBox_Component.Controls.Add(Me.CheckBox_AllProfiles)
        Me.GroupBox_Component.Controls.Add(Me.Button_Apply)
        Me.GroupBox_Component.Enabled = False
        Me.GroupBox_Component.Location = New System.Drawing.Point(306, 118)
        Me.GroupBox_Component.Name = "GroupBox_Component"
        Me.GroupBox_Component.Size = New System.Drawing.Size(206, 170)
        Me.GroupBox_Component.TabIndex = 8
        Me.GroupBox_Component.TabStop = False
        Me.GroupBox_Component.Text = "Selected component"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Parent :"
        '
        'ComboBox_Parent
        '
        Me.ComboBox_Parent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Parent.Location = New System.Drawing.Point(6, 38)
        Me.ComboBox_Parent.Name = "ComboBox_Parent"
        Me.ComboBox_Parent.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox_Parent.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Pivot X, Y, Z :"
        '
        'NumericUpDownPivotX
        '
        Me.NumericUpDownPivotX.DecimalPlaces = 3
        Me.NumericUpDownPivotX.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownPivotX.Location = New System.Drawing.Point(6, 84)
        Me.NumericUpDownPivotX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownPivotX.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDownPivotX.Name = "NumericUpDownPivotX"
        Me.NumericUpDownPivotX.Size = New System.Drawing.Size(62, 20)
        Me.NumericUpDownPivotX.TabIndex = 1
        '
        'NumericUpDownPivotY
        '
        Me.NumericUpDownPivotY.DecimalPlaces = 3
        Me.NumericUpDownPivotY.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownPivotY.Location = New System.Drawing.Point(71, 84)
        Me.NumericUpDownPivotY.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownPivotY.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDownPivotY.Name = "NumericUpDownPivotY"
        Me.NumericUpDownPivotY.Size = New System.Drawing.Size(62, 20)
        Me.NumericUpDownPivotY.TabIndex = 2
        '
        'NumericUpDownPivotZ
        '
        Me.NumericUpDownPivotZ.DecimalPlaces = 3
        Me.NumericUpDownPivotZ.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownPivotZ.Location = New System.Drawing.Point(136, 84)
        Me.NumericUpDownPivotZ.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownPivotZ.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDownPivotZ.Name = "NumericUpDownPivotZ"
        Me.NumericUpDownPivotZ.Size = New System.Drawing.Size(62, 20)
        Me.NumericUpDownPivotZ.TabIndex = 3
        '
        'CheckBox_AllProfiles
        '
        Me.CheckBox_AllProfiles.AutoSize = True
        Me.CheckBox_AllProfiles.Location = New System.Drawing.Point(6, 112)
        Me.CheckBox_AllProfiles.Name = "CheckBox_AllProfiles"
        Me.CheckBox_AllProfiles.TabIndex = 4
        Me.CheckBox_AllProfiles.Text = "Pivot in all profiles"
        '
        'Button_Apply
        '
        Me.Button_Apply.Location = New System.Drawing.Point(6, 138)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(192, 23)
        Me.Button_Apply.TabIndex = 5
        Me.Button_Apply.Text = "Apply"
        '
        'DialogComponentsLinkingManager
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(524, 425)
        Me.Controls.Add(Me.GroupBox_Component)
        Me.Controls.Add(Me.TreeView_Linking)
        Me.Controls.Add(Me.Button_AddProfile)
        Me.Controls.Add(Me.TextBox_ProfileName)
        Me.Controls.Add(Me.Button_DeleteProfile)
        Me.Controls.Add(Me.ComboBox_Profiles)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_CenterOn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_ModelType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogComponentsLinkingManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Linking manager"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox_Component.ResumeLayout(False)
        Me.GroupBox_Component.PerformLayout()
        CType(Me.NumericUpDownPivotX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPivotY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPivotZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ModelType As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_CenterOn As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Profiles As System.Windows.Forms.ComboBox
    Friend WithEvents Button_DeleteProfile As System.Windows.Forms.Button
    Friend WithEvents TextBox_ProfileName As System.Windows.Forms.TextBox
    Friend WithEvents Button_AddProfile As System.Windows.Forms.Button
    Friend WithEvents TreeView_Linking As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox_Component As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Parent As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPivotX As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownPivotY As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownPivotZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_AllProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
End Class
