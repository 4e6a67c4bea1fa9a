<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_projectName
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_projectName))
        Me.TB_projectName = New System.Windows.Forms.TextBox
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.Btn_cancel = New System.Windows.Forms.Button
        Me.Label_projectName = New System.Windows.Forms.Label
        Me.CmbBox_group = New System.Windows.Forms.ComboBox
        Me.Label_projectGroup = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TB_projectName
        '
        resources.ApplyResources(Me.TB_projectName, "TB_projectName")
        Me.TB_projectName.Name = "TB_projectName"
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'Btn_cancel
        '
        resources.ApplyResources(Me.Btn_cancel, "Btn_cancel")
        Me.Btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_cancel.Name = "Btn_cancel"
        Me.Btn_cancel.UseVisualStyleBackColor = True
        '
        'Label_projectName
        '
        resources.ApplyResources(Me.Label_projectName, "Label_projectName")
        Me.Label_projectName.Name = "Label_projectName"
        '
        'CmbBox_group
        '
        resources.ApplyResources(Me.CmbBox_group, "CmbBox_group")
        Me.CmbBox_group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBox_group.FormattingEnabled = True
        Me.CmbBox_group.Items.AddRange(New Object() {resources.GetString("CmbBox_group.Items")})
        Me.CmbBox_group.Name = "CmbBox_group"
        '
        'Label_projectGroup
        '
        resources.ApplyResources(Me.Label_projectGroup, "Label_projectGroup")
        Me.Label_projectGroup.Name = "Label_projectGroup"
        '
        'Dialog_projectName
        '
        Me.AcceptButton = Me.Btn_OK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_cancel
        Me.Controls.Add(Me.Label_projectGroup)
        Me.Controls.Add(Me.CmbBox_group)
        Me.Controls.Add(Me.Label_projectName)
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.TB_projectName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_projectName"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_projectName As System.Windows.Forms.TextBox
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
    Friend WithEvents Label_projectName As System.Windows.Forms.Label
    Friend WithEvents CmbBox_group As System.Windows.Forms.ComboBox
    Friend WithEvents Label_projectGroup As System.Windows.Forms.Label
End Class
