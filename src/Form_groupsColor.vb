''' <summary>
''' Lets the user edit a four-zone color scheme (background, header/footer, page, text) on a mock
''' report page and store it as a named profile. The shared r, g and b fields hold the color being
''' edited. The text boxes and the RGB track bars both write them, and TrackBar_ValueChanged applies
''' them to the swatch and preview controls of the zone chosen by TrackBar_selectZone. A profile
''' grid hosted in CtrlColor_profilesManager supplies saved colors: picking a row copies them into
''' every control, and the delete/save button either removes the checked profile or rewrites it from
''' the four swatches. Profiles persist as "@"-joined strings in
''' My.SettingsReport.Default.sProfilesColorsList, and an undo history of "zone#R#G#B" strings,
''' newest at index 0, is walked by the preview/next buttons and by Ctrl+Z and Ctrl+Shift+Z.
''' </summary>
Public Class Form_groupsColor
    ''' <summary>
    ''' Channel values of the color being edited. Text edits, scrolls, zone changes and profile
    ''' picks all write these before TrackBar_ValueChanged reads them, and closing the form resets
    ''' them to 0.
    ''' </summary>
    Private r, g, b As Integer
    ''' <summary>
    ''' Opacity passed to Form_report.RGBalphaBlending to derive the comment background from the
    ''' page color; Load, page-zone edits and profile picks all use it, so the preview stays
    ''' consistent.
    ''' </summary>
    Private Const opacityCommentBackground As Integer = 80
    ''' <summary>
    ''' Captions swapped by Btn_userGroupsColors_Click: the groups text shows while RGB editing is
    ''' open, and the colors text shows while the profile list is visible.
    ''' </summary>
    Private textBtnColorsUser_groups As String = My.Resources.sBtnColorsUser_groups
    Private textBtnColorsUser_colors As String = My.Resources.sBtnColorsUser_colors

    Private Sub Form_groupsColor_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' main splits the designer text of Btn_deleteSave on "@" into the delete and save
        ' captions, so it has to run before the next line replaces that text.
        txtBtnDeleteSave.main()
        Btn_deleteSave.Text = txtBtnDeleteSave.delete 'initialiser le text du Btn de suppression puisque ce bouton se nomme aussi Btn de sauvegarde

        ' The form opens in profile-list mode: the RGB group is hidden and the profile manager is
        ' placed over the same area.
        GrpB_RGB.Visible = False
        TrackBarRed.Value = r
        TrackBarGreen.Value = g
        TrackBarBlue.Value = b
        TB_red.Text = r
        TB_green.Text = g
        TB_blue.Text = b

        ' The preview first copies whatever the swatches hold; the profile selection at the end of
        ' Load overwrites these colors when the stored profile index exists.
        template_background_Panel.BackColor = PicB_colorBackground.BackColor
        template_header_Label.BackColor = PicB_colorHeaderFooter.BackColor
        template_footer_Label.BackColor = PicB_colorHeaderFooter.BackColor
        template_pageBg_Panel.BackColor = PicB_colorPage.BackColor
        ' The comment background is never stored; it is always the page color blended at
        ' opacityCommentBackground.
        template_comment_Label.BackColor = Form_report.RGBalphaBlending(opacityCommentBackground, PicB_colorPage.BackColor)
        template_header_Label.ForeColor = PicB_colorText.BackColor
        template_comment_Label.ForeColor = PicB_colorText.BackColor
        template_footer_Label.ForeColor = PicB_colorText.BackColor
        template_pageText_Label.ForeColor = PicB_colorText.BackColor

        Btn_userGroupsColors.Text = textBtnColorsUser_colors

        'Création du gestionnaire de profile
        Me.Controls.Add(CtrlColor_profilesManager)
        ' The manager takes the RGB group's X and width and the preview panel's Y and height, so
        ' it fills the slot the RGB group uses. That is why the two are shown alternately.
        CtrlColor_profilesManager.Size = New Size(GrpB_RGB.Width, template_background_Panel.Height)
        CtrlColor_profilesManager.Location = New Point(GrpB_RGB.Location.X, template_background_Panel.Location.Y)
        ' Anchored right, top and bottom so it stretches vertically with the form, as the preview
        ' does.
        CtrlColor_profilesManager.Anchor = AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        CtrlColor_profilesManager.Refresh()
        CtrlColor_profilesManager.BringToFront()
        'Résumés des couleurs du profile actuellement sélectionnés
        If CtrlColor_profilesManager.DgridView_colors.Rows.Count > My.SettingsReport.Default.indexActualProfile Then
            UpdateColorsControlsWithProfileSelection(My.SettingsReport.Default.indexActualProfile)
        End If
    End Sub

    ''' <summary>
    ''' Lays out the mock page in proportion to the background panel on every resize; the divisions
    ''' give Double results that are rounded to Integer on assignment.
    ''' </summary>
    Private Sub TemplateWebPage_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim labelWidth, labelLocationX, headerHeight, pageHeight As Integer

        With template_background_Panel
            'Calcul du dimensionnement
            labelWidth = (.Size.Width / 2) + 50
            labelLocationX = (.Size.Width - labelWidth) / 2
            headerHeight = (.Size.Height / 7)

            'Adaptation de la largeur et de la hauteur du Label Header & footer(le même car commun + effet miroir)
            template_header_Label.Size = New Size(labelWidth, headerHeight)
            ' Only X is recalculated; the header keeps its designer Y, and the vertical placement
            ' of the page and footer is measured from it.
            template_header_Label.Location = New Point(labelLocationX, template_header_Label.Location.Y)

            pageHeight = (.Size.Height / 2)
            template_pageBg_Panel.Size = New Size(labelWidth, pageHeight)

            'Adaptation du page Panel, à supposer ici le background des textes
            template_pageBg_Panel.Location = New Point(labelLocationX, template_header_Label.Location.Y + template_header_Label.Height + 5)

            'Mise à jour du texte à suivre qui prend toute la largeur du page Panel diminuer de sa marge Haute, et dont la hauteur est 1/2 du page Panel
            template_pageText_Label.Size = New Size(template_pageBg_Panel.Size.Width - template_pageText_Label.Location.X, template_pageBg_Panel.Size.Height / 2)
            'Mise del a taille du commentaire dont la hauteur est 1/4 de la page
            template_comment_Label.Size = New Size(template_pageText_Label.Size.Width - template_comment_Label.Location.X, template_pageBg_Panel.Size.Height / 4)
            'Mise à jour de la position de la verticale qui est fixé par rapport au page panel
            template_comment_Label.Location = New Point(template_comment_Label.Location.X, template_pageBg_Panel.Height - template_comment_Label.Height - template_comment_Label.Location.X)

            'Envoie du Footer en bas d ela page 
            template_footer_Label.Size = New Size(template_pageBg_Panel.Size.Width, template_comment_Label.Size.Height / 3)
            ' The footer sits 10 pixels below the page panel and mirrors the header's X; its
            ' height is a third of the comment height.
            template_footer_Label.Location = New Point(template_header_Label.Location.X, template_header_Label.Location.Y + template_header_Label.Height + template_pageBg_Panel.Height + 10)
            ' Brought to front so panels overlapping that area do not cover it.
            template_footer_Label.BringToFront()
        End With
    End Sub



    ''' <summary>
    ''' Filters only typed characters; pasted text bypasses this and is cleaned in TextChanged. And
    ''' binds tighter than Or, so the test reads (digit) Or backspace.
    ''' </summary>
    Private Sub DigitTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TB_green.KeyPress, TB_blue.KeyPress, TB_red.KeyPress
        ' N'autorise que les chiffres et la touche Retour arrière. 
        '48 to 57 correpond aux touches numériques
        '8 correspond à la touche "retour arrière"
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8 _
        Then e.Handled = False Else e.Handled = True
    End Sub
    Private Sub DigitTextBox_TextChanged(sender As TextBox, e As EventArgs) Handles TB_red.TextChanged, TB_green.TextChanged, TB_blue.TextChanged
        ' During Load the form is not yet visible, so the text assignments there do not drive the
        ' track bars; Load sets the bars directly.
        If Me.Visible = False Then Exit Sub ' Allow close form before event is triggered.

        ' Pasted text skips the key filter: only its digits are kept, which re-enters this handler.
        Dim digits As String = System.Text.RegularExpressions.Regex.Replace(sender.Text, "[^0-9]", "")
        If digits <> sender.Text Then
            sender.Text = digits
            Exit Sub
        End If

        If sender.Text <> vbNullString Then
            ' All three boxes are bounded by TrackBarRed.Maximum. Example: with a maximum of 255,
            ' typing 300 rewrites the text to 255.
            If CInt(sender.Text) <= TrackBarRed.Maximum Then
                Select Case sender.Name
                    Case TB_red.Name
                        TrackBarRed.Value = sender.Text
                    Case TB_green.Name
                        TrackBarGreen.Value = sender.Text
                    Case TB_blue.Name
                        TrackBarBlue.Value = sender.Text
                End Select
            Else
                ' Rewriting the text raises TextChanged again, and that nested call moves the bar.
                ' This outer call then continues to the field copy below.
                sender.Text = TrackBarRed.Maximum
            End If
        Else
            ' An empty box counts as 0 for that channel, but the box itself stays empty.
            Select Case sender.Name
                Case TB_red.Name
                    TrackBarRed.Value = 0
                Case TB_green.Name
                    TrackBarGreen.Value = 0
                Case TB_blue.Name
                    TrackBarBlue.Value = 0
            End Select
        End If

        ' Read back from the bars rather than the text, so the clamped values are the ones
        ' applied.
        r = TrackBarRed.Value
        g = TrackBarGreen.Value
        b = TrackBarBlue.Value
        ' Called explicitly because the bar's ValueChanged fired while r, g and b still held the
        ' old values, and it does not fire at all when the value is unchanged. This call repaints
        ' the zone with the updated fields.
        Me.TrackBar_ValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Scroll only copies the bar into its field and text box; that text change runs
    ''' DigitTextBox_TextChanged, which repaints the zone.
    ''' </summary>
    Private Sub TrackBarRed_Scroll(sender As Object, e As EventArgs) Handles TrackBarRed.Scroll
        r = TrackBarRed.Value
        TB_red.Text = r
    End Sub

    Private Sub TrackBarGreen_Scroll(sender As Object, e As EventArgs) Handles TrackBarGreen.Scroll
        g = TrackBarGreen.Value
        TB_green.Text = g
    End Sub

    Private Sub TrackBarBlue_Scroll(sender As Object, e As EventArgs) Handles TrackBarBlue.Scroll
        b = TrackBarBlue.Value
        TB_blue.Text = b
    End Sub

    ''' <summary>
    ''' Also bound to the grid's cell-click event. Either way it applies the current r, g and b to
    ''' the selected zone, and does nothing while the form is hidden.
    ''' </summary>
    Private Sub TrackBar_ValueChanged(sender As Object, e As EventArgs) Handles TrackBarBlue.ValueChanged, TrackBarGreen.ValueChanged, TrackBarRed.ValueChanged, CtrlColor_profilesManager.DgridViewCellClick
        If Me.Visible Then
            ' Zone 0 is the background, 1 the header and footer backgrounds, 2 the page and
            ' blended comment background, and 3 the text color of all four labels.
            Select Case TrackBar_selectZone.Value
                Case 0
                    PicB_colorBackground.BackColor = Color.FromArgb(r, g, b)
                    template_background_Panel.BackColor = Color.FromArgb(r, g, b)
                Case 1
                    PicB_colorHeaderFooter.BackColor = Color.FromArgb(r, g, b)
                    template_header_Label.BackColor = Color.FromArgb(r, g, b)
                    template_footer_Label.BackColor = Color.FromArgb(r, g, b)
                Case 2
                    PicB_colorPage.BackColor = Color.FromArgb(r, g, b)
                    template_pageBg_Panel.BackColor = Color.FromArgb(r, g, b)
                    template_comment_Label.BackColor = Form_report.RGBalphaBlending(opacityCommentBackground, Color.FromArgb(r, g, b))
                Case 3
                    PicB_colorText.BackColor = Color.FromArgb(r, g, b)
                    template_header_Label.ForeColor = Color.FromArgb(r, g, b)
                    template_pageText_Label.ForeColor = Color.FromArgb(r, g, b)
                    template_comment_Label.ForeColor = Color.FromArgb(r, g, b)
                    template_footer_Label.ForeColor = Color.FromArgb(r, g, b)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loads a grid row whose cells 1 to 4 carry the background, header/footer, page and text
    ''' colors in Style.BackColor. Cell 1 also seeds r, g, b and the bars, because zone 0 is where
    ''' editing restarts. INDEX must be a valid row.
    ''' </summary>
    Private Sub UpdateColorsControlsWithProfileSelection(INDEX As Integer)
        With CtrlColor_profilesManager.DgridView_colors.Rows(INDEX)
            'initialise les controls avec les couleurs du profil en cours
            r = .Cells(1).Style.BackColor.R
            g = .Cells(1).Style.BackColor.G
            b = .Cells(1).Style.BackColor.B
            ' The fields are set before the bars, so each ValueChanged raised here repaints with
            ' the complete new color rather than a mix of old and new channels.
            TrackBarRed.Value = r
            TrackBarGreen.Value = g
            TrackBarBlue.Value = b
            TB_red.Text = r
            TB_green.Text = g
            TB_blue.Text = b
            'PictureBox for test color
            PicB_colorBackground.BackColor = .Cells(1).Style.BackColor
            PicB_colorHeaderFooter.BackColor = .Cells(2).Style.BackColor
            PicB_colorPage.BackColor = .Cells(3).Style.BackColor
            PicB_colorText.BackColor = .Cells(4).Style.BackColor
            'set Accurate preview
            template_background_Panel.BackColor = .Cells(1).Style.BackColor
            template_header_Label.BackColor = .Cells(2).Style.BackColor
            template_footer_Label.BackColor = .Cells(2).Style.BackColor
            template_pageBg_Panel.BackColor = .Cells(3).Style.BackColor
            template_comment_Label.BackColor = Form_report.RGBalphaBlending(opacityCommentBackground, .Cells(3).Style.BackColor)
            template_header_Label.ForeColor = .Cells(4).Style.BackColor
            template_comment_Label.ForeColor = .Cells(4).Style.BackColor
            template_footer_Label.ForeColor = .Cells(4).Style.BackColor
            template_pageText_Label.ForeColor = .Cells(4).Style.BackColor
        End With
    End Sub

    ''' <summary>
    ''' Loads the newly selected zone's current color into the fields and bars. Zone 3 reads the
    ''' text color from the page text label's ForeColor.
    ''' </summary>
    Private Sub TrackBar_selectZone_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar_selectZone.ValueChanged
        Select Case TrackBar_selectZone.Value
            Case 0
                r = template_background_Panel.BackColor.R
                g = template_background_Panel.BackColor.G
                b = template_background_Panel.BackColor.B
                ' The fields are assigned before the bars, so ValueChanged events raised here
                ' repaint the new zone with its own color instead of the previous zone's.
                TrackBarRed.Value = template_background_Panel.BackColor.R
                TrackBarGreen.Value = template_background_Panel.BackColor.G
                TrackBarBlue.Value = template_background_Panel.BackColor.B

            Case 1
                r = template_header_Label.BackColor.R
                g = template_header_Label.BackColor.G
                b = template_header_Label.BackColor.B
                TrackBarRed.Value = template_header_Label.BackColor.R
                TrackBarGreen.Value = template_header_Label.BackColor.G
                TrackBarBlue.Value = template_header_Label.BackColor.B
            Case 2
                r = template_pageBg_Panel.BackColor.R
                g = template_pageBg_Panel.BackColor.G
                b = template_pageBg_Panel.BackColor.B
                TrackBarRed.Value = template_pageBg_Panel.BackColor.R
                TrackBarGreen.Value = template_pageBg_Panel.BackColor.G
                TrackBarBlue.Value = template_pageBg_Panel.BackColor.B
            Case 3
                r = template_pageText_Label.ForeColor.R
                g = template_pageText_Label.ForeColor.G
                b = template_pageText_Label.ForeColor.B
                TrackBarRed.Value = template_pageText_Label.ForeColor.R
                TrackBarGreen.Value = template_pageText_Label.ForeColor.G
                TrackBarBlue.Value = template_pageText_Label.ForeColor.B

        End Select
        ' The text boxes are filled last from the bars; each change runs TextChanged, which
        ' reapplies the same color to the zone.
        TB_red.Text = TrackBarRed.Value
        TB_green.Text = TrackBarGreen.Value
        TB_blue.Text = TrackBarBlue.Value
    End Sub

    ''' <summary>
    ''' Clicking a swatch selects its zone; the resulting ValueChanged on TrackBar_selectZone loads
    ''' that zone's color for editing.
    ''' </summary>
    Private Sub ColorBoxes_Click(sender As Object, e As EventArgs) Handles PicB_colorText.Click, PicB_colorPage.Click, PicB_colorHeaderFooter.Click, PicB_colorBackground.Click
        Select Case sender.name
            Case PicB_colorBackground.Name
                TrackBar_selectZone.Value = 0
            Case PicB_colorHeaderFooter.Name
                TrackBar_selectZone.Value = 1
            Case PicB_colorPage.Name
                TrackBar_selectZone.Value = 2
            Case PicB_colorText.Name
                TrackBar_selectZone.Value = 3
        End Select
    End Sub

    ''' <summary>
    ''' Toggles between profile-list mode and RGB-edit mode; entering edit mode needs a checked
    ''' profile.
    ''' </summary>
    Private Sub Btn_userGroupsColors_Click(sender As Object, e As EventArgs) Handles Btn_userGroupsColors.Click
        If CtrlColor_profilesManager.Visible Then
            'Coche le profile en cours
            With CtrlColor_profilesManager.DgridView_colors
                Dim j As Integer
                ' Column 0 is a checkbox marking the active profile. The loop moves the current
                ' cell to the checked row, and to the last one if several are checked.
                For j = 0 To .Rows.Count - 1
                    If .Rows(j).Cells(0).Value = True Then
                        .CurrentCell = .Rows(j).Cells(0)
                    End If
                Next
            End With
            'Si le profile actuellement séléctionné est coché alors on pouera en changer
            If CtrlColor_profilesManager.DgridView_colors.CurrentRow.Cells(0).Value = True Then

                Btn_userGroupsColors.Text = textBtnColorsUser_groups
                Btn_deleteSave.Text = txtBtnDeleteSave.save 'Change this button value for the new token, save instead of delete
                GrpB_RGB.Visible = True
                GrpB_selectZone.Visible = True
                CtrlColor_profilesManager.Visible = False

            Else
                MsgBox(My.Resources.msgColorProfile_nothingSelected)
            End If
        Else
            Btn_userGroupsColors.Text = textBtnColorsUser_colors
            Btn_deleteSave.Text = txtBtnDeleteSave.delete

            GrpB_RGB.Visible = False
            GrpB_selectZone.Visible = False
            CtrlColor_profilesManager.Visible = True

            ' Returning to the list focuses the grid with no highlighted row, so the user picks a
            ' row anew.
            CtrlColor_profilesManager.DgridView_colors.Focus()
            CtrlColor_profilesManager.DgridView_colors.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Only rows that have a styled color cell and are not the checked profile load into the
    ''' editor. The zone resets to 0 and a snapshot is recorded so the load can be undone.
    ''' </summary>
    Private Sub DgridViewCellClick(sender As Object, e As EventArgs) Handles CtrlColor_profilesManager.DgridViewCellClick
        If CtrlColor_profilesManager.DgridView_colors.CurrentRow.Cells(1).HasStyle Then 'Si la ligne possède des données
            If CtrlColor_profilesManager.DgridView_colors.CurrentRow.Cells(0).Value = False Then
                UpdateColorsControlsWithProfileSelection(CtrlColor_profilesManager.DgridView_colors.CurrentRow.Index)
                TrackBar_selectZone.Value = 0
                SaveHistory()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current swatches as a new profile at the top with a default name from the
    ''' resources. It then rebuilds the grid, checks the new row and opens its name cell (column 5)
    ''' for editing.
    ''' </summary>
    Private Sub Btn_saveGroup_Click(sender As Object, e As EventArgs) Handles Btn_saveGroup.Click
        'Save custom colors
        Dim codeColorBackground, codeColorHeaderFooter, codeColorPage, codeColorText As String
        codeColorBackground = PicB_colorBackground.BackColor.ToArgb
        codeColorHeaderFooter = PicB_colorHeaderFooter.BackColor.ToArgb
        codeColorPage = PicB_colorPage.BackColor.ToArgb
        codeColorText = PicB_colorText.BackColor.ToArgb

        ' Stored format: four signed ARGB integers and the name, joined by "@"; for example,
        ' opaque white is stored as -1.
        Dim sStringColorsWithProfileName As String = codeColorBackground & "@" & codeColorHeaderFooter & "@" & codeColorPage & "@" & codeColorText & "@" & My.Resources.msgColorProfile_saveNewName

        ' Inserted at 0; the lines below treat grid row 0 as the new profile.
        My.SettingsReport.Default.sProfilesColorsList.Insert(0, sStringColorsWithProfileName)
        My.SettingsReport.Default.Save()

        ' actualisation du DataGrid
        CtrlColor_profilesManager.getRowsDgridView_colors()
        CtrlColor_profilesManager.DgridView_colors.Item(0, 0).Value = True
        Me.Refresh()
        CtrlColor_profilesManager.DgridView_colors.ClearSelection()
        'Lancement de la modification du nom du profile
        CtrlColor_profilesManager.DgridView_colors.CurrentCell = CtrlColor_profilesManager.DgridView_colors.Item(5, 0)
        CtrlColor_profilesManager.DgridView_colors.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' Delete removes a profile only while the profile list is showing and no name is being edited.
    ''' </summary>
    Private Sub DeleteProfileShortKey(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Shares the form's KeyDown event with the undo shortcut handler, and passes the
        ' KeyEventArgs on as plain EventArgs.
        If CtrlColor_profilesManager.Visible And Not CtrlColor_profilesManager.DgridView_colors.IsCurrentCellInEditMode And e.KeyData = Keys.Delete Then
            Btn_deleteSave_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' One button with two roles chosen by mode. With the list visible it deletes the current row's
    ''' profile; in edit mode it overwrites that profile with the swatch colors. Both need the
    ''' current row to be checked.
    ''' </summary>
    Private Sub Btn_deleteSave_Click(sender As Object, e As EventArgs) Handles Btn_deleteSave.Click
        If CtrlColor_profilesManager.DgridView_colors.CurrentRow.Cells(0).Value = True Then

            Dim rowCurrentDgridView_colors(3) As String
            With CtrlColor_profilesManager.DgridView_colors.CurrentRow
                rowCurrentDgridView_colors(0) = .Cells(1).Style.BackColor.ToArgb()
                rowCurrentDgridView_colors(1) = .Cells(2).Style.BackColor.ToArgb()
                rowCurrentDgridView_colors(2) = .Cells(3).Style.BackColor.ToArgb()
                rowCurrentDgridView_colors(3) = .Cells(4).Style.BackColor.ToArgb()
            End With
            ' Rebuilds the stored string from the row's cells so the settings entry can be found
            ' by exact text. This relies on the row colors and name matching what was saved.
            Dim sStringColors As String = rowCurrentDgridView_colors(0) & "@" & rowCurrentDgridView_colors(1) & "@" & rowCurrentDgridView_colors(2) & "@" & rowCurrentDgridView_colors(3) & "@" & CtrlColor_profilesManager.DgridView_colors.CurrentRow.Cells(5).Value


            Dim i, indexStringColorsList As Integer
            ' The last matching entry wins; if nothing matches, the index stays 0.
            For i = 0 To My.SettingsReport.Default.sProfilesColorsList.Count - 1
                If My.SettingsReport.Default.sProfilesColorsList(i) = sStringColors Then
                    indexStringColorsList = i
                End If
            Next

            If CtrlColor_profilesManager.Visible Then 'Mode supression
                If MessageBox.Show(My.Resources.msgColorProfile_confirmDelete, My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The entry is removed only in memory here; the settings are saved when the
                    ' form closes.
                    My.SettingsReport.Default.sProfilesColorsList.RemoveAt(indexStringColorsList)
                    CtrlColor_profilesManager.getRowsDgridView_colors()
                End If

            Else 'Mode Sauvegarde
                ' In edit mode the swatches hold the edited colors; the name and list position are
                ' kept from the current row.
                Dim codeColorBackground As String = PicB_colorBackground.BackColor.ToArgb
                Dim codeColorHeaderFooter As String = PicB_colorHeaderFooter.BackColor.ToArgb
                Dim codeColorPage As String = PicB_colorPage.BackColor.ToArgb
                Dim codeColorText As String = PicB_colorText.BackColor.ToArgb
                Dim sProfilesColorName As String = CtrlColor_profilesManager.DgridView_colors.CurrentRow.Cells(5).Value


                Dim sStringColorsWithProfileName As String = codeColorBackground & "@" & codeColorHeaderFooter & "@" & codeColorPage & "@" & codeColorText & "@" & sProfilesColorName
                My.SettingsReport.Default.sProfilesColorsList.Item(indexStringColorsList) = sStringColorsWithProfileName
                CtrlColor_profilesManager.getRowsDgridView_colors()
                ' The manager is hidden in this branch, so the click switches back to list mode.
                Btn_userGroupsColors.PerformClick()
            End If
        Else
            MsgBox(My.Resources.msgColorProfile_nothingSelected)
        End If
    End Sub
    Private Sub Btn_close_Click(sender As Object, e As EventArgs) Handles Btn_close.Click
        Close()
    End Sub

    ''' <summary>
    ''' Saves the settings and clears the history and color fields, so that state does not carry
    ''' into a later display.
    ''' </summary>
    Private Sub Form_color_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.SettingsReport.Default.Save()
        GrpB_RGB.Visible = True
        GrpB_selectZone.Visible = True

        _sHistoryColors.Clear()
        _iHistoryIndex = 0
        r = 0
        g = 0
        b = 0
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Takes the first snapshot once the form is shown, so undo can return to the starting colors.
    ''' Both history buttons stay disabled until a second snapshot exists.
    ''' </summary>
    Private Sub SaveHistory_Form_color_Shown() Handles Me.Shown
        SaveHistory()
        Btn_preview.Enabled = False
        Btn_next.Enabled = False
    End Sub

    ''' <summary>
    ''' Records one snapshot per finished drag or click rather than one per scroll step.
    ''' </summary>
    Private Sub SaveHistory_TrackBar_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBarRed.MouseUp, TrackBarGreen.MouseUp, TrackBarBlue.MouseUp, TrackBar_selectZone.MouseUp
        SaveHistory()
    End Sub

    Private Sub SaveHistory_TrackBar_KeyUp(sender As Object, e As KeyEventArgs) Handles TrackBarRed.KeyUp, TrackBarGreen.KeyUp, TrackBarBlue.KeyUp, TrackBar_selectZone.KeyUp
        ' Only the arrow keys record a snapshot; other keys that move a track bar do not.
        If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Or e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            SaveHistory()
        End If
    End Sub

    ''' <summary>
    ''' Only Backspace and Delete record a snapshot here; typed digits are not recorded by this
    ''' handler.
    ''' </summary>
    Private Sub SaveHistory_TextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles TB_red.KeyUp, TB_green.KeyUp, TB_blue.KeyUp
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            SaveHistory()
        End If
    End Sub


    Private Sub SaveHistory_Form_color_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Z steps to an older entry and Ctrl+Shift+Z steps to a newer one.
        If e.KeyData = (Keys.Z Or Keys.Control) Then
            Btn_preview_Click()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = (Keys.Z Or Keys.Shift Or Keys.Control) Then
            Btn_next_Click()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Older entries have higher indices because SaveHistory inserts at 0. The clamp keeps the step
    ''' on the oldest entry: with 5 entries and index 4, it is set to 3 and then increments back to
    ''' 4.
    ''' </summary>
    Private Sub Btn_preview_Click() Handles Btn_preview.Click
        If _iHistoryIndex >= _sHistoryColors.Count - 1 Then
            _iHistoryIndex = _sHistoryColors.Count - 2 ' tout a gauche, on doit pouvoir consulter que l'avant derniere iteration et pas la derniere configuration
        End If

        _iHistoryIndex += 1
        LoadHistory(_iHistoryIndex)
    End Sub

    ''' <summary>
    ''' Index 0 is the newest entry. A clamp to 1 makes the decrement land on 0, so the newest entry
    ''' stays reachable.
    ''' </summary>
    Private Sub Btn_next_Click() Handles Btn_next.Click
        If _iHistoryIndex <= 0 Then
            _iHistoryIndex = 1 'tout a droite, on ne peut figé l'index de l'historique dans cette direction, sinon on ne peut retourner aux étapes précedantes sauf de droite a gauche
        End If
        _iHistoryIndex -= 1 'Car droite vers gauche
        LoadHistory(_iHistoryIndex)
    End Sub

    Private Sub SaveHistory()
        ' index RR GG BB

        'Atenntion à l'ordre pour les infos de changement de couleur, l'ajout est à faire avéc 0, si 1 il y a un decalage, à moins d'adapter le LoadHistory
        _sHistoryColors.Insert(0, TrackBar_selectZone.Value & "#" & TB_red.Text & "#" & TB_green.Text & "#" & TB_blue.Text)


        ' Caps the history at 50 entries by dropping the oldest one, at the end of the list.
        If _sHistoryColors.Count > 50 Then
            _sHistoryColors.RemoveAt(_sHistoryColors.Count - 1)
        End If

        ' Undo becomes available once two snapshots exist; next is enabled only by LoadHistory.
        If Btn_preview.Enabled = False AndAlso _sHistoryColors.Count > 1 Then
            Btn_preview.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Setting the zone first loads that zone's color, then the text boxes overwrite the channels,
    ''' and each text change repaints the zone. None of these steps calls SaveHistory, so replaying
    ''' does not add entries.
    ''' </summary>
    Private Sub LoadHistory(INDEX As Integer)
        Dim values() As String
        values = Split(_sHistoryColors.Item(INDEX), "#")

        Me.TrackBar_selectZone.Value = CInt(values(0))
        Me.TB_red.Text = values(1)
        Me.TB_green.Text = values(2)
        Me.TB_blue.Text = values(3)
        ' Select Case takes the first match, so with a single entry (Count - 1 = 0) the oldest
        ' branch wins and preview is disabled.
        Select Case INDEX
            Case _sHistoryColors.Count - 1
                Btn_preview.Enabled = False
                Btn_next.Enabled = True
            Case 0
                Btn_preview.Enabled = True
                Btn_next.Enabled = False
            Case Else
                Btn_preview.Enabled = True
                Btn_next.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Index of the last loaded history entry; 0 is the newest.
    ''' </summary>
    Private _iHistoryIndex As Integer = 0
    Private _sHistoryColors As New List(Of String)

    ''' <summary>
    ''' Holds the two captions shared by Btn_deleteSave, filled by main at load.
    ''' </summary>
    Public Structure btnTxt
        Public delete, save As String

        Public Sub main()
            ' Reads through the default instance Form_groupsColor, not a passed reference. The
            ' text must hold the delete caption, then "@", then the save caption.
            With Form_groupsColor.Btn_deleteSave
                Dim values() As String
                values = Split(.Text, "@")
                delete = values(0)
                save = values(1)
            End With
        End Sub
    End Structure
    Private txtBtnDeleteSave As btnTxt
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Created with the form and added to Controls in Load; WithEvents lets the Handles clauses
    ''' bind its DgridViewCellClick event.
    ''' </summary>
    Public WithEvents CtrlColor_profilesManager As New CtrlColors
End Class
