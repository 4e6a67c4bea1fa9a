' Lets the user name a new project or rename an existing one and pick its group, which is stored
' as the first line of a ".proj" file in the projects folder. Setting projectToRename before
' showing the dialog switches it to edit mode: load reads the stored group, and OK rewrites that
' line, keeps the file's last write time and renames the file if the name changed. The group
' choices are the designed first item plus the group field of each saved color profile. Closing
' clears the field and resets the list to that first item so the same instance can be shown again.
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Dialog_projectName

    ''' <summary>
    ''' Name of the project to edit, without folder or extension; Nothing means OK creates a new
    ''' project.
    ''' </summary>
    Public projectToRename As String

    ''' <summary>
    ''' Written as a project file's first line when the first list item is chosen; it is never shown
    ''' in the list.
    ''' </summary>
    Friend Const noGroup_file As String = "<noGroup>"
    ''' <summary>
    ''' Text of the list's designed first item, kept so FormClosed can restore it after clearing the
    ''' list.
    ''' </summary>
    Private noGroup_lang As String

    Private Sub Form_projectName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = My.Application.Info.Title

        If Me.projectToRename = Nothing Then
            Me.TB_projectName.Clear()
        Else
            Me.TB_projectName.Text = projectToRename
            Me.TB_projectName.SelectAll()
        End If
        ' Profile groups are appended after this item, so index 0 is the no-group choice in both
        ' load and OK.
        Me.noGroup_lang = Me.CmbBox_group.Items(0)
        'Add color profiles to group box
        Dim listAllProfiles As Collections.Specialized.StringCollection = My.SettingsReport.Default.sProfilesColorsList
        For c2 As Integer = 0 To listAllProfiles.Count - 1
            ' Profile entries are '@'-separated and the fifth field, the rest after the fourth '@',
            ' is the group name, e.g. "a@b@c@d@Blue" gives "Blue".
            Dim prof As String() = Split(listAllProfiles.Item(c2), "@", 5)
            Me.CmbBox_group.Items.Add(prof(prof.Length - 1))
        Next

        If Not Me.projectToRename = Nothing Then
            ' Only the first line, which holds the group, is read here.
            Dim monStreamR As New System.IO.StreamReader(My.Settings.sProjectsFolder + projectToRename + ".proj")
            Dim groupFromFile As String = monStreamR.ReadLine()
            monStreamR.Close()
            monStreamR.Dispose()

            If Not groupFromFile = noGroup_file Then
                ' If the stored group is not in the list, nothing ends up selected, and the OK
                ' handler then leaves the stored line as it is.
                Me.CmbBox_group.SelectedItem = groupFromFile
            Else
                Me.CmbBox_group.SelectedIndex = 0
            End If
        Else
            Me.CmbBox_group.SelectedIndex = 0
        End If

    End Sub
    Private Sub Form_projectName_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.TB_projectName.Focus()
    End Sub
    Private Sub TB_projectName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_projectName.KeyPress

        Select Case e.KeyChar
            Case "\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c
                e.KeyChar = ""
                ' Static keeps one tooltip per dialog instance, reused on every refused key
                ' instead of a new one each time.
                Static myToolTip As ToolTip = New ToolTip
                myToolTip.Active = True
                myToolTip.UseAnimation = True
                myToolTip.UseFading = True
                myToolTip.ToolTipTitle = My.Resources.Resources.sNoKeyToolTip_title
                ' Lists the refused characters for 3000 ms, placed above the text box by the
                ' negative offset.
                myToolTip.Show("\  /  :  *  ?  ""  <  >  |", Me.TB_projectName, New Point(-7, -62), 3000)
        End Select

    End Sub

    Private Sub Btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fails on an empty name, a name holding a character refused at typing (it may be pasted), or a
    ''' match in any letter case with another file in the projects folder minus its last 5
    ''' characters, e.g. "Alpha.proj" gives "Alpha"; the project being renamed does not count.
    ''' </summary>
    Private Function checkTextIsValid() As Boolean
        Dim bOK As Boolean = True
        For Each monItem As String In My.Computer.FileSystem.GetFiles(My.Settings.sProjectsFolder)
            Dim nomFichierProj As String = My.Computer.FileSystem.GetName(monItem)
            nomFichierProj = nomFichierProj.Remove(nomFichierProj.Length - 5)
            ' The own-name exception is case-sensitive on the file stem, e.g. renaming "alpha" to
            ' "Alpha" passes because the stem "alpha" equals projectToRename.
            If Me.TB_projectName.Text.ToLower = nomFichierProj.ToLower And Not nomFichierProj = Me.projectToRename Then
                bOK = False
            End If
        Next
        If Me.TB_projectName.Text.IndexOfAny("\/:*?""<>|".ToCharArray) >= 0 Then bOK = False

        ' In VB, comparing a String with Nothing is also true for an empty string.
        If Me.TB_projectName.Text = Nothing Then bOK = False
        Return bOK
    End Function

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click

        Dim bdone As Boolean = False
        If Me.projectToRename = Nothing Then
            'New project
            If checkTextIsValid() Then
                ' The check has ruled out a file of this name in any case, so the writer creates a
                ' new file holding only the group line.
                Dim myInf As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.sProjectsFolder + Me.TB_projectName.Text + ".proj")
                Dim streamW As New System.IO.StreamWriter(myInf.FullName, False)
                If Not Me.CmbBox_group.SelectedIndex = 0 Then
                    streamW.WriteLine(Me.CmbBox_group.SelectedItem)
                Else
                    streamW.WriteLine(noGroup_file)
                End If

                streamW.Close()
                streamW.Dispose()

                bdone = True
            Else
                ' An empty name gets its own message; any other failure gets the generic one.
                If Me.TB_projectName.Text = Nothing Then
                    MsgBox(My.Resources.Resources.msgNewNameIsNothing)
                Else
                    bdone = False
                    MsgBox(My.Resources.Resources.msgNewNameIsNotValid)
                End If
            End If


        Else
            ''Play edit
            Dim projectFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.sProjectsFolder + Me.projectToRename + ".proj")
            ' Saved here and restored after the rewrite, so changing the group or name leaves the
            ' last write time unchanged.
            Dim lastModifDate As Date = projectFileInfo.LastWriteTime
            Dim contenuEnregs() As String = System.IO.File.ReadAllLines(projectFileInfo.FullName)

            ' A stored group that no profile offers any more leaves nothing selected and stays.
            If (Me.CmbBox_group.SelectedIndex = 0) Then
                contenuEnregs(0) = noGroup_file
            ElseIf Me.CmbBox_group.SelectedIndex > 0 Then
                contenuEnregs(0) = Me.CmbBox_group.SelectedItem
            End If

            ' All lines are written back with only the first replaced; this happens before the new
            ' name is checked, so the group stays saved even when the rename is refused and the
            ' dialog stays open.
            Dim streamW As New System.IO.StreamWriter(projectFileInfo.FullName, False)
            For Each ligne As String In contenuEnregs
                streamW.WriteLine(ligne)
            Next
            streamW.Close()
            streamW.Dispose()
            projectFileInfo.LastWriteTime = lastModifDate

            ' This comparison is case-sensitive, so a change in letter case alone still goes
            ' through the rename.
            If Not Me.projectToRename = Me.TB_projectName.Text Then

                If checkTextIsValid() Then
                    ' A case-only change goes through a temporary name, e.g. "alpha.proj" to
                    ' "Alpha[temp]" and then "Alpha.proj", since on a case-insensitive file system
                    ' a direct rename would find the target already there.
                    If Me.projectToRename.ToLower = Me.TB_projectName.Text.ToLower Then
                        Dim tempFilename As String = Me.TB_projectName.Text + "[temp]"
                        My.Computer.FileSystem.RenameFile(projectFileInfo.FullName, tempFilename)
                        Dim projectFileInfoTemp As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.sProjectsFolder + tempFilename)
                        My.Computer.FileSystem.RenameFile(projectFileInfoTemp.FullName, Me.TB_projectName.Text + ".proj")
                    Else
                        My.Computer.FileSystem.RenameFile(projectFileInfo.FullName, Me.TB_projectName.Text + ".proj")
                    End If
                    bdone = True
                Else
                    bdone = False
                    MsgBox(My.Resources.Resources.msgNewNameIsNotValid)
                End If
            Else
                ''Only project group is modified
                bdone = True
            End If

            ' Cleared on success so the dialog leaves edit mode; FormClosed also clears it on any
            ' close.
            If bdone Then Me.projectToRename = Nothing
        End If

        If bdone = True Then
            ' Only a successful create, rename or group change sets OK; Cancel and failed checks
            ' close or stay open without it.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Me.Close()
        End If

    End Sub

    Private Sub Form_projectName_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        Me.projectToRename = Nothing
        ' Drops the profile groups added at load, so the next load does not list them twice.
        Me.CmbBox_group.Items.Clear()
        Me.CmbBox_group.Items.Add(Me.noGroup_lang)

    End Sub

End Class
