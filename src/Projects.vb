Imports System.IO

''' <summary>
''' Keeps the projects: the files of the projects folder, the counters open in Form_counter, and the
''' rows of Form_projectManager.DgridView_projects that show them.
''' </summary>
Module Projects

    Public Structure structureRun
        Dim sName As String
        Dim image As Image
        ''' <summary>A zero date while the counter is stopped.</summary>
        Dim workStartTime As Date
    End Structure

    Public Structure structureProjectFile
        Dim sName As String
        Dim sFullName As String
        Dim tsTotalTimeOfWork As TimeSpan
    End Structure

    ''' <summary>
    ''' One entry per counter of Form_counter's panel, in panel order.
    ''' </summary>
    Public projectsCounter As New List(Of structureRun)
    Public projectsFile() As structureProjectFile = {}

    ''' <summary>
    ''' Reads every project file of the projects folder and rebuilds the rows of the project list.
    ''' </summary>
    Public Sub getProjectsInfos()
        Dim files As ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Settings.sProjectsFolder, FileIO.SearchOption.SearchTopLevelOnly, "*.proj")
        ReDim projectsFile(files.Count - 1)
        Form_projectManager.DgridView_projects.Rows.Clear()
        For i As Integer = 0 To files.Count - 1
            projectsFile(i).sFullName = files(i)
            projectsFile(i).sName = Path.GetFileNameWithoutExtension(files(i))
            showProject(i, Form_projectManager.DgridView_projects.Rows(Form_projectManager.DgridView_projects.Rows.Add()))
        Next
    End Sub

    ''' <summary>
    ''' After a session, reads the project's file again and updates its total and its row.
    ''' </summary>
    Public Sub updateTimesOneProject(ByVal projectName As String)
        For i As Integer = 0 To projectsFile.Length - 1
            If projectsFile(i).sName = projectName Then
                For Each myRow As DataGridViewRow In Form_projectManager.DgridView_projects.Rows
                    If myRow.Cells(4).Value = projectName Then showProject(i, myRow)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Line 1 of a project file is its group, every further line one session in seconds. The row
    ''' keeps its box ticked and its counter's image while the project has a counter.
    ''' </summary>
    Private Sub showProject(ByVal index As Integer, ByVal myRow As DataGridViewRow)
        Dim lines() As String = File.ReadAllLines(projectsFile(index).sFullName)
        Dim lastSession As Integer = 0
        Dim totalSeconds As Double = 0
        For l As Integer = 1 To lines.Length - 1
            lastSession = CInt(lines(l))
            totalSeconds += lastSession
        Next
        projectsFile(index).tsTotalTimeOfWork = TimeSpan.FromSeconds(totalSeconds)

        myRow.Cells(0).Value = False
        myRow.Cells(3).Value = My.Resources.img_stopBg
        For Each counter As structureRun In projectsCounter
            If counter.sName = projectsFile(index).sName Then
                myRow.Cells(0).Value = True
                myRow.Cells(3).Value = counter.image
            End If
        Next
        If lines(0) = Dialog_projectName.noGroup_file Then myRow.Cells(1).Value = "" Else myRow.Cells(1).Value = lines(0)
        myRow.Cells(2).Value = lines.Length - 1
        myRow.Cells(4).Value = projectsFile(index).sName
        myRow.Cells(5).Value = CtrlCounter.LabelTimeStringFormat(lastSession)
        If lines.Length = 1 Then
            myRow.Cells(6).Value = My.Resources.sNewProjectForZeroTime
        Else
            myRow.Cells(6).Value = CtrlCounter.LabelTimeStringFormat(totalSeconds)
        End If
        myRow.Cells(7).Value = File.GetLastWriteTime(projectsFile(index).sFullName)
    End Sub

End Module
