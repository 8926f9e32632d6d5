<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogTransformEstimate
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
        Me.NumericUpDownRx = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownRy = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownRz = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.NumericUpDownSz = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownSx = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownSy = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.NumericUpDownTz = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.NumericUpDownTx = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.NumericUpDownTy = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.NumericUpDownPz = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.NumericUpDownPx = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.NumericUpDownPy = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDownRx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownSz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDownTz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDownPz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPy, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(120, 300)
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
        'NumericUpDownRx
        '
        Me.NumericUpDownRx.DecimalPlaces = 3
        Me.NumericUpDownRx.Enabled = False
        Me.NumericUpDownRx.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownRx.Location = New System.Drawing.Point(6, 32)
        Me.NumericUpDownRx.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownRx.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDownRx.Name = "NumericUpDownRx"
        Me.NumericUpDownRx.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownRx.TabIndex = 1
        Me.NumericUpDownRx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownRy
        '
        Me.NumericUpDownRy.DecimalPlaces = 3
        Me.NumericUpDownRy.Enabled = False
        Me.NumericUpDownRy.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownRy.Location = New System.Drawing.Point(86, 32)
        Me.NumericUpDownRy.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownRy.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDownRy.Name = "NumericUpDownRy"
        Me.NumericUpDownRy.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownRy.TabIndex = 2
        Me.NumericUpDownRy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownRz
        '
        Me.NumericUpDownRz.DecimalPlaces = 3
        Me.NumericUpDownRz.Enabled = False
        Me.NumericUpDownRz.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownRz.Location = New System.Drawing.Point(166, 32)
        Me.NumericUpDownRz.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDownRz.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDownRz.Name = "NumericUpDownRz"
        Me.NumericUpDownRz.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownRz.TabIndex = 3
        Me.NumericUpDownRz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Rx"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(114, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Ry"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Rz"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRx)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRz)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRy)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 68)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rotation"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSz)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSx)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSy)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(252, 64)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Scale"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(190, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Sz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(114, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Sy"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Sx"
        '
        'NumericUpDownSz
        '
        Me.NumericUpDownSz.DecimalPlaces = 3
        Me.NumericUpDownSz.Enabled = False
        Me.NumericUpDownSz.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownSz.Location = New System.Drawing.Point(166, 32)
        Me.NumericUpDownSz.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownSz.Name = "NumericUpDownSz"
        Me.NumericUpDownSz.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownSz.TabIndex = 12
        Me.NumericUpDownSz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownSx
        '
        Me.NumericUpDownSx.DecimalPlaces = 3
        Me.NumericUpDownSx.Enabled = False
        Me.NumericUpDownSx.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownSx.Location = New System.Drawing.Point(6, 32)
        Me.NumericUpDownSx.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownSx.Name = "NumericUpDownSx"
        Me.NumericUpDownSx.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownSx.TabIndex = 10
        Me.NumericUpDownSx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownSy
        '
        Me.NumericUpDownSy.DecimalPlaces = 3
        Me.NumericUpDownSy.Enabled = False
        Me.NumericUpDownSy.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownSy.Location = New System.Drawing.Point(86, 32)
        Me.NumericUpDownSy.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownSy.Name = "NumericUpDownSy"
        Me.NumericUpDownSy.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownSy.TabIndex = 11
        Me.NumericUpDownSy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NumericUpDownTz)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownTx)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownTy)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 156)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(253, 67)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Translation"
        '
        'NumericUpDownTz
        '
        Me.NumericUpDownTz.DecimalPlaces = 3
        Me.NumericUpDownTz.Enabled = False
        Me.NumericUpDownTz.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownTz.Location = New System.Drawing.Point(166, 32)
        Me.NumericUpDownTz.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownTz.Name = "NumericUpDownTz"
        Me.NumericUpDownTz.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownTz.TabIndex = 17
        Me.NumericUpDownTz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(190, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Tz"
        '
        'NumericUpDownTx
        '
        Me.NumericUpDownTx.DecimalPlaces = 3
        Me.NumericUpDownTx.Enabled = False
        Me.NumericUpDownTx.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownTx.Location = New System.Drawing.Point(6, 32)
        Me.NumericUpDownTx.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownTx.Name = "NumericUpDownTx"
        Me.NumericUpDownTx.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownTx.TabIndex = 15
        Me.NumericUpDownTx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Tx"
        '
        'NumericUpDownTy
        '
        Me.NumericUpDownTy.DecimalPlaces = 3
        Me.NumericUpDownTy.Enabled = False
        Me.NumericUpDownTy.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownTy.Location = New System.Drawing.Point(86, 32)
        Me.NumericUpDownTy.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownTy.Name = "NumericUpDownTy"
        Me.NumericUpDownTy.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownTy.TabIndex = 16
        Me.NumericUpDownTy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(114, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Ty"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.NumericUpDownPz)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownPx)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.NumericUpDownPy)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 227)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(253, 67)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Relative Pivot"
        '
        'NumericUpDownPz
        '
        Me.NumericUpDownPz.DecimalPlaces = 3
        Me.NumericUpDownPz.Enabled = False
        Me.NumericUpDownPz.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownPz.Location = New System.Drawing.Point(166, 32)
        Me.NumericUpDownPz.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownPz.Name = "NumericUpDownPz"
        Me.NumericUpDownPz.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownPz.TabIndex = 17
        Me.NumericUpDownPz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(190, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Pz"
        '
        'NumericUpDownPx
        '
        Me.NumericUpDownPx.DecimalPlaces = 3
        Me.NumericUpDownPx.Enabled = False
        Me.NumericUpDownPx.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownPx.Location = New System.Drawing.Point(6, 32)
        Me.NumericUpDownPx.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownPx.Name = "NumericUpDownPx"
        Me.NumericUpDownPx.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownPx.TabIndex = 15
        Me.NumericUpDownPx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(27, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Px"
        '
        'NumericUpDownPy
        '
        Me.NumericUpDownPy.DecimalPlaces = 3
        Me.NumericUpDownPy.Enabled = False
        Me.NumericUpDownPy.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDownPy.Location = New System.Drawing.Point(86, 32)
        Me.NumericUpDownPy.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDownPy.Name = "NumericUpDownPy"
        Me.NumericUpDownPy.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownPy.TabIndex = 16
        Me.NumericUpDownPy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(114, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Py"
        '
        'DialogTransformEstimate
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(278, 341)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogTransformEstimate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Estimate transform"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDownRx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownSz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDownTz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDownPz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownRx As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownRy As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownRz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDownSx As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSy As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTz As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownTx As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownTy As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDownPz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPx As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPy As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
