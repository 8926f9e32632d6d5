<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogTransformRotate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.NumericUpDownX = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownY = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownZ = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.RadioButtonRelativePivot = New System.Windows.Forms.RadioButton
        Me.RadioButtonAbsolutePivot = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButtonRelativeAxis = New System.Windows.Forms.RadioButton
        Me.RadioButtonAbsoluteAxis = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDownX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(108, 133)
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
        Me.Cancel_Button.Text = "Annuler"
        '
        'NumericUpDownX
        '
        Me.NumericUpDownX.DecimalPlaces = 3
        Me.NumericUpDownX.Location = New System.Drawing.Point(12, 37)
        Me.NumericUpDownX.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownX.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDownX.Name = "NumericUpDownX"
        Me.NumericUpDownX.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownX.TabIndex = 1
        Me.NumericUpDownX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownY
        '
        Me.NumericUpDownY.DecimalPlaces = 3
        Me.NumericUpDownY.Location = New System.Drawing.Point(93, 37)
        Me.NumericUpDownY.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownY.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDownY.Name = "NumericUpDownY"
        Me.NumericUpDownY.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownY.TabIndex = 2
        Me.NumericUpDownY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownZ
        '
        Me.NumericUpDownZ.DecimalPlaces = 3
        Me.NumericUpDownZ.Location = New System.Drawing.Point(174, 37)
        Me.NumericUpDownZ.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownZ.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDownZ.Name = "NumericUpDownZ"
        Me.NumericUpDownZ.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownZ.TabIndex = 3
        Me.NumericUpDownZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Rx"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(122, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Ry"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(199, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Rz"
        '
        'RadioButtonRelativePivot
        '
        Me.RadioButtonRelativePivot.AutoSize = True
        Me.RadioButtonRelativePivot.Location = New System.Drawing.Point(6, 12)
        Me.RadioButtonRelativePivot.Name = "RadioButtonRelativePivot"
        Me.RadioButtonRelativePivot.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonRelativePivot.TabIndex = 7
        Me.RadioButtonRelativePivot.TabStop = True
        Me.RadioButtonRelativePivot.Text = "Relative"
        Me.RadioButtonRelativePivot.UseVisualStyleBackColor = True
        '
        'RadioButtonAbsolutePivot
        '
        Me.RadioButtonAbsolutePivot.AutoSize = True
        Me.RadioButtonAbsolutePivot.Location = New System.Drawing.Point(6, 35)
        Me.RadioButtonAbsolutePivot.Name = "RadioButtonAbsolutePivot"
        Me.RadioButtonAbsolutePivot.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonAbsolutePivot.TabIndex = 8
        Me.RadioButtonAbsolutePivot.TabStop = True
        Me.RadioButtonAbsolutePivot.Text = "Absolute"
        Me.RadioButtonAbsolutePivot.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonRelativePivot)
        Me.GroupBox1.Controls.Add(Me.RadioButtonAbsolutePivot)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(114, 61)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pivot"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonAbsoluteAxis)
        Me.GroupBox2.Controls.Add(Me.RadioButtonRelativeAxis)
        Me.GroupBox2.Location = New System.Drawing.Point(132, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(117, 61)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Axis"
        '
        'RadioButtonRelativeAxis
        '
        Me.RadioButtonRelativeAxis.AutoSize = True
        Me.RadioButtonRelativeAxis.Location = New System.Drawing.Point(6, 12)
        Me.RadioButtonRelativeAxis.Name = "RadioButtonRelativeAxis"
        Me.RadioButtonRelativeAxis.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonRelativeAxis.TabIndex = 0
        Me.RadioButtonRelativeAxis.TabStop = True
        Me.RadioButtonRelativeAxis.Text = "Relative"
        Me.RadioButtonRelativeAxis.UseVisualStyleBackColor = True
        '
        'RadioButtonAbsoluteAxis
        '
        Me.RadioButtonAbsoluteAxis.AutoSize = True
        Me.RadioButtonAbsoluteAxis.Location = New System.Drawing.Point(6, 35)
        Me.RadioButtonAbsoluteAxis.Name = "RadioButtonAbsoluteAxis"
        Me.RadioButtonAbsoluteAxis.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonAbsoluteAxis.TabIndex = 1
        Me.RadioButtonAbsoluteAxis.TabStop = True
        Me.RadioButtonAbsoluteAxis.Text = "Absolute"
        Me.RadioButtonAbsoluteAxis.UseVisualStyleBackColor = True
        '
        'DialogTransformRotate
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(266, 174)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDownZ)
        Me.Controls.Add(Me.NumericUpDownY)
        Me.Controls.Add(Me.NumericUpDownX)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogTransformRotate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rotate component"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDownX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownX As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownY As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonRelativePivot As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAbsolutePivot As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonAbsoluteAxis As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRelativeAxis As System.Windows.Forms.RadioButton

End Class
