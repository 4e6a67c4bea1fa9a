<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_settings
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
        Dim Label_100 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_settings))
        Me.Label_minimum = New System.Windows.Forms.Label
        Me.Panel_options = New System.Windows.Forms.Panel
        Me.GB_counterStateStartRecord = New System.Windows.Forms.GroupBox
        Me.CheckBox_hideCounterStartRecord = New System.Windows.Forms.CheckBox
        Me.GB_lang = New System.Windows.Forms.GroupBox
        Me.ComboBox_lang = New System.Windows.Forms.ComboBox
        Me.GB_windowsStart = New System.Windows.Forms.GroupBox
        Me.CheckBox_winAutoStart = New System.Windows.Forms.CheckBox
        Me.GB_counterOpacity = New System.Windows.Forms.GroupBox
        Me.Label_currentValue = New System.Windows.Forms.Label
        Me.myTrackBarOpacity = New System.Windows.Forms.TrackBar
        Me.GB_users = New System.Windows.Forms.GroupBox
        Me.RadioBtn_currentUser = New System.Windows.Forms.RadioButton
        Me.RadioBtn_allUser = New System.Windows.Forms.RadioButton
        Me.Btn_apply = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.Btn_cancel = New System.Windows.Forms.Button
        Me.Btn_default = New System.Windows.Forms.Button
        Label_100 = New System.Windows.Forms.Label
        Me.Panel_options.SuspendLayout()
        Me.GB_counterStateStartRecord.SuspendLayout()
        Me.GB_lang.SuspendLayout()
        Me.GB_windowsStart.SuspendLayout()
        Me.GB_counterOpacity.SuspendLayout()
        CType(Me.myTrackBarOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_users.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_100
        '
        resources.ApplyResources(Label_100, "Label_100")
        Label_100.Name = "Label_100"
        '
        'Label_minimum
        '
        resources.ApplyResources(Me.Label_minimum, "Label_minimum")
        Me.Label_minimum.Name = "Label_minimum"
        '
        'Panel_options
        '
        Me.Panel_options.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_options.Controls.Add(Me.GB_counterStateStartRecord)
        Me.Panel_options.Controls.Add(Me.GB_lang)
        Me.Panel_options.Controls.Add(Me.GB_windowsStart)
        Me.Panel_options.Controls.Add(Me.GB_counterOpacity)
        Me.Panel_options.Controls.Add(Me.GB_users)
        resources.ApplyResources(Me.Panel_options, "Panel_options")
        Me.Panel_options.Name = "Panel_options"
        '
        'GB_counterStateStartRecord
        '
        resources.ApplyResources(Me.GB_counterStateStartRecord, "GB_counterStateStartRecord")
        Me.GB_counterStateStartRecord.Controls.Add(Me.CheckBox_hideCounterStartRecord)
        Me.GB_counterStateStartRecord.Name = "GB_counterStateStartRecord"
        Me.GB_counterStateStartRecord.TabStop = False
        '
        'CheckBox_hideCounterStartRecord
        '
        resources.ApplyResources(Me.CheckBox_hideCounterStartRecord, "CheckBox_hideCounterStartRecord")
        Me.CheckBox_hideCounterStartRecord.Name = "CheckBox_hideCounterStartRecord"
        Me.CheckBox_hideCounterStartRecord.UseVisualStyleBackColor = True
        '
        'GB_lang
        '
        resources.ApplyResources(Me.GB_lang, "GB_lang")
        Me.GB_lang.Controls.Add(Me.ComboBox_lang)
        Me.GB_lang.Name = "GB_lang"
        Me.GB_lang.TabStop = False
        '
        'ComboBox_lang
        '
        resources.ApplyResources(Me.ComboBox_lang, "ComboBox_lang")
        Me.ComboBox_lang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_lang.FormattingEnabled = True
        Me.ComboBox_lang.Name = "ComboBox_lang"
        Me.ComboBox_lang.Sorted = True
        '
        'GB_windowsStart
        '
        resources.ApplyResources(Me.GB_windowsStart, "GB_windowsStart")
        Me.GB_windowsStart.Controls.Add(Me.CheckBox_winAutoStart)
        Me.GB_windowsStart.Name = "GB_windowsStart"
        Me.GB_windowsStart.TabStop = False
        '
        'CheckBox_winAutoStart
        '
        resources.ApplyResources(Me.CheckBox_winAutoStart, "CheckBox_winAutoStart")
        Me.CheckBox_winAutoStart.Name = "CheckBox_winAutoStart"
        Me.CheckBox_winAutoStart.UseVisualStyleBackColor = True
        '
        'GB_counterOpacity
        '
        resources.ApplyResources(Me.GB_counterOpacity, "GB_counterOpacity")
        Me.GB_counterOpacity.Controls.Add(Me.Label_currentValue)
        Me.GB_counterOpacity.Controls.Add(Me.Label_minimum)
        Me.GB_counterOpacity.Controls.Add(Label_100)
        Me.GB_counterOpacity.Controls.Add(Me.myTrackBarOpacity)
        Me.GB_counterOpacity.Name = "GB_counterOpacity"
        Me.GB_counterOpacity.TabStop = False
        '
        'Label_currentValue
        '
        resources.ApplyResources(Me.Label_currentValue, "Label_currentValue")
        Me.Label_currentValue.Name = "Label_currentValue"
        '
        'myTrackBarOpacity
        '
        resources.ApplyResources(Me.myTrackBarOpacity, "myTrackBarOpacity")
        Me.myTrackBarOpacity.Maximum = 100
        Me.myTrackBarOpacity.Minimum = 20
        Me.myTrackBarOpacity.Name = "myTrackBarOpacity"
        Me.myTrackBarOpacity.TickFrequency = 5
        Me.myTrackBarOpacity.Value = 100
        '
        'GB_users
        '
        resources.ApplyResources(Me.GB_users, "GB_users")
        Me.GB_users.Controls.Add(Me.RadioBtn_currentUser)
        Me.GB_users.Controls.Add(Me.RadioBtn_allUser)
        Me.GB_users.Name = "GB_users"
        Me.GB_users.TabStop = False
        '
        'RadioBtn_currentUser
        '
        resources.ApplyResources(Me.RadioBtn_currentUser, "RadioBtn_currentUser")
        Me.RadioBtn_currentUser.Name = "RadioBtn_currentUser"
        Me.RadioBtn_currentUser.TabStop = True
        Me.RadioBtn_currentUser.UseVisualStyleBackColor = True
        '
        'RadioBtn_allUser
        '
        resources.ApplyResources(Me.RadioBtn_allUser, "RadioBtn_allUser")
        Me.RadioBtn_allUser.Name = "RadioBtn_allUser"
        Me.RadioBtn_allUser.TabStop = True
        Me.RadioBtn_allUser.UseVisualStyleBackColor = True
        '
        'Btn_apply
        '
        resources.ApplyResources(Me.Btn_apply, "Btn_apply")
        Me.Btn_apply.Name = "Btn_apply"
        Me.Btn_apply.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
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
        'Btn_default
        '
        resources.ApplyResources(Me.Btn_default, "Btn_default")
        Me.Btn_default.Name = "Btn_default"
        Me.Btn_default.UseVisualStyleBackColor = True
        '
        'Form_settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_default)
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_apply)
        Me.Controls.Add(Me.Panel_options)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_settings"
        Me.Panel_options.ResumeLayout(False)
        Me.GB_counterStateStartRecord.ResumeLayout(False)
        Me.GB_counterStateStartRecord.PerformLayout()
        Me.GB_lang.ResumeLayout(False)
        Me.GB_windowsStart.ResumeLayout(False)
        Me.GB_windowsStart.PerformLayout()
        Me.GB_counterOpacity.ResumeLayout(False)
        Me.GB_counterOpacity.PerformLayout()
        CType(Me.myTrackBarOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_users.ResumeLayout(False)
        Me.GB_users.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_counterOpacity As System.Windows.Forms.GroupBox
    Friend WithEvents myTrackBarOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents GB_users As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBtn_currentUser As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtn_allUser As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_apply As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
    Friend WithEvents Label_currentValue As System.Windows.Forms.Label
    Friend WithEvents Panel_options As System.Windows.Forms.Panel
    Friend WithEvents Label_minimum As System.Windows.Forms.Label
    Friend WithEvents Btn_default As System.Windows.Forms.Button
    Friend WithEvents GB_lang As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_lang As System.Windows.Forms.ComboBox
    Friend WithEvents GB_windowsStart As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_winAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents GB_counterStateStartRecord As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_hideCounterStartRecord As System.Windows.Forms.CheckBox
End Class
