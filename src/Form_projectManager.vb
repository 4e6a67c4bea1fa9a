''' <summary>
''' Runs the project list window. On load it stores the licence file path, makes sure a projects
''' folder is set and exists, and fills the grid through Projects.getProjectsInfos. The toolbar
''' opens Dialog_projectName for new and renamed projects and reloads the grid after an OK, and it
''' turns selected rows into CtrlCounter controls on Form_counter. The grid's columns are shared
''' with Projects.showProject: cell 0 ticks a project that has a counter, cell 3 holds its image,
''' cell 4 its name and cell 6 its total.
''' </summary>
Public Class Form_projectManager

    Private Sub Form_projectManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        Me.Icon = My.Resources.icon_stop

        _pathFileLicense = New Class_ROOTPATH().LicensePath

        ' At the first start the projects go into the current user's folder, built as Form_settings
        ' builds it.
        If My.Settings.sProjectsFolder = "" Then
            Dim sProjectsFolder As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
            My.Settings.sProjectsFolder = sProjectsFolder.Remove(sProjectsFolder.Length - My.Application.Info.Version.ToString.Length) & "Projects\"
        End If
        ' This runs on every load, not only the first, so a configured folder that has since been
        ' deleted is made again before GetFiles lists it.
        If Not My.Computer.FileSystem.DirectoryExists(My.Settings.sProjectsFolder) Then
            My.Computer.FileSystem.CreateDirectory(My.Settings.sProjectsFolder)
        End If

        ' This must come after the folder exists, because the listing reads that folder.
        Projects.getProjectsInfos()
    End Sub

    Private Sub ToolBtn_newProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtn_newProject.Click
        If Dialog_projectName.ShowDialog(Me) = DialogResult.OK Then Projects.getProjectsInfos()
    End Sub

    Private Sub ToolBtn_editProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtn_editProject.Click
        If DgridView_projects.SelectedRows.Count = 0 Then Exit Sub
        ' Only the first selected row is renamed. Cell 4 holds the project name that showProject
        ' wrote.
        Dialog_projectName.projectToRename = DgridView_projects.SelectedRows(0).Cells(4).Value
        If Dialog_projectName.ShowDialog(Me) = DialogResult.OK Then Projects.getProjectsInfos()
    End Sub

    ''' <summary>
    ''' Opens a counter for each selected project. The standard version keeps one counter open at a
    ''' time; asking again for the open one shows the counter window again.
    ''' </summary>
    Private Sub ToolBtn_counter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtn_counter.Click
        If DgridView_projects.SelectedRows.Count = 0 Then Exit Sub

        ' A ticked box means this project already has a counter, so the window is only shown again
        ' and no second control is added.
        If DgridView_projects.SelectedRows(0).Cells(0).Value = True Then
            Form_counter.Show()
            Form_counter.Activate()
            Exit Sub
        End If

        ' In the standard version, a second counter is refused when any counter is open in
        ' projectsCounter or when more than one row is selected.
        If Not _PROversion And (Projects.projectsCounter.Count > 0 Or DgridView_projects.SelectedRows.Count > 1) Then
            Dialog_onlyOneCounterStandardVersion.ShowDialog(Me)
            Exit Sub
        End If

        For Each myRow As DataGridViewRow In DgridView_projects.SelectedRows
            ' Form_counter reads the box and the image while the counter is added.
            myRow.Cells(0).Value = True
            myRow.Cells(3).Value = My.Resources.img_stop
            Dim counter As New CtrlCounter
            counter.Name = myRow.Cells(4).Value
            counter.ToolLabelTitleProject.Text = myRow.Cells(4).Value
            ' Cell 6 is copied as shown: a formatted total, or the new-project text when the
            ' project has no sessions.
            counter.Label_workTotal.Text = myRow.Cells(6).Value
            Form_counter.myFlowPanel.Controls.Add(counter)
        Next
        ' Show, not ShowDialog, so the project list stays usable while counters run.
        Form_counter.Show()
    End Sub

    Private Sub ToolBtn_groupsColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtn_groupsColor.Click
        Form_groupsColor.ShowDialog(Me)
    End Sub

    Private Sub ToolBtn_settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtn_settings.Click
        Form_settings.ShowDialog(Me)
    End Sub

    Private Sub ToolBtn_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtn_about.Click
        Dialog_AboutBox.ShowDialog(Me)
    End Sub

End Class
