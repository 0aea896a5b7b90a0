' Reads cup data files from the data folder and lets the user browse a cup by name, season and
' round, showing a knockout match list or a group's fixtures with a computed standings table.
' Fill_Cups reads the first line of every .txt file into cups_info, and Fill_Seasons filters that
' by the chosen name. GetRoundNames reads the bracketed round headers of file_to_edit into
' ComboBox_round and rounds_array. ChangeRound reads only the lines between the selected round's
' header and the next one, filling ListView_playoff for "playoff" rounds or the Groups DataSet for
' "group" rounds. Fill_table then totals result_table, Sort_Table orders it, and ListView_group
' shows it.
Imports System.IO

Partial Public Class frmCL
    Inherits System.Windows.Forms.Form

    Private Sub MenuItem_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the group-round match controls and enables the details menu; the two flag boxes appear
    ''' only when cup_type is "international", and any other value hides them.
    ''' </summary>
    Private Sub Show_Match()
        Label_home_group.Visible = True
        Label_away_group.Visible = True
        NumericUpDown1.Visible = True
        NumericUpDown2.Visible = True
        PictureBox1.Visible = True
        PictureBox2.Visible = True
        MenuItem_details.Enabled = True
        If cup_type = "international" Then
            PictureBox_home_flag_group.Visible = True
            PictureBox_away_flag_group.Visible = True
        Else
            PictureBox_home_flag_group.Visible = False
            PictureBox_away_flag_group.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Knockout counterpart of Show_Match, with the same cup_type rule for the playoff flag boxes.
    ''' </summary>
    Private Sub Show_knock_Match()
        Label_home_playoff.Visible = True
        Label_away_playoff.Visible = True
        NumericUpDown3.Visible = True
        NumericUpDown4.Visible = True
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        MenuItem_details.Enabled = True
        If cup_type = "international" Then
            PictureBox_home_flag_playoff.Visible = True
            PictureBox_away_flag_playoff.Visible = True

        Else
            PictureBox_home_flag_playoff.Visible = False
            PictureBox_away_flag_playoff.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Besides hiding the controls, this clears both flag images, so a later Show_Match shows empty
    ''' flag boxes until new images are assigned. MenuItem_details is shared with the knockout
    ''' controls, so hiding either set disables the menu.
    ''' </summary>
    Private Sub Hide_Match()
        Label_home_group.Visible = False
        Label_away_group.Visible = False
        NumericUpDown1.Visible = False
        NumericUpDown2.Visible = False
        PictureBox1.Visible = False
        PictureBox2.Visible = False
        MenuItem_details.Enabled = False
        PictureBox_home_flag_group.Image = Nothing
        PictureBox_away_flag_group.Image = Nothing
    End Sub

    ''' <summary>
    ''' Knockout counterpart of Hide_Match; it also disables the shared details menu and clears the
    ''' playoff flag images.
    ''' </summary>
    Private Sub Hide_knock_Match()
        Label_home_playoff.Visible = False
        Label_away_playoff.Visible = False
        NumericUpDown3.Visible = False
        NumericUpDown4.Visible = False
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        MenuItem_details.Enabled = False
        PictureBox_home_flag_playoff.Image = Nothing
        PictureBox_away_flag_playoff.Image = Nothing
    End Sub

    ''' <summary>
    ''' Empties the round list and hides both match-control sets; rounds_array and the other
    ''' form-level tables are left as they are.
    ''' </summary>
    Private Sub ClearCupForm()
        ComboBox_round.Items.Clear()
        Hide_Match()
        Hide_knock_Match()
    End Sub

    ''' <summary>
    ''' Builds cups_info with one row per data file: column 0 holds the first field of the file's
    ''' first line, column 1 the second, column 2 the bare file name and column 3 the third field.
    ''' Every file's first line needs at least three ";"-separated fields, or the indexing below
    ''' throws. With no files the arrays are empty and both combos stay unfilled.
    ''' </summary>
    Private Sub Fill_Cups()
        Dim objReader_cup As StreamReader
        ' GetFiles returns full paths, so the directory part is stripped below before sorting.
        Dim files_array() As String = IO.Directory.GetFiles(path_to_data & "\", "*.txt")
        ' With zero files this declares an upper bound of -1, which gives an empty array.
        Dim temp_file_array(files_array.Length - 1) As String
        Dim file_to_open() As String
        Dim temp_line As String
        Dim temp_array() As String
        Dim i As Integer

        ' Keeps only the text after the last "\"; for example, "...\data\a.txt" splits into parts
        ' whose last element is "a.txt".
        For i = 1 To files_array.Length
            file_to_open = Split(files_array(i - 1), "\", , CompareMethod.Binary)
            temp_file_array(i - 1) = file_to_open(file_to_open.Length - 1)
        Next

        ' Sorting by file name fixes the row order of cups_info, and that order is the order in
        ' which names and seasons are added to the combos.
        Array.Sort(temp_file_array)
        ' Columns 0 to 3 match the four values stored per file below.
        ReDim cups_info(temp_file_array.Length - 1, 3)

        For i = 1 To temp_file_array.Length
            ' Only the first line of each file is read here; the rest is read later through
            ' file_to_edit.
            objReader_cup = New StreamReader(path_to_data & "\" & temp_file_array(i - 1))
            temp_line = objReader_cup.ReadLine
            temp_array = Split(temp_line, ";", , CompareMethod.Binary)
            cups_info(i - 1, 0) = temp_array(0)
            cups_info(i - 1, 1) = temp_array(1)
            cups_info(i - 1, 2) = temp_file_array(i - 1)
            cups_info(i - 1, 3) = temp_array(2)
            objReader_cup.Close()
        Next

        For i = 1 To temp_file_array.Length
            ' Several files can share a cup name (one per season), so each name is added once.
            If Not ComboBox_name.Items.Contains(cups_info(i - 1, 0)) Then
                ComboBox_name.Items.Add(cups_info(i - 1, 0))
            End If
        Next

        ' With a single cup name it is selected at once, so the user need not pick it.
        If ComboBox_name.Items.Count = 1 Then
            ComboBox_name.SelectedIndex = 0
        End If

        ' files_count records how many rows of cups_info Fill_Seasons has to scan.
        files_count = temp_file_array.Length
        Fill_Seasons()
    End Sub

    ''' <summary>
    ''' Lists each distinct season (column 1) among the cups_info rows whose name equals the name
    ''' combo's current text, in cups_info order.
    ''' </summary>
    Private Sub Fill_Seasons()
        ComboBox_season.Items.Clear()
        For i = 1 To files_count
            If cups_info(i - 1, 0) = ComboBox_name.Text Then
                If Not ComboBox_season.Items.Contains(cups_info(i - 1, 1)) Then
                    ComboBox_season.Items.Add(cups_info(i - 1, 1))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes two passes over file_to_edit. The first adds each header's first field to
    ''' ComboBox_round; the second stores all four fields in rounds_array. A header such as
    ''' "[R1;group;x;y]" loses its first and last characters to become "R1;group;x;y" before
    ''' splitting. Reading stops at end of file, or at the first blank line, because Nothing and an
    ''' empty line both compare equal to vbNullString.
    ''' </summary>
    Private Sub GetRoundNames()
        Dim round_name As String
        Dim temp_array() As String
        Dim i As Integer
        Dim objReader As New StreamReader(path_to_data & "\" & file_to_edit)
        Dim temp_line As String = objReader.ReadLine

        Do While temp_line <> vbNullString
            ' The loop test has already excluded empty lines, so taking the first character is
            ' always possible here.
            If temp_line.Substring(0, 1) = "[" Then
                round_name = temp_line.Substring(1, temp_line.Length - 2)
                temp_array = round_name.Split(";")
                ComboBox_round.Items.Add(temp_array(0))
            End If
            temp_line = objReader.ReadLine
        Loop

        objReader.Close()
        ' The array gets Count + 1 rows; row 0 stays unused, so round row k matches combo index k
        ' - 1, which is why ChangeRound adds 1 to SelectedIndex.
        ReDim rounds_array(ComboBox_round.Items.Count, 3)
        ' The second pass reopens the file to fill the rows, starting at row 1; every header must
        ' have at least four fields.
        objReader = New StreamReader(path_to_data & "\" & file_to_edit)
        temp_line = objReader.ReadLine
        i = 1
        Do While temp_line <> vbNullString
            If temp_line.Substring(0, 1) = "[" Then
                round_name = temp_line.Substring(1, temp_line.Length - 2)
                temp_array = round_name.Split(";")
                rounds_array(i, 0) = temp_array(0)
                rounds_array(i, 1) = temp_array(1)
                rounds_array(i, 2) = temp_array(2)
                rounds_array(i, 3) = temp_array(3)
                i += 1
            End If
            temp_line = objReader.ReadLine
        Loop
        objReader.Close()
    End Sub

    ''' <summary>
    ''' Shows the selected round. The round's rebuilt header text is the start marker, and the next
    ''' round's header is the stop marker. For the last round the stop marker is Nothing, so reading
    ''' runs to end of file or to the first blank line. Match lines are split on ";" and their
    ''' fields 0 to 5 are used.
    ''' </summary>
    Private Sub ChangeRound()
        If ComboBox_round.SelectedIndex < 0 Then Exit Sub

        Dim temp_line As String
        Dim next_round As String
        Dim next_match_group As String
        Dim this_match_group As String
        Dim this_round As String
        Dim objReader As StreamReader
        Dim temp_array() As String
        Dim play_date As String
        Dim newrow As DataRow
        Dim i As Integer

        ' Stays False until a playoff list has been filled below.
        lv_playoff_active = False

        Hide_Match()
        Hide_knock_Match()
        Panel_group.Visible = False
        Panel_playoff.Visible = False

        ' Field 1 of the header is the round type; only "playoff" and "group" lead to any display.
        matchtype_name = rounds_array(ComboBox_round.SelectedIndex + 1, 1)

        If matchtype_name = "playoff" Then
            ListView_playoff.Items.Clear()
            Dim currentItem As ListViewItem
            Dim currentSubItem As ListViewItem.ListViewSubItem
            ' Rebuilds the header without brackets; the brackets are added back when the file is
            ' searched for the exact line.
            this_match_group = rounds_array(ComboBox_round.SelectedIndex + 1, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 3)
            If (ComboBox_round.SelectedIndex + 1) <> ComboBox_round.Items.Count Then
                next_match_group = "[" & rounds_array(ComboBox_round.SelectedIndex + 2, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 3) & "]"
            Else
                next_match_group = Nothing
            End If

            objReader = New StreamReader(path_to_data & "\" & file_to_edit)
            temp_line = objReader.ReadLine
            ' Skips every line up to and including the round's header; the next read is the
            ' round's first match line.
            Do While temp_line <> "[" & this_match_group & "]"
                temp_line = objReader.ReadLine
            Loop

            temp_line = objReader.ReadLine

            ' Each match line becomes one row: date (field 1), field 2, score, field 3, field 0.
            ' For example, "7;12.03;A;B;2;1" gives "12.03 | A | 2-1 | B | 7". When field 3 is
            ' "...", the score shows as "...-...".
            Do While temp_line <> next_match_group
                temp_array = Split(temp_line, ";", , CompareMethod.Binary)
                play_date = temp_array(1)
                currentItem = New ListViewItem(play_date)
                ListView_playoff.Items.Add(currentItem)

                currentSubItem = New ListViewItem.ListViewSubItem
                currentSubItem.Text = temp_array(2)
                currentItem.SubItems.Add(currentSubItem)

                currentSubItem = New ListViewItem.ListViewSubItem
                If temp_array(3) <> "..." Then
                    currentSubItem.Text = temp_array(4) & "-" & temp_array(5)
                Else
                    currentSubItem.Text = "...-..."
                End If
                currentItem.SubItems.Add(currentSubItem)
                currentSubItem = New ListViewItem.ListViewSubItem
                currentSubItem.Text = temp_array(3)
                currentItem.SubItems.Add(currentSubItem)

                currentSubItem = New ListViewItem.ListViewSubItem
                currentSubItem.Text = temp_array(0)
                currentItem.SubItems.Add(currentSubItem)


                temp_line = objReader.ReadLine
            Loop
            objReader.Close()

            ' Keeps the match controls hidden, since the new list has no selected match yet.
            Hide_knock_Match()

            lv_playoff_active = True
            Panel_playoff.Visible = True
        End If


        ' Group rounds are read into a DataSet that Fill_table later uses for the standings.
        If matchtype_name = "group" Then
            this_match_group = rounds_array(ComboBox_round.SelectedIndex + 1, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 3)
            If (ComboBox_round.SelectedIndex + 1) <> ComboBox_round.Items.Count Then
                next_match_group = "[" & rounds_array(ComboBox_round.SelectedIndex + 2, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 3) & "]"
            Else
                next_match_group = Nothing
            End If
            ' Groups is rebuilt for every round. Fill_table reads its five string columns by
            ' position (0 home, 1 away, 2 and 3 results, 4 date), so the column order here must
            ' stay as it is.
            Groups = New DataSet
            Dim tmp_dt As New DataTable()
            Dim column As DataColumn

            'Add five columns
            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "home_team"
            tmp_dt.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "away_team"
            tmp_dt.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "home_res"
            tmp_dt.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "away_res"
            tmp_dt.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "play_date"
            tmp_dt.Columns.Add(column)

            Groups.Tables.Add(tmp_dt)


            objReader = New StreamReader(path_to_data & "\" & file_to_edit)
            temp_line = objReader.ReadLine
            Do While temp_line <> "[" & this_match_group & "]"
                temp_line = objReader.ReadLine
            Loop

            ' ListBox1 collects the distinct team names in order of first appearance, and
            ' ComboBox_match gets one readable entry per match line.
            ListBox1.Items.Clear()
            ComboBox_match.Items.Clear()
            temp_line = objReader.ReadLine
            i = 1

            Do While temp_line <> next_match_group
                temp_array = Split(temp_line, ";", , CompareMethod.Binary)
                ' A team appears in several fixtures, so each name is added only once.
                If Not ListBox1.Items.Contains(temp_array(2)) Then
                    ListBox1.Items.Add(temp_array(2))
                End If
                If Not ListBox1.Items.Contains(temp_array(3)) Then
                    ListBox1.Items.Add(temp_array(3))
                End If
                ' An unplayed match has "..." as its result; for example, "7;12.03;A;B;2;1" is
                ' listed as "12.03: A 2-1 B".
                If temp_array(4) <> "..." Then
                    ComboBox_match.Items.Add(temp_array(1) & ": " & temp_array(2) & " " & temp_array(4) & "-" & temp_array(5) & " " & temp_array(3))
                Else
                    ComboBox_match.Items.Add(temp_array(1) & ": " & temp_array(2) & " ...-... " & temp_array(3))
                End If
                ' Grows the array by one slot per match, leaving slot 0 unused, so slot i holds
                ' field 0 of the i-th match, which is ComboBox_match index i - 1.
                ReDim Preserve match_group_number(i)
                match_group_number(i) = temp_array(0)

                ' The table starts empty for each round, so the row just added is always at index
                ' i - 1, and the writes below fill it.
                newrow = Groups.Tables(0).NewRow
                Groups.Tables(0).Rows.Add(newrow)
                Groups.Tables(0).Rows.Item(i - 1).Item(0) = temp_array(2)
                Groups.Tables(0).Rows.Item(i - 1).Item(1) = temp_array(3)
                Groups.Tables(0).Rows.Item(i - 1).Item(2) = temp_array(4)
                Groups.Tables(0).Rows.Item(i - 1).Item(3) = temp_array(5)
                Groups.Tables(0).Rows.Item(i - 1).Item(4) = temp_array(1)
                i += 1
                temp_line = objReader.ReadLine
            Loop
            ' count_teams and count_matches set the loop bounds in Fill_table and Sort_Table.
            count_teams = ListBox1.Items.Count
            count_matches = Groups.Tables(0).Rows.Count

            objReader.Close()
            ' Only slots 1 to count are filled here and slot 0 is left empty; because nulls sort
            ' first, Array.Sort leaves the names in alphabetical order in slots 1 to count_teams.
            ReDim Preserve team_eng(ListBox1.Items.Count)
            For i = 1 To ListBox1.Items.Count
                team_eng(i) = ListBox1.Items(i - 1)
            Next
            Array.Sort(team_eng)

            ListView_group.Items.Clear()
            Fill_table()

            Panel_group.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Sets fonts and the arrow images (ImageList1 entries 0 and 2) for both match sets, loads the
    ''' cup list, and starts with both match-control sets hidden.
    ''' </summary>
    Private Sub frmCL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView_group.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        ListView_playoff.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        ComboBox_season.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        ComboBox_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        ComboBox_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        ComboBox_team.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        ComboBox_match.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)

        PictureBox1.Image = ImageList1.Images(0)
        PictureBox2.Image = ImageList1.Images(2)
        PictureBox3.Image = ImageList1.Images(0)
        PictureBox4.Image = ImageList1.Images(2)

        MenuItem_details.Text = details_menu


        Fill_Cups()

        Hide_Match()
        Hide_knock_Match()

        once = True
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' For each team in team_eng, scans every match row and adds up played, won, drawn, lost, goals
    ''' for, goals against and points (3 for a win, 1 for a draw). Results go into result_table
    ''' columns 1 to 8, which are then sorted and shown. For example, the row "A, B, 2, 1" gives A
    ''' one win, 3 points and goals 2-1, and gives B one loss and goals 1-2.
    ''' </summary>
    Private Sub Fill_table()
        Cursor.Current = Cursors.WaitCursor

        Dim team_name As String
        Dim count_played, count_won, count_lost, count_draw, count_goal_for, count_goal_against, count_points As Integer
        Dim match_counter As Integer
        Dim newITEM As System.Windows.Forms.ListViewItem
        Dim newSUBITEM As System.Windows.Forms.ListViewItem.ListViewSubItem

        For i = 1 To count_teams
            team_name = team_eng(i)
            count_played = 0
            count_won = 0
            count_lost = 0
            count_draw = 0
            count_goal_for = 0
            count_goal_against = 0
            count_points = 0

            For j = 1 To count_matches
                ' A row counts only when the team plays in it and its home result is not "...";
                ' the results must then be numeric for Convert.ToInt32.
                If (Groups.Tables(0).Rows(j - 1).Item(0) = team_name Or Groups.Tables(0).Rows(j - 1).Item(1) = team_name) And Groups.Tables(0).Rows(j - 1).Item(2) <> "..." Then
                    count_played = count_played + 1

                    If Groups.Tables(0).Rows(j - 1).Item(0) = team_name Then
                        If Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2)) > Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3)) Then
                            count_won = count_won + 1
                            count_points = count_points + 3
                        End If
                        If Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2)) < Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3)) Then
                            count_lost = count_lost + 1
                        End If
                        If Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2)) = Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3)) Then
                            count_draw = count_draw + 1
                            count_points = count_points + 1
                        End If
                        count_goal_for = count_goal_for + Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2))
                        count_goal_against = count_goal_against + Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3))
                    End If

                    ' For the away team, the comparisons and goal columns are mirrored: its goals
                    ' for come from column 3 and its goals against from column 2.
                    If Groups.Tables(0).Rows(j - 1).Item(1) = team_name Then
                        If Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2)) < Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3)) Then
                            count_won = count_won + 1
                            count_points = count_points + 3
                        End If
                        If Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2)) > Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3)) Then
                            count_lost = count_lost + 1
                        End If
                        If Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2)) = Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3)) Then
                            count_draw = count_draw + 1
                            count_points = count_points + 1
                        End If
                        count_goal_for = count_goal_for + Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(3))
                        count_goal_against = count_goal_against + Convert.ToInt32(Groups.Tables(0).Rows(j - 1).Item(2))
                    End If


                End If
            Next

            result_table(i, 1) = team_name
            result_table(i, 2) = count_played.ToString
            result_table(i, 3) = count_won.ToString
            result_table(i, 4) = count_draw.ToString
            result_table(i, 5) = count_lost.ToString
            result_table(i, 6) = count_goal_for.ToString
            result_table(i, 7) = count_goal_against.ToString
            result_table(i, 8) = count_points.ToString

        Next

        Sort_Table()

        ' Flags are cleared and re-added in sorted table order, so image index i - 1 belongs to
        ' table row i.
        If cup_type = "international" Then
            ListView_group.SmallImageList = ImageList_flags
            ImageList_flags.Images.Clear()
        End If

        For i = 1 To count_teams

            ' Rows are built only for the "clubs" and "international" cup types; international
            ' rows also get a flag loaded from images/flags/ under path_main, named after the
            ' lowercased team name plus ".gif".
            If cup_type = "clubs" Then
                newITEM = New ListViewItem(result_table(i, 1))
                ListView_group.Items.Add(newITEM)
            End If

            If cup_type = "international" Then
                ImageList_flags.Images.Add(New Bitmap(path_main & "/images/flags/" & result_table(i, 1).ToLower & ".gif"))
                newITEM = New ListViewItem(result_table(i, 1))
                newITEM.ImageIndex = i - 1
                ListView_group.Items.Add(newITEM)
            End If

            newSUBITEM = New ListViewItem.ListViewSubItem
            newSUBITEM.Text = result_table(i, 2)
            newITEM.SubItems.Add(newSUBITEM)

            newSUBITEM = New ListViewItem.ListViewSubItem
            newSUBITEM.Text = result_table(i, 3)
            newITEM.SubItems.Add(newSUBITEM)

            newSUBITEM = New ListViewItem.ListViewSubItem
            newSUBITEM.Text = result_table(i, 4)
            newITEM.SubItems.Add(newSUBITEM)

            newSUBITEM = New ListViewItem.ListViewSubItem
            newSUBITEM.Text = result_table(i, 5)
            newITEM.SubItems.Add(newSUBITEM)

            newSUBITEM = New ListViewItem.ListViewSubItem
            ' Goals are shown as "for-against" in one column.
            newSUBITEM.Text = result_table(i, 6) & "-" & result_table(i, 7)
            newITEM.SubItems.Add(newSUBITEM)

            newSUBITEM = New ListViewItem.ListViewSubItem
            newSUBITEM.Text = result_table(i, 8)
            newITEM.SubItems.Add(newSUBITEM)
        Next

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sorts rows 1 to count_teams of result_table by selection sort: points descending, then goal
    ''' difference (column 6 minus 7), then goals scored. Each pass finds the best remaining row and
    ''' swaps it into position i. For example, with points 4, 6 and 4, the first pass picks row 2
    ''' and swaps it with row 1.
    ''' </summary>
    Public Sub Sort_Table()

        Dim max_point As Short
        Dim i As Integer
        Dim j As Integer
        Dim max_one As Integer

        ' Untyped scratch array; only row 1, columns 1 to 8, is used as the swap buffer.
        Dim arr_result_table(1, 8)

        For i = 1 To count_teams
            max_point = Convert.ToInt16(result_table(i, 8))
            max_one = i

            For j = i To count_teams
                If Convert.ToInt16(result_table(j, 8)) > max_point Then
                    max_point = Convert.ToInt16(result_table(j, 8))
                    max_one = j
                End If
                ' This tie test also runs right after a new maximum is taken, but then it compares
                ' row j with itself and changes nothing.
                If Convert.ToInt16(result_table(j, 8)) = max_point Then
                    If Convert.ToInt16(result_table(j, 6)) - Convert.ToInt16(result_table(j, 7)) > Convert.ToInt16(result_table(max_one, 6)) - Convert.ToInt16(result_table(max_one, 7)) Then
                        max_point = Convert.ToInt16(result_table(j, 8))
                        max_one = j
                    End If
                    If Convert.ToInt16(result_table(j, 6)) - Convert.ToInt16(result_table(j, 7)) = Convert.ToInt16(result_table(max_one, 6)) - Convert.ToInt16(result_table(max_one, 7)) _
                    Then
                        If Convert.ToInt16(result_table(j, 6)) > Convert.ToInt16(result_table(max_one, 6)) Then
                            max_point = Convert.ToInt16(result_table(j, 8))
                            max_one = j
                        End If
                    End If
                End If
            Next

            ' Swaps row i with the best row through the buffer; when max_one equals i the swap
            ' leaves the row unchanged.
            arr_result_table(1, 1) = result_table(i, 1)
            arr_result_table(1, 2) = result_table(i, 2)
            arr_result_table(1, 3) = result_table(i, 3)
            arr_result_table(1, 4) = result_table(i, 4)
            arr_result_table(1, 5) = result_table(i, 5)
            arr_result_table(1, 6) = result_table(i, 6)
            arr_result_table(1, 7) = result_table(i, 7)
            arr_result_table(1, 8) = result_table(i, 8)

            result_table(i, 1) = result_table(max_one, 1)
            result_table(i, 2) = result_table(max_one, 2)
            result_table(i, 3) = result_table(max_one, 3)
            result_table(i, 4) = result_table(max_one, 4)
            result_table(i, 5) = result_table(max_one, 5)
            result_table(i, 6) = result_table(max_one, 6)
            result_table(i, 7) = result_table(max_one, 7)
            result_table(i, 8) = result_table(max_one, 8)

            result_table(max_one, 1) = arr_result_table(1, 1)
            result_table(max_one, 2) = arr_result_table(1, 2)
            result_table(max_one, 3) = arr_result_table(1, 3)
            result_table(max_one, 4) = arr_result_table(1, 4)
            result_table(max_one, 5) = arr_result_table(1, 5)
            result_table(max_one, 6) = arr_result_table(1, 6)
            result_table(max_one, 7) = arr_result_table(1, 7)
            result_table(max_one, 8) = arr_result_table(1, 8)

        Next

    End Sub

End Class
