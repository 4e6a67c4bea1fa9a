<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_counter
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_counter))
        Me.myNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.myContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolMenuItem_allStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolMenuItem_allStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.myFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.myContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'myNotifyIcon
        '
        Me.myNotifyIcon.ContextMenuStrip = Me.myContextMenu
        resources.ApplyResources(Me.myNotifyIcon, "myNotifyIcon")
        '
        'myContextMenu
        '
        Me.myContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMenuItem_allStart, Me.ToolMenuItem_allStop})
        Me.myContextMenu.Name = "myContextMenu"
        resources.ApplyResources(Me.myContextMenu, "myContextMenu")
        '
        'ToolMenuItem_allStart
        '
        Me.ToolMenuItem_allStart.Image = My.Resources.Resources.img_start
        Me.ToolMenuItem_allStart.Name = "ToolMenuItem_allStart"
        resources.ApplyResources(Me.ToolMenuItem_allStart, "ToolMenuItem_allStart")
        '
        'ToolMenuItem_allStop
        '
        Me.ToolMenuItem_allStop.Image = My.Resources.Resources.img_stop
        Me.ToolMenuItem_allStop.Name = "ToolMenuItem_allStop"
        resources.ApplyResources(Me.ToolMenuItem_allStop, "ToolMenuItem_allStop")
        '
        'myFlowPanel
        '
        resources.ApplyResources(Me.myFlowPanel, "myFlowPanel")
        Me.myFlowPanel.BackColor = My.MySettings.Default.myBackgroundColor
        Me.myFlowPanel.Name = "myFlowPanel"
        '
        'Form_counter
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.myBackgroundColor
        Me.Controls.Add(Me.myFlowPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_counter"
        Me.TopMost = True
        Me.myContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents myFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents myNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents myContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolMenuItem_allStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItem_allStop As System.Windows.Forms.ToolStripMenuItem
End Class
