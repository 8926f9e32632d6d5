<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogFramesInsertFrame
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ListBox_rtm2 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox_rtm1 = New System.Windows.Forms.ListBox()
        Me.Button_insert = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_remove = New System.Windows.Forms.Button()
        Me.Disp_Rtm1Path = New System.Windows.Forms.Label()
        Me.Disp_Rtm2path = New System.Windows.Forms.Label()
        Me.CheckBox_UpdateFrameTime = New System.Windows.Forms.CheckBox()
        Me.CheckBox_UpdatePlayTime = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.68657!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.31343!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(187, 394)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(201, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(119, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Apply and Save"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(130, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'ListBox_rtm2
        '
        Me.ListBox_rtm2.FormattingEnabled = True
        Me.ListBox_rtm2.Location = New System.Drawing.Point(238, 58)
        Me.ListBox_rtm2.Name = "ListBox_rtm2"
        Me.ListBox_rtm2.Size = New System.Drawing.Size(146, 277)
        Me.ListBox_rtm2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(255, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Refence anim frames"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "New anim frames"
        '
        'ListBox_rtm1
        '
        Me.ListBox_rtm1.FormattingEnabled = True
        Me.ListBox_rtm1.Location = New System.Drawing.Point(8, 58)
        Me.ListBox_rtm1.Name = "ListBox_rtm1"
        Me.ListBox_rtm1.Size = New System.Drawing.Size(147, 277)
        Me.ListBox_rtm1.TabIndex = 4
        '
        'Button_insert
        '
        Me.Button_insert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_insert.Location = New System.Drawing.Point(164, 165)
        Me.Button_insert.Name = "Button_insert"
        Me.Button_insert.Size = New System.Drawing.Size(68, 40)
        Me.Button_insert.TabIndex = 5
        Me.Button_insert.Text = "<<<<"
        Me.Button_insert.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(164, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Insert frame"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_remove
        '
        Me.Button_remove.Location = New System.Drawing.Point(8, 341)
        Me.Button_remove.Name = "Button_remove"
        Me.Button_remove.Size = New System.Drawing.Size(147, 22)
        Me.Button_remove.TabIndex = 9
        Me.Button_remove.Text = "Remove frame"
        Me.Button_remove.UseVisualStyleBackColor = True
        '
        'Disp_Rtm1Path
        '
        Me.Disp_Rtm1Path.AutoSize = True
        Me.Disp_Rtm1Path.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Disp_Rtm1Path.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Disp_Rtm1Path.Location = New System.Drawing.Point(5, 32)
        Me.Disp_Rtm1Path.MinimumSize = New System.Drawing.Size(150, 0)
        Me.Disp_Rtm1Path.Name = "Disp_Rtm1Path"
        Me.Disp_Rtm1Path.Size = New System.Drawing.Size(150, 13)
        Me.Disp_Rtm1Path.TabIndex = 10
        '
        'Disp_Rtm2path
        '
        Me.Disp_Rtm2path.AutoSize = True
        Me.Disp_Rtm2path.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Disp_Rtm2path.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Disp_Rtm2path.Location = New System.Drawing.Point(238, 32)
        Me.Disp_Rtm2path.MinimumSize = New System.Drawing.Size(150, 0)
        Me.Disp_Rtm2path.Name = "Disp_Rtm2path"
        Me.Disp_Rtm2path.Size = New System.Drawing.Size(150, 13)
        Me.Disp_Rtm2path.TabIndex = 14
        '
        'CheckBox_UpdateFrameTime
        '
        Me.CheckBox_UpdateFrameTime.AutoSize = True
        Me.CheckBox_UpdateFrameTime.Location = New System.Drawing.Point(12, 369)
        Me.CheckBox_UpdateFrameTime.Name = "CheckBox_UpdateFrameTime"
        Me.CheckBox_UpdateFrameTime.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_UpdateFrameTime.TabIndex = 16
        Me.CheckBox_UpdateFrameTime.Text = "Update frames time"
        Me.CheckBox_UpdateFrameTime.UseVisualStyleBackColor = True
        '
        'CheckBox_UpdatePlayTime
        '
        Me.CheckBox_UpdatePlayTime.AutoSize = True
        Me.CheckBox_UpdatePlayTime.Location = New System.Drawing.Point(28, 392)
        Me.CheckBox_UpdatePlayTime.Name = "CheckBox_UpdatePlayTime"
        Me.CheckBox_UpdatePlayTime.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_UpdatePlayTime.TabIndex = 17
        Me.CheckBox_UpdatePlayTime.Text = "Update anim playtime"
        Me.CheckBox_UpdatePlayTime.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label4.Location = New System.Drawing.Point(12, 389)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "L"
        '
        'DialogFramesInsertFrame
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(398, 435)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox_UpdatePlayTime)
        Me.Controls.Add(Me.CheckBox_UpdateFrameTime)
        Me.Controls.Add(Me.Disp_Rtm2path)
        Me.Controls.Add(Me.Disp_Rtm1Path)
        Me.Controls.Add(Me.Button_remove)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_insert)
        Me.Controls.Add(Me.ListBox_rtm1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox_rtm2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogFramesInsertFrame"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Insert Frame"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ListBox_rtm2 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox_rtm1 As System.Windows.Forms.ListBox
    Friend WithEvents Button_insert As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_remove As System.Windows.Forms.Button
    Private WithEvents Disp_Rtm1Path As System.Windows.Forms.Label
    Private WithEvents Disp_Rtm2path As System.Windows.Forms.Label
    Friend WithEvents CheckBox_UpdateFrameTime As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_UpdatePlayTime As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
