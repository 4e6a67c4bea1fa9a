<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_projectManager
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
        Me.myToolBar = New System.Windows.Forms.ToolStrip
        Me.ToolBtn_newProject = New System.Windows.Forms.ToolStripButton
        Me.ToolBtn_editProject = New System.Windows.Forms.ToolStripButton
        Me.ToolBtn_counter = New System.Windows.Forms.ToolStripButton
        Me.ToolBtn_groupsColor = New System.Windows.Forms.ToolStripButton
        Me.ToolBtn_settings = New System.Windows.Forms.ToolStripButton
        Me.ToolBtn_about = New System.Windows.Forms.ToolStripButton
        Me.DgridView_projects = New System.Windows.Forms.DataGridView
        Me.Col_counter = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Col_group = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_sessions = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_state = New System.Windows.Forms.DataGridViewImageColumn
        Me.Col_project = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_lastSession = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_total = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_lastWorked = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.myToolBar.SuspendLayout()
        CType(Me.DgridView_projects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'myToolBar
        '
        Me.myToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.myToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBtn_newProject, Me.ToolBtn_editProject, Me.ToolBtn_counter, Me.ToolBtn_groupsColor, Me.ToolBtn_settings, Me.ToolBtn_about})
        Me.myToolBar.Location = New System.Drawing.Point(0, 0)
        Me.myToolBar.Name = "myToolBar"
        Me.myToolBar.Size = New System.Drawing.Size(700, 25)
        Me.myToolBar.TabIndex = 0
        '
        'ToolBtn_newProject
        '
        Me.ToolBtn_newProject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBtn_newProject.Name = "ToolBtn_newProject"
        Me.ToolBtn_newProject.Text = "New project"
        '
        'ToolBtn_editProject
        '
        Me.ToolBtn_editProject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBtn_editProject.Name = "ToolBtn_editProject"
        Me.ToolBtn_editProject.Text = "Edit project"
        '
        'ToolBtn_counter
        '
        Me.ToolBtn_counter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBtn_counter.Name = "ToolBtn_counter"
        Me.ToolBtn_counter.Text = "Counter"
        '
        'ToolBtn_groupsColor
        '
        Me.ToolBtn_groupsColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBtn_groupsColor.Name = "ToolBtn_groupsColor"
        Me.ToolBtn_groupsColor.Text = "Groups colours"
        '
        'ToolBtn_settings
        '
        Me.ToolBtn_settings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBtn_settings.Name = "ToolBtn_settings"
        Me.ToolBtn_settings.Text = "Settings"
        '
        'ToolBtn_about
        '
        Me.ToolBtn_about.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBtn_about.Name = "ToolBtn_about"
        Me.ToolBtn_about.Text = "About"
        '
        'DgridView_projects
        '
        Me.DgridView_projects.AllowUserToAddRows = False
        Me.DgridView_projects.AllowUserToDeleteRows = False
        Me.DgridView_projects.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DgridView_projects.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_counter, Me.Col_group, Me.Col_sessions, Me.Col_state, Me.Col_project, Me.Col_lastSession, Me.Col_total, Me.Col_lastWorked})
        Me.DgridView_projects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgridView_projects.Location = New System.Drawing.Point(0, 25)
        Me.DgridView_projects.Name = "DgridView_projects"
        Me.DgridView_projects.ReadOnly = True
        Me.DgridView_projects.RowHeadersVisible = False
        Me.DgridView_projects.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgridView_projects.Size = New System.Drawing.Size(700, 335)
        Me.DgridView_projects.TabIndex = 1
        '
        'Col_counter
        '
        Me.Col_counter.HeaderText = ""
        Me.Col_counter.Name = "Col_counter"
        Me.Col_counter.Width = 24
        '
        'Col_group
        '
        Me.Col_group.HeaderText = "Group"
        Me.Col_group.Name = "Col_group"
        Me.Col_group.Width = 90
        '
        'Col_sessions
        '
        Me.Col_sessions.HeaderText = "Sessions"
        Me.Col_sessions.Name = "Col_sessions"
        Me.Col_sessions.Width = 60
        '
        'Col_state
        '
        Me.Col_state.HeaderText = ""
        Me.Col_state.Name = "Col_state"
        Me.Col_state.Width = 24
        '
        'Col_project
        '
        Me.Col_project.HeaderText = "Project"
        Me.Col_project.Name = "Col_project"
        Me.Col_project.Width = 150
        '
        'Col_lastSession
        '
        Me.Col_lastSession.HeaderText = "Last session"
        Me.Col_lastSession.Name = "Col_lastSession"
        Me.Col_lastSession.Width = 85
        '
        'Col_total
        '
        Me.Col_total.HeaderText = "Total"
        Me.Col_total.Name = "Col_total"
        Me.Col_total.Width = 95
        '
        'Col_lastWorked
        '
        Me.Col_lastWorked.HeaderText = "Last worked"
        Me.Col_lastWorked.Name = "Col_lastWorked"
        Me.Col_lastWorked.Width = 130
        '
        'Form_projectManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 360)
        Me.Controls.Add(Me.DgridView_projects)
        Me.Controls.Add(Me.myToolBar)
        Me.Name = "Form_projectManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.myToolBar.ResumeLayout(False)
        Me.myToolBar.PerformLayout()
        CType(Me.DgridView_projects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents myToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolBtn_newProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBtn_editProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBtn_counter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBtn_groupsColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBtn_settings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBtn_about As System.Windows.Forms.ToolStripButton
    Friend WithEvents DgridView_projects As System.Windows.Forms.DataGridView
    Friend WithEvents Col_counter As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Col_group As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_sessions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_state As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col_project As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_lastSession As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_lastWorked As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
