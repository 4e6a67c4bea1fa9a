<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_settingsPrjFolderOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_msg = New System.Windows.Forms.Label
        Me.Btn_move = New System.Windows.Forms.Button
        Me.Btn_copy = New System.Windows.Forms.Button
        Me.Btn_cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_msg
        '
        Me.Label_msg.Location = New System.Drawing.Point(12, 12)
        Me.Label_msg.Name = "Label_msg"
        Me.Label_msg.Size = New System.Drawing.Size(336, 45)
        Me.Label_msg.TabIndex = 0
        Me.Label_msg.Text = "The projects folder changes. Move the project files into the new folder, copy them there, or cancel the change?"
        '
        'Btn_move
        '
        Me.Btn_move.Location = New System.Drawing.Point(92, 68)
        Me.Btn_move.Name = "Btn_move"
        Me.Btn_move.Size = New System.Drawing.Size(80, 25)
        Me.Btn_move.TabIndex = 1
        Me.Btn_move.Text = "Move"
        Me.Btn_move.UseVisualStyleBackColor = True
        '
        'Btn_copy
        '
        Me.Btn_copy.Location = New System.Drawing.Point(180, 68)
        Me.Btn_copy.Name = "Btn_copy"
        Me.Btn_copy.Size = New System.Drawing.Size(80, 25)
        Me.Btn_copy.TabIndex = 2
        Me.Btn_copy.Text = "Copy"
        Me.Btn_copy.UseVisualStyleBackColor = True
        '
        'Btn_cancel
        '
        Me.Btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_cancel.Location = New System.Drawing.Point(268, 68)
        Me.Btn_cancel.Name = "Btn_cancel"
        Me.Btn_cancel.Size = New System.Drawing.Size(80, 25)
        Me.Btn_cancel.TabIndex = 3
        Me.Btn_cancel.Text = "Cancel"
        Me.Btn_cancel.UseVisualStyleBackColor = True
        '
        'Dialog_settingsPrjFolderOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_cancel
        Me.ClientSize = New System.Drawing.Size(360, 105)
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.Btn_copy)
        Me.Controls.Add(Me.Btn_move)
        Me.Controls.Add(Me.Label_msg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_settingsPrjFolderOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_msg As System.Windows.Forms.Label
    Friend WithEvents Btn_move As System.Windows.Forms.Button
    Friend WithEvents Btn_copy As System.Windows.Forms.Button
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
End Class
