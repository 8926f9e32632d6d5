<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogTransformShowMatrix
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
        Me.Label_Component = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.X = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_NullTransform = New System.Windows.Forms.Button()
        Me.Button_Invert = New System.Windows.Forms.Button()
        Me.Label_Frame = New System.Windows.Forms.Label()
        Me.Button_save = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Component
        '
        Me.Label_Component.AutoSize = True
        Me.Label_Component.Location = New System.Drawing.Point(12, 9)
        Me.Label_Component.Name = "Label_Component"
        Me.Label_Component.Size = New System.Drawing.Size(67, 13)
        Me.Label_Component.TabIndex = 9
        Me.Label_Component.Text = "Component :"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.X, Me.Y, Me.Z})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 25)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(268, 100)
        Me.DataGridView1.TabIndex = 8
        '
        'X
        '
        Me.X.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.X.HeaderText = "X"
        Me.X.Name = "X"
        Me.X.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Y
        '
        Me.Y.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Y.HeaderText = "Y"
        Me.Y.Name = "Y"
        Me.Y.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Z
        '
        Me.Z.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Z.HeaderText = "Z"
        Me.Z.Name = "Z"
        Me.Z.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button_NullTransform
        '
        Me.Button_NullTransform.Location = New System.Drawing.Point(12, 131)
        Me.Button_NullTransform.Name = "Button_NullTransform"
        Me.Button_NullTransform.Size = New System.Drawing.Size(77, 36)
        Me.Button_NullTransform.TabIndex = 10
        Me.Button_NullTransform.Text = "Null Transform"
        Me.Button_NullTransform.UseVisualStyleBackColor = True
        '
        'Button_Invert
        '
        Me.Button_Invert.Location = New System.Drawing.Point(95, 131)
        Me.Button_Invert.Name = "Button_Invert"
        Me.Button_Invert.Size = New System.Drawing.Size(77, 36)
        Me.Button_Invert.TabIndex = 11
        Me.Button_Invert.Text = "Invert"
        Me.Button_Invert.UseVisualStyleBackColor = True
        '
        'Label_Frame
        '
        Me.Label_Frame.AutoSize = True
        Me.Label_Frame.Location = New System.Drawing.Point(227, 9)
        Me.Label_Frame.Name = "Label_Frame"
        Me.Label_Frame.Size = New System.Drawing.Size(42, 13)
        Me.Label_Frame.TabIndex = 13
        Me.Label_Frame.Text = "Frame :"
        '
        'Button_save
        '
        Me.Button_save.Location = New System.Drawing.Point(178, 131)
        Me.Button_save.Name = "Button_save"
        Me.Button_save.Size = New System.Drawing.Size(102, 36)
        Me.Button_save.TabIndex = 14
        Me.Button_save.Text = "Save"
        Me.Button_save.UseVisualStyleBackColor = True
        '
        'DialogTransformShowMatrix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 172)
        Me.Controls.Add(Me.Button_save)
        Me.Controls.Add(Me.Label_Frame)
        Me.Controls.Add(Me.Button_Invert)
        Me.Controls.Add(Me.Button_NullTransform)
        Me.Controls.Add(Me.Label_Component)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogTransformShowMatrix"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transformation matrix"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Component As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents X As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Z As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_NullTransform As System.Windows.Forms.Button
    Friend WithEvents Button_Invert As System.Windows.Forms.Button
    Friend WithEvents Label_Frame As System.Windows.Forms.Label
    Friend WithEvents Button_save As System.Windows.Forms.Button
End Class
