' Handles the cup form's tabs and menus. Switching to the team or league tab rereads the season's
' data file to fill a sorted team list or league-wide result figures, and picking a team computes
' that team's own record from the same file. Every reader skips the header line and treats a line
' starting with "[" as a section header; only when its fourth ";" field is "final]" do the match
' lines after it count. Match lines carry home team, away team, home goals and away goals in
' fields 2 to 5, and the first empty line ends reading. The menu handlers open frmCL_add for a new
' or edited season, or frmInfo for match details, as modal dialogs, passing paths, language and a
' cup type derived from cup_name or cup_type. After an add, edit or delete they rerun
' ComboBox_name_SelectedIndexChanged to reload the form.
Partial Public Class frmCL
    Inherits System.Windows.Forms.Form

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Does nothing while once is False, so tab changes made before it is set leave the form
        ' untouched.
        If once = False Then Exit Sub
        ' Returning to the first tab hides both the group and the knockout match views through
        ' Hide_Match and Hide_knock_Match.
        If TabControl1.SelectedIndex = 0 Then Hide_Match() : Hide_knock_Match()

        ' copy records whether the current section of the data file is included; each reading loop
        ' resets it before starting.
        Dim copy As Boolean
        If TabControl1.SelectedIndex = 1 Then
            'team
            MenuItem_details.Enabled = False
            ' The team tab is cleared first, including the team combo box, so nothing stale
            ' remains when no season is chosen and the handler exits below.
            PictureBox_flag.Image = Nothing
            Label13.Text = ""
            Label14.Text = ""
            Label15.Text = ""
            Label16.Text = ""
            Label17.Text = ""
            Label18.Text = ""
            ComboBox_team.Items.Clear()
            If ComboBox_season.Text = "" Then Exit Sub
            ' ListBox1 serves as a duplicate-free collection: a name is added only if not already
            ' present, so a team seen in many matches appears once.
            ListBox1.Items.Clear()
            Cursor.Current = Cursors.WaitCursor
            copy = False
            Dim objReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
            strLine = objReader.ReadLine()
            strLine = objReader.ReadLine() 'first row is header and is jumped
            Do While Not strLine Is Nothing
                ' In VB, comparing a string with Nothing also matches an empty string, so a blank
                ' line ends reading just like end of file and never reaches Substring.
                If strLine = Nothing Then Exit Do
                ' A "[" line opens a section, and copy stays as set here for every match line
                ' until the next "[" line.
                If strLine.Substring(0, 1) = "[" Then
                    Dim temp_split = Split(strLine, ";")
                    If temp_split(3) = "final]" Then
                        copy = True
                    Else
                        copy = False
                    End If
                Else
                    If copy = True Then
                        Dim part_split = Split(strLine, ";")
                        If Not ListBox1.Items.Contains(part_split(2)) Then ListBox1.Items.Add(part_split(2))
                        If Not ListBox1.Items.Contains(part_split(3)) Then ListBox1.Items.Add(part_split(3))
                    End If
                End If
                strLine = objReader.ReadLine()
            Loop

            objReader.Close()

            ' all_teams is resized to the number of distinct names; with no teams the upper bound
            ' is -1, giving an empty array, so both loops below do nothing.
            ReDim Preserve all_teams(ListBox1.Items.Count - 1)
            For i = 0 To ListBox1.Items.Count - 1
                all_teams(i) = ListBox1.Items.Item(i)
            Next i
            ' Array.Sort uses the default string comparison, so the combo box lists teams
            ' alphabetically rather than in order of first appearance.
            Array.Sort(all_teams)
            For i = 0 To ListBox1.Items.Count - 1
                ComboBox_team.Items.Add(all_teams(i))
            Next i
            ' Selecting the first entry raises ComboBox_team_SelectedIndexChanged, which fills the
            ' team figures straight away.
            If ComboBox_team.Items.Count > 0 Then ComboBox_team.SelectedIndex = 0
            objReader.Close()
            Cursor.Current = Cursors.Default

        End If

        If TabControl1.SelectedIndex = 2 Then
            'league
            MenuItem_details.Enabled = False
            ' Labels are blanked before the season check, so an empty season leaves the league tab
            ' empty.
            Label_champ.Text = ""
            Label28.Text = ""
            Label29.Text = ""
            Label30.Text = ""
            Label31.Text = ""
            Label32.Text = ""
            Label33.Text = ""
            Label34.Text = ""
            If ComboBox_season.Text = "" Then Exit Sub
            Label_champ.Text = ComboBox_name.Text & " - " & ComboBox_season.Text
            Cursor.Current = Cursors.WaitCursor

            ' All league counters take the home side's view: a win means the home team scored
            ' more.
            Dim home_matches As Integer = 0
            Dim home_wins As Integer = 0
            Dim home_draws As Integer = 0
            Dim home_losts As Integer = 0
            Dim goals_total As Integer = 0
            Dim goals_home As Integer = 0
            Dim goals_away As Integer = 0
            copy = False
            Dim objReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
            strLine = objReader.ReadLine()
            strLine = objReader.ReadLine() 'first row is header and is jumped
            Do While Not strLine Is Nothing
                If strLine = Nothing Then Exit Do
                If strLine.Substring(0, 1) = "[" Then
                    Dim temp_split = Split(strLine, ";")
                    If temp_split(3) = "final]" Then
                        copy = True
                    Else
                        copy = False
                    End If
                Else
                    If copy = True Then
                        Dim part_split = Split(strLine, ";")
                        ' A match is counted unless both score fields hold the unplayed marker
                        ' "...".
                        If part_split(4) <> "..." Or part_split(5) <> "..." Then
                            home_matches = home_matches + 1
                            ' Fields 4 and 5 are home and away goals, and each counted match falls
                            ' into exactly one of win, draw or loss.
                            If CInt(part_split(4)) > CInt(part_split(5)) Then
                                home_wins = home_wins + 1
                            End If
                            If CInt(part_split(4)) = CInt(part_split(5)) Then home_draws = home_draws + 1
                            If CInt(part_split(4)) < CInt(part_split(5)) Then
                                home_losts = home_losts + 1
                            End If
                            goals_total = goals_total + CDbl(part_split(4)) + CDbl(part_split(5))
                            goals_home = goals_home + CDbl(part_split(4))
                            goals_away = goals_away + CDbl(part_split(5))
                        End If
                    End If
                End If
                strLine = objReader.ReadLine()
            Loop

            objReader.Close()
            ' With no counted matches every figure is shown as 0, which also keeps the divisions
            ' below from running with zero.
            If home_matches = 0 Then
                Label28.Text = home_matches
                Label29.Text = 0
                Label30.Text = 0
                Label31.Text = 0

                Label32.Text = 0
                Label33.Text = 0
                Label34.Text = 0
            Else
                Label28.Text = home_matches
                ' VB's / is floating-point division, so percentages keep decimals before rounding
                ' to two places; 7 home wins in 12 matches gives 7 * 100 / 12 = 58.333..., shown
                ' as "7 (58.33%)".
                Label29.Text = home_wins & " (" & Math.Round((home_wins * 100 / home_matches), 2) & "%)"
                Label30.Text = home_draws & " (" & Math.Round((home_draws * 100 / home_matches), 2) & "%)"
                Label31.Text = home_losts & " (" & Math.Round((home_losts * 100 / home_matches), 2) & "%)"
                ' Goal labels show the total followed by the average per match, e.g. 30 goals in
                ' 12 matches shows "30 (2.5)".
                Label32.Text = goals_total & " (" & Math.Round((goals_total / home_matches), 2) & ")"
                Label33.Text = goals_home & " (" & Math.Round((goals_home / home_matches), 2) & ")"
                Label34.Text = goals_away & " (" & Math.Round((goals_away / home_matches), 2) & ")"
            End If
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the selected team's record from the data file on every selection change, reading
    ''' the whole file once.
    ''' </summary>
    Private Sub ComboBox_team_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_team.SelectedIndexChanged
        Label13.Text = ""
        Label14.Text = ""
        Label15.Text = ""
        Label16.Text = ""
        Label17.Text = ""
        Label18.Text = ""
        Cursor.Current = Cursors.WaitCursor
        ' Only international cups show a flag, loaded from the images/flags folder under path_main
        ' using the lowercased team name plus ".gif"; club cups hide the picture box.
        If cup_type = "international" Then
            If ComboBox_team.Text <> "" Then
                PictureBox_flag.Visible = True
                PictureBox_flag.Image = New Bitmap(path_main & "/images/flags/" & ComboBox_team.Text.ToLower() & ".gif")
            End If
        Else
            PictureBox_flag.Visible = False
        End If

        Dim all_matches As Integer = 0
        Dim all_wins As Integer = 0
        Dim all_draws As Integer = 0
        Dim all_losts As Integer = 0
        Dim all_goals_in As Integer = 0
        Dim all_goals_out As Integer = 0
        Dim copy As Boolean = False
        Dim objReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        strLine = objReader.ReadLine()
        strLine = objReader.ReadLine() 'first row is header and is jumped
        Do While Not strLine Is Nothing
            If strLine = Nothing Then Exit Do
            If strLine.Substring(0, 1) = "[" Then
                Dim temp_split = Split(strLine, ";")
                If temp_split(3) = "final]" Then
                    copy = True
                Else
                    copy = False
                End If
            Else
                If copy = True Then
                    Dim part_split = Split(strLine, ";")
                    If part_split(4) <> "..." Or part_split(5) <> "..." Then
                        ' The team is matched on either side of a line, so each of its matches
                        ' counts once, with the away case mirroring the win and loss tests.
                        If part_split(2) = ComboBox_team.Text Then
                            all_matches = all_matches + 1
                            If CInt(part_split(4)) > CInt(part_split(5)) Then
                                all_wins = all_wins + 1
                            End If
                            If CInt(part_split(4)) = CInt(part_split(5)) Then all_draws = all_draws + 1
                            If CInt(part_split(4)) < CInt(part_split(5)) Then
                                all_losts = all_losts + 1
                            End If
                            ' all_goals_in gathers the selected team's own goals and all_goals_out
                            ' its opponents' goals, whichever side the team played.
                            all_goals_in = all_goals_in + CDbl(part_split(4))
                            all_goals_out = all_goals_out + CDbl(part_split(5))
                        End If
                        ' Worked example for team A: a line with home A, away B, score 2-1, and
                        ' one with home C, away A, score 0-3, give 2 matches, 2 wins, all_goals_in
                        ' 5 and all_goals_out 1.
                        If part_split(3) = ComboBox_team.Text Then
                            all_matches = all_matches + 1
                            If CInt(part_split(4)) < CInt(part_split(5)) Then
                                all_wins = all_wins + 1
                            End If
                            If CInt(part_split(4)) = CInt(part_split(5)) Then all_draws = all_draws + 1
                            If CInt(part_split(4)) > CInt(part_split(5)) Then
                                all_losts = all_losts + 1
                            End If
                            all_goals_in = all_goals_in + CDbl(part_split(5))
                            all_goals_out = all_goals_out + CDbl(part_split(4))
                        End If
                    End If
                End If
            End If
            strLine = objReader.ReadLine()
        Loop

        objReader.Close()
        ' Labels are filled from Label18 (matches) down to Label13, and a team with no counted
        ' matches shows zeros instead of dividing by zero.
        If all_matches = 0 Then
            Label18.Text = all_matches
            Label17.Text = 0
            Label16.Text = 0
            Label15.Text = 0
            Label14.Text = 0
            Label13.Text = 0
        Else
            Label18.Text = all_matches
            Label17.Text = all_wins & " (" & Math.Round((all_wins * 100 / all_matches), 2) & "%)"
            Label16.Text = all_draws & " (" & Math.Round((all_draws * 100 / all_matches), 2) & "%)"
            Label15.Text = all_losts & " (" & Math.Round((all_losts * 100 / all_matches), 2) & "%)"
            Label14.Text = all_goals_in & " (" & Math.Round((all_goals_in / all_matches), 2) & ")"
            Label13.Text = all_goals_out & " (" & Math.Round((all_goals_out / all_matches), 2) & ")"
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the new-season panel: the form returns to the first tab, and the team and league pages
    ''' and MenuItem3 stay off until Button_ok or Button_cancel restores them.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        TabControl1.SelectedIndex = 0
        TabPage_team.Visible = False
        TabPage_league.Visible = False
        ComboBox_cup_type_name.Enabled = True
        MenuItem3.Enabled = False
        TextBox_cup_name.Text = ""
        TextBox_season.Text = ""
        ' For a system opener the cup type follows cup_name ("cl" and "uc" pick index 0, "wc" and
        ' "ec" index 1) and is locked; any other cup_name leaves the selection as it was.
        If opener = "system" Then
            'cup_name = "cl" or "uc", "wc" or "ec"
            Select Case cup_name
                Case "cl"
                    ComboBox_cup_type_name.SelectedIndex = 0
                Case "uc"
                    ComboBox_cup_type_name.SelectedIndex = 0
                Case "wc"
                    ComboBox_cup_type_name.SelectedIndex = 1
                Case "ec"
                    ComboBox_cup_type_name.SelectedIndex = 1
            End Select
            ComboBox_cup_type_name.Enabled = False
        End If
        If opener = "user" Then
            ComboBox_cup_type_name.Enabled = True
        End If
        Panel_user.Visible = True
    End Sub

    ''' <summary>
    ''' Undoes the panel changes made by MenuItem4_Click without creating anything.
    ''' </summary>
    Private Sub Button_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        MenuItem3.Enabled = True
        TabPage_team.Visible = True
        TabPage_league.Visible = True
        Panel_user.Visible = False
    End Sub

    Private Sub Button_ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        ' Each required field is checked in turn, and the first empty one shows
        ' not_complete_message and stops.
        If TextBox_cup_name.Text = "" Then MsgBox(not_complete_message, MsgBoxStyle.Information) : Exit Sub
        If TextBox_season.Text = "" Then MsgBox(not_complete_message, MsgBoxStyle.Information) : Exit Sub
        If ComboBox_cup_type_name.Text = "" Then MsgBox(not_complete_message, MsgBoxStyle.Information) : Exit Sub

        ' Duplicate checks differ by opener: system cups look for an existing cup_name_season.txt
        ' in path_to_data, while user cups scan cups_info rows 0 to files_count - 1, comparing
        ' column 0 with the name and column 1 with the season.
        If opener = "system" Then
            If System.IO.File.Exists(path_to_data & "\" & cup_name & "_" & TextBox_season.Text & ".txt") Then MsgBox(season_exist_message, MsgBoxStyle.Information) : Exit Sub
        End If
        If opener = "user" Then
            For i = 1 To files_count
                If cups_info(i - 1, 0) = TextBox_cup_name.Text And cups_info(i - 1, 1) = TextBox_season.Text Then
                    MsgBox(season_exist_message, MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            Next i
        End If
        Cursor.Current = Cursors.WaitCursor

        ' A new frmCL_add is created for each use and gets all its settings before ShowDialog,
        ' because it is disposed right after.
        fCL_add = New frmCL_add
        fCL_add.Label_season_extended.Text = TextBox_cup_name.Text & " (" & TextBox_season.Text & ")"
        fCL_add.path_main = path_main
        fCL_add.file_to_edit = file_to_edit
        fCL_add.path_to_data = path_to_data
        fCL_add.opener = opener
        fCL_add.lang = lang
        fCL_add.cup_name = cup_name

        ' Same cup_name mapping as in MenuItem4_Click; for user cups, combo index 0 means clubs
        ' and any other index international.
        If opener = "system" Then
            Select Case cup_name
                Case "cl"
                    fCL_add.cup_type = "clubs"
                Case "uc"
                    fCL_add.cup_type = "clubs"
                Case "wc"
                    fCL_add.cup_type = "international"
                Case "ec"
                    fCL_add.cup_type = "international"
            End Select
        End If
        If opener = "user" Then
            If ComboBox_cup_type_name.SelectedIndex = 0 Then
                fCL_add.cup_type = "clubs"
            Else
                fCL_add.cup_type = "international"
            End If
        End If
        fCL_add.cup_name_to_write = TextBox_cup_name.Text
        fCL_add.season = TextBox_season.Text

        ' state "new" here and "edit" in MenuItem5_Click set apart the two uses of the same
        ' dialog.
        fCL_add.state = "new"
        ' The panel is closed and the pages restored before the modal dialog opens, so the form is
        ' back in its normal state however the dialog ends.
        Panel_user.Visible = False
        MenuItem3.Enabled = True
        TabPage_team.Visible = True
        TabPage_league.Visible = True
        fCL_add.ShowDialog()
        fCL_add.Dispose()
        ' Rerunning the cup-name handler reloads the form after the dialog closes.
        ComboBox_name_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Reset and reload sequence, used both for user selection and after each add, edit or delete:
    ''' panels are hidden, the cup form is cleared, Fill_Cups runs, then both match views are
    ''' hidden.
    ''' </summary>
    Private Sub ComboBox_name_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_name.SelectedIndexChanged
        If once = False Then Exit Sub
        Panel_playoff.Visible = False
        Panel_group.Visible = False
        ClearCupForm()
        Fill_Cups()
        Hide_Match()
        Hide_knock_Match()
    End Sub

    ''' <summary>
    ''' Edit and delete act on the loaded season, so each time the menu opens they are disabled
    ''' while ComboBox_season is empty.
    ''' </summary>
    Private Sub MenuItem3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Popup
        If ComboBox_season.Text = "" Then
            MenuItem5.Enabled = False
            MenuItem6.Enabled = False
        Else
            MenuItem5.Enabled = True
            MenuItem6.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the same dialog as Button_ok_Click, but for the season on screen, taking name and
    ''' season from the combo boxes.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Cursor.Current = Cursors.WaitCursor
        fCL_add = New frmCL_add
        fCL_add.Label_season_extended.Text = ComboBox_name.Text & " (" & ComboBox_season.Text & ")"
        fCL_add.path_main = path_main
        fCL_add.file_to_edit = file_to_edit
        fCL_add.path_to_data = path_to_data
        fCL_add.lang = lang
        fCL_add.cup_name = cup_name
        If opener = "system" Then
            Select Case cup_name
                Case "cl"
                    fCL_add.cup_type = "clubs"
                Case "uc"
                    fCL_add.cup_type = "clubs"
                Case "wc"
                    fCL_add.cup_type = "international"
                Case "ec"
                    fCL_add.cup_type = "international"
            End Select
        End If
        ' For a user cup, the cup_type already loaded is reused instead of the panel combo box.
        If opener = "user" Then
            fCL_add.cup_type = cup_type
        End If
        fCL_add.cup_name_to_write = ComboBox_name.Text
        fCL_add.season = ComboBox_season.Text
        fCL_add.state = "edit"
        Panel_user.Visible = False
        MenuItem3.Enabled = True
        TabPage_team.Visible = True
        TabPage_league.Visible = True
        fCL_add.ShowDialog()
        fCL_add.Dispose()
        ComboBox_name_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim msg As MsgBoxResult
        msg = MsgBox(delete_message, MsgBoxStyle.YesNo)
        ' Deletion runs only after the user answers Yes.
        If msg = MsgBoxResult.Yes Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            IO.File.Delete(path_to_data & "\" & file_to_edit)
            ' Any exception from deleting the copy under the details subfolder is swallowed, so
            ' the form still refreshes.
            Try
                IO.File.Delete(path_to_data & "\" & "details" & "\" & file_to_edit)
            Catch ex As Exception
            End Try
            ' The name list is emptied here, so the reload handler starts from an empty
            ' ComboBox_name.
            ComboBox_name.Items.Clear()
            ComboBox_name_SelectedIndexChanged(sender, e)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(delete_ok_message, MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens match details for whichever view is showing: the group panel when visible, otherwise
    ''' the knockout list.
    ''' </summary>
    Private Sub MenuItem_details_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_details.Click
        Cursor.Current = Cursors.WaitCursor
        Dim away_name As String
        Dim home_name As String
        Dim m_id As Integer
        If Panel_group.Visible = True Then
            'group
            home_name = Label_home_group.Text
            away_name = Label_away_group.Text
            ' match_group_number is read from index 1 upward, so the 0-based combo selection is
            ' shifted by one; the third entry reads match_group_number(3).
            m_id = CInt(match_group_number(ComboBox_match.SelectedIndex + 1))
        Else
            'playoff
            home_name = Label_home_playoff.Text
            away_name = Label_away_playoff.Text
            ' In the knockout view the match id comes from subitem 4 of the row at
            ' sel_knock_match.
            m_id = CInt(ListView_playoff.Items(sel_knock_match).SubItems(4).Text)
        End If
        f_info = New frmInfo

        ' cup_type is derived the same way as for frmCL_add.
        If opener = "system" Then
            'cup_name = "cl" or "uc", "wc" or "ec"
            Select Case cup_name
                Case "cl" : f_info.cup_type = "clubs"
                Case "uc" : f_info.cup_type = "clubs"
                Case "wc" : f_info.cup_type = "international"
                Case "ec" : f_info.cup_type = "international"
            End Select
        End If
        If opener = "user" Then
            f_info.cup_type = cup_type
        End If

        f_info.match_id = m_id
        f_info.path_main = path_main
        f_info.path_to_data = path_to_data
        f_info.lang = lang
        f_info.file_to_edit = file_to_edit
        f_info.Label_round.Text = ComboBox_round.Text
        f_info.count_matches = count_matches
        ' league_type and cup_name are fixed strings here, and champ_name joins cup name and
        ' season in the same "name (season)" form as the dialog titles.
        f_info.league_type = "user"
        f_info.cup_name = "cup"
        f_info.champ_name = ComboBox_name.Text & " (" & ComboBox_season.Text & ")"
        f_info.ShowDialog()
        f_info.Dispose()
    End Sub

End Class
