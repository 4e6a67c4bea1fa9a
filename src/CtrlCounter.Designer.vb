<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlCounter
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtrlCounter))
        Me.GB_totalTime = New System.Windows.Forms.GroupBox
        Me.Label_workTotal = New System.Windows.Forms.Label
        Me.GB_lastTime = New System.Windows.Forms.GroupBox
        Me.Label_workLast = New System.Windows.Forms.Label
        Me.Btn_StartStop = New System.Windows.Forms.Button
        Me.myTimer = New System.Windows.Forms.Timer(Me.components)
        Me.myToolTitleBar = New System.Windows.Forms.ToolStrip
        Me.ToolLabelTitleProject = New System.Windows.Forms.ToolStripLabel
        Me.ToolBtnClose = New System.Windows.Forms.ToolStripButton
        Me.GB_totalTime.SuspendLayout()
        Me.GB_lastTime.SuspendLayout()
        Me.myToolTitleBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_totalTime
        '
        Me.GB_totalTime.Controls.Add(Me.Label_workTotal)
        Me.GB_totalTime.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Me.GB_totalTime, "GB_totalTime")
        Me.GB_totalTime.Name = "GB_totalTime"
        Me.GB_totalTime.TabStop = False
        '
        'Label_workTotal
        '
        resources.ApplyResources(Me.Label_workTotal, "Label_workTotal")
        Me.Label_workTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_workTotal.Name = "Label_workTotal"
        '
        'GB_lastTime
        '
        Me.GB_lastTime.Controls.Add(Me.Label_workLast)
        Me.GB_lastTime.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Me.GB_lastTime, "GB_lastTime")
        Me.GB_lastTime.Name = "GB_lastTime"
        Me.GB_lastTime.TabStop = False
        '
        'Label_workLast
        '
        resources.ApplyResources(Me.Label_workLast, "Label_workLast")
        Me.Label_workLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_workLast.Name = "Label_workLast"
        '
        'Btn_StartStop
        '
        Me.Btn_StartStop.BackgroundImage = My.Resources.Resources.imgBtn_counterStop
        resources.ApplyResources(Me.Btn_StartStop, "Btn_StartStop")
        Me.Btn_StartStop.FlatAppearance.BorderSize = 0
        Me.Btn_StartStop.Name = "Btn_StartStop"
        Me.Btn_StartStop.UseVisualStyleBackColor = True
        '
        'myTimer
        '
        Me.myTimer.Interval = 1000
        '
        'myToolTitleBar
        '
        resources.ApplyResources(Me.myToolTitleBar, "myToolTitleBar")
        Me.myToolTitleBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.myToolTitleBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.myToolTitleBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolLabelTitleProject, Me.ToolBtnClose})
        Me.myToolTitleBar.Name = "myToolTitleBar"
        '
        'ToolLabelTitleProject
        '
        resources.ApplyResources(Me.ToolLabelTitleProject, "ToolLabelTitleProject")
        Me.ToolLabelTitleProject.AutoToolTip = True
        Me.ToolLabelTitleProject.Name = "ToolLabelTitleProject"
        '
        'ToolBtnClose
        '
        resources.ApplyResources(Me.ToolBtnClose, "ToolBtnClose")
        Me.ToolBtnClose.AutoToolTip = False
        Me.ToolBtnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolBtnClose.ForeColor = My.MySettings.Default.myForeColor
        Me.ToolBtnClose.Image = My.Resources.Resources.imgBtn_close
        Me.ToolBtnClose.Margin = New System.Windows.Forms.Padding(13, 1, 0, 2)
        Me.ToolBtnClose.Name = "ToolBtnClose"
        '
        'CtrlCounter
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Controls.Add(Me.myToolTitleBar)
        Me.Controls.Add(Me.Btn_StartStop)
        Me.Controls.Add(Me.GB_lastTime)
        Me.Controls.Add(Me.GB_totalTime)
        Me.Name = "CtrlCounter"
        Me.GB_totalTime.ResumeLayout(False)
        Me.GB_lastTime.ResumeLayout(False)
        Me.myToolTitleBar.ResumeLayout(False)
        Me.myToolTitleBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents GB_totalTime As System.Windows.Forms.GroupBox
    Friend WithEvents Label_workTotal As System.Windows.Forms.Label
    Friend WithEvents GB_lastTime As System.Windows.Forms.GroupBox
    Friend WithEvents Label_workLast As System.Windows.Forms.Label
    Friend WithEvents myTimer As System.Windows.Forms.Timer
    Friend WithEvents myToolTitleBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolLabelTitleProject As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolBtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_StartStop As System.Windows.Forms.Button

End Class
