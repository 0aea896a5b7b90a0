' Shows football league tables, fixtures, per-team and league statistics from text data files, and
' writes edited results back to them. Fill_Champs scans the data folder and builds champs_info,
' and choosing a championship and then a season picks the file. Teams_load, LoadData and
' Fill_table then run in that order, because each needs the counts or rows the previous one set.
' Every view (table, tours, team, league stats) reads the shared DataSet dsGr, whose rows follow
' the file's calendar order. Saving a result rebuilds the calendar from dsGr and overwrites the
' file, and the add, edit, delete and options dialogs are followed by a full reload of the
' championship list.
Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Most arrays here (team_eng, result_table, lines_before, calendar_lines) are used from index 1,
''' so index 0 is left empty and loops run from 1 to the count.
''' </summary>
Public Class frmLeague

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Country of the current championship, matched against column 0 of champs_info, not the
    ''' championship's own name. Callers may preset it so that Fill_Champs can preselect that
    ''' country for system leagues.
    ''' </summary>
    Public champ_name As String
    Public path_main As String
    ''' <summary>
    ''' Expected to be "system" or "user". It picks the data folder, the emblem image and whether
    ''' Fill_Champs preselects a championship.
    ''' </summary>
    Public league_type As String
    ''' <summary>
    ''' Localised texts set by the caller: the details menu caption, the two ComboBox3 choices, the
    ''' points suffix and the delete prompts.
    ''' </summary>
    Public details_menu As String
    Public lang As String
    Public item_matches As String
    Public item_stat As String
    Public lang_pts As String
    Public note_message As String
    Public delete_message As String
    Public delete_ok_message As String
    ''' <summary>
    ''' Set to True only at the end of frmLeague_Load. Until then
    ''' ComboBox_champs_SelectedIndexChanged does nothing, so the selection that Fill_Champs makes
    ''' during load does not clear the form.
    ''' </summary>
    Private once As Boolean
    Private cc As Boolean
    Private is_empty As Boolean = False
    ''' <summary>
    ''' When True, the next Fill_Champs call skips preselection and season filling; Fill_Champs then
    ''' resets it to False.
    ''' </summary>
    Private after_delete As Boolean = False
    Private path_to_data As String
    Private season As String
    Private file_to_load As String
    Private champ_country As String
    Private name_of_champ As String
    ''' <summary>
    ''' One row per data file with four columns: country, championship name, season and file name.
    ''' It is resized by Fill_Champs, and Files_count holds its row count.
    ''' </summary>
    Private champs_info(0, 0) As String
    Private Files_count As Integer
    Private count_matches As Integer
    ''' <summary>
    ''' Both are derived from the team count n in Teams_load: count_matches = n*(n-1) and
    ''' count_tours = 2*(n-1), so every team plays every other team home and away.
    ''' </summary>
    Private count_teams As Integer
    Private count_tours As Integer
    ''' <summary>
    ''' Row index in dsGr of the match currently shown in the edit controls. It is set from rws in
    ''' ListView2_SelectedIndexChanged.
    ''' </summary>
    Private match As Integer
    ''' <summary>
    ''' Points per win, draw and loss, read from the key=value fields 3 to 5 of the file's first
    ''' line.
    ''' </summary>
    Private wins_points As Integer
    Private draws_points As Integer
    Private losses_points As Integer
    ''' <summary>
    ''' Holds one table whose row k-1 mirrors calendar line k of the loaded file. Its columns are
    ''' team1, team2, res1, res2, date, tour and match_number, all strings, and "..." in res1 means
    ''' not played.
    ''' </summary>
    Private dsGr As DataSet
    ''' <summary>
    ''' For a team j from 1 upward, (j,0) is its name and (j,1) its start points as read from the
    ''' file.
    ''' </summary>
    Private team_eng(50, 1) As String
    ''' <summary>
    ''' Standings rows 1 to count_teams. Columns 1 to 8 hold team, played, wins, draws, losses,
    ''' goals for, goals against and points, all as strings.
    ''' </summary>
    Private result_table(20, 8) As String
    ''' <summary>
    ''' Maps a row of ListView2 to the dsGr row it shows. It is filled in order by
    ''' ComboBox1_SelectedIndexChanged, one entry per match of the chosen tour.
    ''' </summary>
    Private rws(20) As Integer
    Public frmL_add As frmLeague_add
    Public frmOptions As frm_options
    Public f_info As frmInfo

    ''' <summary>
    ''' Shows the score editor (the two team labels, two score spinners, and save and cancel
    ''' pictures) and enables the match details menu. Hide_Match below reverses exactly these
    ''' changes.
    ''' </summary>
    Private Sub Show_Match()
        Me.PictureBox2.Visible = True
        Me.PictureBox3.Visible = True
        Me.Label4.Visible = True
        Me.Label5.Visible = True
        Me.NumericUpDown1.Visible = True
        Me.NumericUpDown2.Visible = True
        Me.MenuItem_details.Enabled = True
    End Sub
    Private Sub Hide_Match()
        Me.PictureBox2.Visible = False
        Me.PictureBox3.Visible = False
        Me.Label4.Visible = False
        Me.Label5.Visible = False
        Me.NumericUpDown1.Visible = False
        Me.NumericUpDown2.Visible = False
        Me.MenuItem_details.Enabled = False
    End Sub
    ''' <summary>
    ''' Loads the country flag from images/flags/&lt;country&gt;.gif. System leagues get
    ''' images/&lt;country&gt;_emblem.gif and user leagues get the shared user_league.gif. Nothing
    ''' is loaded while champ_name is empty.
    ''' </summary>
    Private Sub Show_Flags()
        If champ_name <> "" Then
            Me.PictureBox1.Image = New Bitmap(path_main & "/images/flags/" & champ_name.ToLower & ".gif")
            If league_type = "system" Then
                Me.PictureBox4.Image = New Bitmap(path_main & "/images/" & champ_name.ToLower & "_emblem.gif")
            End If
            If league_type = "user" Then
                Me.PictureBox4.Image = New Bitmap(path_main & "/images/user_league.gif")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties every list, combo, image and result label of the views and hides the score editor.
    ''' The championship and season combos are left alone, so callers clear those themselves when
    ''' they need to.
    ''' </summary>
    Private Sub ClearLeagueForm()
        Me.ListView1.Items.Clear()
        Me.ListView2.Items.Clear()
        Me.ListView3.Items.Clear()
        Me.PictureBox1.Image = Nothing
        Me.PictureBox4.Image = Nothing
        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        Me.ComboBox3.Items.Clear()
        Call Hide_Match()
        Me.Label3.Text = ""
        Me.Label13.Text = ""
        Me.Label14.Text = ""
        Me.Label15.Text = ""
        Me.Label16.Text = ""
        Me.Label17.Text = ""
        Me.Label18.Text = ""
        Me.Label19.Text = ""
        Me.Label28.Text = ""
        Me.Label29.Text = ""
        Me.Label30.Text = ""
        Me.Label31.Text = ""
        Me.Label32.Text = ""
        Me.Label33.Text = ""
        Me.Label34.Text = ""
        Me.Label27.Text = ""
        Me.Label_champ_name.Text = ""
    End Sub
    ''' <summary>
    ''' Splits the championship combo text "Country - Name" into champ_country and name_of_champ.
    ''' The text must contain " - ", otherwise element 1 does not exist.
    ''' </summary>
    Private Sub GetChampCountry()
        Dim splitted() As String
        splitted = Split(Me.ComboBox_champs.Text, " - ")
        champ_country = splitted(0)
        name_of_champ = splitted(1)
    End Sub
    ''' <summary>
    ''' Builds the championship list from every *.txt file in path_to_data. File names are stripped
    ''' of their folder and sorted, so champs_info rows follow file-name order. Only the first line
    ''' of each file is read, as country;name;season;... The combo then gets one "Country - Name"
    ''' entry per distinct pair, no matter how many season files share it.
    ''' </summary>
    Private Sub Fill_Champs()
        Dim allFiles() As String
        Dim allFiles_short() As String
        allFiles = Directory.GetFiles(path_to_data & "\", "*.txt")
        ReDim allFiles_short(0 To allFiles.Length - 1)
        Dim i As Integer
        For i = 1 To allFiles.Length
            Dim splitted() As String
            splitted = Split(allFiles(i - 1), "\")
            allFiles_short(i - 1) = splitted(splitted.Length - 1)
        Next i
        Array.Sort(allFiles_short)
        ReDim champs_info(0 To allFiles_short.Length - 1, 3)
        Dim SR As StreamReader
        Dim str As String
        For i = 1 To allFiles_short.Length
            SR = New StreamReader(path_to_data & "\" & allFiles_short(i - 1))
            str = SR.ReadLine
            Dim splitted() As String
            splitted = Split(str, ";")
            champs_info(i - 1, 0) = splitted(0) 'champ country
            champs_info(i - 1, 1) = splitted(1) 'champ name
            champs_info(i - 1, 2) = splitted(2) 'season
            champs_info(i - 1, 3) = allFiles_short(i - 1) 'file name
            SR.Close()
        Next i
        For i = 1 To allFiles_short.Length
            If Me.ComboBox_champs.Items.Contains(champs_info(i - 1, 0) & " - " & champs_info(i - 1, 1)) = False Then
                Me.ComboBox_champs.Items.Add(champs_info(i - 1, 0) & " - " & champs_info(i - 1, 1))
            End If
        Next i
        ' For system leagues, selects the entry whose country equals the preset champ_name, and
        ' the last matching entry wins. While once is still False this does not fire the combo
        ' handler, which is why flags are loaded and seasons filled here directly.
        If league_type = "system" Then
            For i = 1 To Me.ComboBox_champs.Items.Count
                Dim splitted() As String
                splitted = Split(Me.ComboBox_champs.Items(i - 1), " - ")
                If champ_name = splitted(0) Then
                    name_of_champ = splitted(1)
                    If after_delete = False Then
                        Me.ComboBox_champs.SelectedIndex = i - 1
                        Call Show_Flags()
                    End If
                End If
            Next i
        End If

        Files_count = allFiles_short.Length
        ' When once is True, the selection above has already filled the seasons through the combo
        ' handler. The Contains check in Fill_Seasons keeps this second call from adding
        ' duplicates.
        If after_delete = False Then Call Fill_Seasons()
        after_delete = False
    End Sub
    ''' <summary>
    ''' Adds each distinct season found among the files whose country equals champ_name and whose
    ''' name equals name_of_champ. For example, three files with the same pair and seasons X, Y, X
    ''' give two entries, X and Y.
    ''' </summary>
    Private Sub Fill_Seasons()
        Dim i As Integer
        For i = 1 To Files_count
            If champs_info(i - 1, 0) = champ_name And champs_info(i - 1, 1) = name_of_champ Then
                If Me.ComboBox_season.Items.Contains(champs_info(i - 1, 2)) = False Then
                    Me.ComboBox_season.Items.Add(champs_info(i - 1, 2))
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Reads the points rules and the team list from file_to_load and sets count_teams,
    ''' count_matches and count_tours, which LoadData and Fill_table rely on. It must run before
    ''' them for every newly chosen season.
    ''' </summary>
    Private Sub Teams_load(ByVal sender As Object)
        Dim SR As StreamReader
        Dim str As String
        SR = New StreamReader(path_to_data & "\" & file_to_load)
        Dim i As Integer
        i = 1
        str = SR.ReadLine()
        Dim splitted(), key_value(), team_line() As String
        splitted = Split(str, ";")
        ' Each of fields 3 to 5 has the form key=value, and only the part after "=" is kept. It is
        ' converted to Integer implicitly because Option Strict is Off.
        key_value = Split(splitted(3), "=")
        wins_points = key_value(1)
        key_value = Split(splitted(4), "=")
        draws_points = key_value(1)
        key_value = Split(splitted(5), "=")
        losses_points = key_value(1)
        ' Skips ahead to the team section. Each line after "[Teams, start points]" and before
        ' "[Calendar]" is name;start points.
        While str <> "[Teams, start points]"
            str = SR.ReadLine
        End While
        str = SR.ReadLine
        While str <> "[Calendar]"
            team_line = Split(str, ";")
            team_eng(i, 0) = team_line(0)
            team_eng(i, 1) = team_line(1)
            i = i + 1
            str = SR.ReadLine()
        End While
        SR.Close()
        i = i - 1
        count_teams = i
        ' i/2 is a Double here, so an odd team count still gives a whole number. With 20 teams:
        ' 10*38 = 380 matches and 38 tours; with 5 teams: 2.5*8 = 20 matches and 8 tours.
        count_matches = (i / 2) * ((i - 1) * 2)
        count_tours = (i - 1) * 2
    End Sub
    ''' <summary>
    ''' Rebuilds dsGr from the calendar section of file_to_load. It creates count_matches empty rows
    ''' first and then fills row i-1 from the i-th calendar line, so the rows keep file order.
    ''' </summary>
    Private Sub LoadData()
        dsGr = New DataSet
        Dim dtGr As DataTable = New DataTable
        Dim dColumn As DataColumn
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "team1"
        dtGr.Columns.Add(dColumn)
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "team2"
        dtGr.Columns.Add(dColumn)
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "res1"
        dtGr.Columns.Add(dColumn)
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "res2"
        dtGr.Columns.Add(dColumn)
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "date"
        dtGr.Columns.Add(dColumn)
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "tour"
        dtGr.Columns.Add(dColumn)
        dColumn = New DataColumn
        dColumn.DataType = Type.GetType("System.String")
        dColumn.ColumnName = "match_number"
        dtGr.Columns.Add(dColumn)
        dsGr.Tables.Add(dtGr)
        Dim i As Integer
        Dim dRow As DataRow
        For i = 1 To count_matches
            dRow = dsGr.Tables(0).NewRow()
            dsGr.Tables(0).Rows.Add(dRow)
        Next i
        Dim SR As StreamReader
        Dim str As String
        SR = New StreamReader(path_to_data & "\" & file_to_load)
        str = SR.ReadLine()
        While str <> "[Calendar]"
            str = SR.ReadLine
        End While
        Dim splitted(6) As String
        ' A calendar line is match_number;tour;date;team1;team2;res1;res2. For example
        ' "7;2;d;A;B;3;1" gives team1 A, team2 B, res1 3, res2 1, date d, tour 2 and match_number
        ' 7. Exactly count_matches lines are read after "[Calendar]".
        For i = 1 To count_matches
            str = SR.ReadLine
            splitted = Split(str, ";")
            dsGr.Tables(0).Rows(i - 1).Item(0) = splitted(3)
            dsGr.Tables(0).Rows(i - 1).Item(1) = splitted(4)
            dsGr.Tables(0).Rows(i - 1).Item(2) = splitted(5)
            dsGr.Tables(0).Rows(i - 1).Item(3) = splitted(6)
            dsGr.Tables(0).Rows(i - 1).Item(4) = splitted(2)
            dsGr.Tables(0).Rows(i - 1).Item(5) = splitted(1)
            dsGr.Tables(0).Rows(i - 1).Item(6) = splitted(0)
        Next i
        SR.Close()
    End Sub
    ''' <summary>
    ''' Computes every team's played, wins, draws, losses, goals and points from the played rows of
    ''' dsGr into result_table. It then sorts the rows and redraws ListView1 with the position as
    ''' the first column.
    ''' </summary>
    Private Sub Fill_table(ByVal sender As Object)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim i, j As Integer
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim lvsi As System.Windows.Forms.ListViewItem.ListViewSubItem
        For j = 1 To count_teams
            Dim team As String
            team = team_eng(j, 0)
            Dim matches, wins, draws, losses, gf, ga As Integer
            Dim points As Integer
            matches = 0 : wins = 0 : draws = 0 : losses = 0 : gf = 0 : ga = 0
            ' Points start from the team's start points in the file, not from zero. With start 2
            ' and a 3/1/0 rule, two wins and a draw give 2+3+3+1 = 9.
            points = team_eng(j, 1)
            For i = 1 To count_matches
                ' Rows whose res1 is "..." are unplayed and count toward nothing. A team appears
                ' in a row either as home (column 0) or away (column 1).
                If (dsGr.Tables(0).Rows(i - 1).Item(0) = team Or dsGr.Tables(0).Rows(i - 1).Item(1) = team) And dsGr.Tables(0).Rows(i - 1).Item(2) <> "..." Then
                    matches = matches + 1 'matches
                    If dsGr.Tables(0).Rows(i - 1).Item(0) = team Then 'if matches as home
                        If Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2)) > Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3)) Then
                            wins = wins + 1
                            points = points + wins_points
                        End If

                        If Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2)) < Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3)) Then
                            losses = losses + 1
                            points = points + losses_points
                        End If

                        If Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2)) = Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3)) Then
                            draws = draws + 1
                            points = points + draws_points
                        End If

                        gf = gf + Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2))
                        ga = ga + Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3))
                    End If
                    ' For the away side the comparison is mirrored, and goals for and against are
                    ' taken from res2 and res1. A 1-3 result is therefore a win for the away team
                    ' with 3 for and 1 against.
                    If dsGr.Tables(0).Rows(i - 1).Item(1) = team Then  'if matches as away
                        If Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2)) < Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3)) Then
                            wins = wins + 1
                            points = points + wins_points
                        End If

                        If Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2)) > Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3)) Then
                            losses = losses + 1
                            points = points + losses_points
                        End If

                        If Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2)) = Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3)) Then
                            draws = draws + 1
                            points = points + draws_points
                        End If

                        gf = gf + Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(3))
                        ga = ga + Convert.ToInt32(dsGr.Tables(0).Rows(i - 1).Item(2))
                    End If
                End If
            Next i
            result_table(j, 1) = team 'team
            result_table(j, 2) = matches.ToString 'matches
            result_table(j, 3) = wins.ToString 'wins
            result_table(j, 4) = draws.ToString 'draws
            result_table(j, 5) = losses.ToString 'losses
            result_table(j, 6) = gf.ToString 'gf
            result_table(j, 7) = ga.ToString 'ga
            result_table(j, 8) = points.ToString 'points
        Next j
        Call Sort_Table()
        '--------display
        Me.ListView1.Items.Clear()
        For i = 1 To count_teams
            lvi = New System.Windows.Forms.ListViewItem(i)
            Me.ListView1.Items.Add(lvi)
            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            lvsi.Text = result_table(i, 1)
            lvi.SubItems.Add(lvsi)

            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            lvsi.Text = result_table(i, 2)
            lvi.SubItems.Add(lvsi)

            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            lvsi.Text = result_table(i, 3)
            lvi.SubItems.Add(lvsi)

            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            lvsi.Text = result_table(i, 4)
            lvi.SubItems.Add(lvsi)

            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            lvsi.Text = result_table(i, 5)
            lvi.SubItems.Add(lvsi)

            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            ' Goals are shown as "for-against" in one column, for example "45-20".
            lvsi.Text = result_table(i, 6) & "-" & result_table(i, 7)
            lvi.SubItems.Add(lvsi)

            lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem
            lvsi.Text = result_table(i, 8)
            lvi.SubItems.Add(lvsi)
        Next i
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sorts result_table rows 1 to count_teams in place by selection: each position i takes the
    ''' best remaining row. Best means more points, then a larger goal difference, then more goals
    ''' scored. Rows equal on all three keep their order, so calling it on an already sorted table
    ''' leaves it unchanged. All values pass through Convert.ToInt16 and must fit its range.
    ''' </summary>
    Public Sub Sort_Table()
        Dim temp(1, 8)
        Dim i, j, l, m As Integer
        For i = 1 To count_teams
            l = Convert.ToInt16(result_table(i, 8))
            m = i
            For j = i To count_teams
                If Convert.ToInt16(result_table(j, 8)) > l Then
                    l = Convert.ToInt16(result_table(j, 8))
                    m = j
                End If
                ' This also runs right after the branch above has set m = j, but it then compares
                ' the row with itself and changes nothing. For two rows on 50 points, +12 beats
                ' +10; on equal +10, 40 goals beat 35.
                If Convert.ToInt16(result_table(j, 8)) = l Then
                    If Convert.ToInt16(result_table(j, 6)) - Convert.ToInt16(result_table(j, 7)) > Convert.ToInt16(result_table(m, 6)) - Convert.ToInt16(result_table(m, 7)) Then
                        l = Convert.ToInt16(result_table(j, 8))
                        m = j
                    End If
                    If Convert.ToInt16(result_table(j, 6)) - Convert.ToInt16(result_table(j, 7)) = Convert.ToInt16(result_table(m, 6)) - Convert.ToInt16(result_table(m, 7)) And Convert.ToInt16(result_table(j, 6)) > Convert.ToInt16(result_table(m, 6)) Then
                        l = Convert.ToInt16(result_table(j, 8))
                        m = j
                    End If
                End If
            Next j
            temp(1, 1) = result_table(i, 1)
            temp(1, 2) = result_table(i, 2)
            temp(1, 3) = result_table(i, 3)
            temp(1, 4) = result_table(i, 4)
            temp(1, 5) = result_table(i, 5)
            temp(1, 6) = result_table(i, 6)
            temp(1, 7) = result_table(i, 7)
            temp(1, 8) = result_table(i, 8)
            result_table(i, 1) = result_table(m, 1)
            result_table(i, 2) = result_table(m, 2)
            result_table(i, 3) = result_table(m, 3)
            result_table(i, 4) = result_table(m, 4)
            result_table(i, 5) = result_table(m, 5)
            result_table(i, 6) = result_table(m, 6)
            result_table(i, 7) = result_table(m, 7)
            result_table(i, 8) = result_table(m, 8)
            result_table(m, 1) = temp(1, 1)
            result_table(m, 2) = temp(1, 2)
            result_table(m, 3) = temp(1, 3)
            result_table(m, 4) = temp(1, 4)
            result_table(m, 5) = temp(1, 5)
            result_table(m, 6) = temp(1, 6)
            result_table(m, 7) = temp(1, 7)
            result_table(m, 8) = temp(1, 8)
        Next i
    End Sub
    ''' <summary>
    ''' Counts played matches, home wins, draws, away wins and goals over the rows of dsGr whose
    ''' res1 is not "...". It writes each count into a label with its percentage of played matches,
    ''' or its average per match for goals.
    ''' </summary>
    Public Sub League_Stat()
        Dim i, win_home_team, draws, win_away_team, played, goals_total, goals_home, goals_away As Integer
        played = 0 : win_home_team = 0 : draws = 0 : win_away_team = 0 : goals_total = 0 : goals_home = 0 : goals_away = 0
        For i = 1 To count_matches
            If dsGr.Tables(0).Rows(i - 1).Item(2) <> "..." Then
                ' played goes up once per played match, so the averages below are
                ' per match. For example, 1000 goals in 380 matches shows 2.63.
                played = played + 1
                ' Option Strict Off turns the string results into numbers here. The sum is
                ' computed from left to right, starting from the Integer total, so the results are
                ' added rather than joined as text.
                goals_total = goals_total + dsGr.Tables(0).Rows(i - 1).Item(2) + dsGr.Tables(0).Rows(i - 1).Item(3)
                goals_home = goals_home + dsGr.Tables(0).Rows(i - 1).Item(2)
                goals_away = goals_away + dsGr.Tables(0).Rows(i - 1).Item(3)
                If CInt(dsGr.Tables(0).Rows(i - 1).Item(2)) > CInt(dsGr.Tables(0).Rows(i - 1).Item(3)) Then win_home_team = win_home_team + 1
                If CInt(dsGr.Tables(0).Rows(i - 1).Item(2)) = CInt(dsGr.Tables(0).Rows(i - 1).Item(3)) Then draws = draws + 1
                If CInt(dsGr.Tables(0).Rows(i - 1).Item(2)) < CInt(dsGr.Tables(0).Rows(i - 1).Item(3)) Then win_away_team = win_away_team + 1
            End If
        Next i
        ' With no played match every label shows 0, which keeps the divisions below from dividing
        ' by zero.
        If played = 0 Then
            Me.Label28.Text = played.ToString
            Me.Label29.Text = 0
            Me.Label30.Text = 0
            Me.Label31.Text = 0
            Me.Label32.Text = 0
            Me.Label33.Text = 0
            Me.Label34.Text = 0
        Else
            Me.Label28.Text = played.ToString
            Me.Label29.Text = win_home_team.ToString & " (" & Math.Round(((win_home_team * 100) / played), 2).ToString & "%)"
            Me.Label30.Text = draws.ToString & " (" & Math.Round(((draws * 100) / played), 2).ToString & "%)"
            Me.Label31.Text = win_away_team.ToString & " (" & Math.Round(((win_away_team * 100) / played), 2).ToString & "%)"
            Me.Label32.Text = goals_total.ToString & " (" & Math.Round((goals_total / played), 2).ToString & ")"
            Me.Label33.Text = goals_home.ToString & " (" & Math.Round((goals_home / played), 2).ToString & ")"
            Me.Label34.Text = goals_away.ToString & " (" & Math.Round((goals_away / played), 2).ToString & ")"
        End If
    End Sub
    ''' <summary>
    ''' Sets list fonts, adds the details menu item at run time and loads the championship list from
    ''' the folder that suits league_type. Saving, editing and deleting stay disabled until a season
    ''' is chosen.
    ''' </summary>
    Private Sub frmLeague_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ListView1.Font = New Font("Verdana", 8.25!, FontStyle.Regular)
        Me.ListView2.Font = New Font("Verdana", 8.25!, FontStyle.Regular)
        Me.ListView3.Font = New Font("Verdana", 8.25!, FontStyle.Regular)
        Me.ComboBox_champs.Font = New Font("Verdana", 8.25!, FontStyle.Regular)
        Me.ComboBox_season.Font = New Font("Verdana", 8.25!, FontStyle.Regular)
        If league_type = "user" Then
            MenuItem_details = New System.Windows.Forms.MenuItem
            Me.MainMenu1.MenuItems.Add(MenuItem_details)
            Me.MenuItem_details.Text = details_menu
            Me.MenuItem_details.Enabled = False
            path_to_data = path_main & "\data\leagues\users"
            Call ClearLeagueForm()
            Call Fill_Champs()
        End If
        If league_type = "system" Then
            MenuItem_details = New System.Windows.Forms.MenuItem
            Me.MainMenu1.MenuItems.Add(MenuItem_details)
            Me.MenuItem_details.Text = details_menu
            Me.MenuItem_details.Enabled = False
            path_to_data = path_main & "\data\leagues"
            Call ClearLeagueForm()
            Call Fill_Champs()
        End If
        ' Set only after Fill_Champs, so the selection it makes during load does not run the
        ' championship handler.
        once = True
        Me.MenuItem4.Enabled = False
        Me.MenuItem3.Enabled = False
        'PictureBox
        Me.PictureBox2.Image = Me.ImageList1.Images(0)
        Me.PictureBox3.Image = Me.ImageList1.Images(2)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reacts to a new championship: clears the views and seasons, takes its country into
    ''' champ_name and name into name_of_champ, then lists its seasons and shows its flags. No file
    ''' is loaded until a season is picked.
    ''' </summary>
    Private Sub ComboBox_champs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_champs.SelectedIndexChanged
        If once Then
            If Me.ComboBox_champs.SelectedIndex = -1 Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Me.ComboBox_season.Items.Clear()
            Me.MenuItem4.Enabled = False
            Me.MenuItem3.Enabled = False
            Call ClearLeagueForm()
            Call GetChampCountry()
            champ_name = champ_country
            Call Fill_Seasons()
            Call Show_Flags()
            Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Finds the file whose country, name and season match the current selection (if several match,
    ''' the last in champs_info wins). It then loads teams, then rows, then the table, in the order
    ''' each depends on.
    ''' </summary>
    Private Sub ComboBox_season_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_season.SelectedIndexChanged
        If Me.ComboBox_season.SelectedIndex = -1 Then Exit Sub
        Me.MenuItem4.Enabled = True
        Me.MenuItem3.Enabled = True
        season = Me.ComboBox_season.Text
        Cursor.Current = Cursors.WaitCursor
        Call ClearLeagueForm()
        Call Show_Flags()
        Dim i As Integer
        Dim champ As String
        For i = 1 To Files_count
            If champs_info(i - 1, 0) = champ_name And champs_info(i - 1, 1) = name_of_champ And champs_info(i - 1, 2) = season Then
                file_to_load = champs_info(i - 1, 3) 'filename
                champ = champs_info(i - 1, 1) 'name of champ
            End If
        Next i
        Call Teams_load(sender)
        Call LoadData()
        '-----------table results
        Call Fill_table(sender)
        Me.Label27.Text = champ_name & " " & season
        Me.Label_champ_name.Text = champ
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Tab 0 redraws the standings, tab 1 lists the tours, tab 2 the teams and tab 3 the league
    ''' statistics. Every tab does nothing until a season has been chosen.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        '------------Matches
        If TabControl1.SelectedIndex = 1 Then
            If Me.ComboBox_season.Text = "" Then Exit Sub
            Me.ComboBox1.Items.Clear()
            Dim i As Integer
            For i = 1 To count_tours
                Me.ComboBox1.Items.Add(i)
            Next i
            Me.Label3.Text = ""
            Me.ListView2.Items.Clear()
            Me.ListView3.Items.Clear()
            Call Hide_Match()
            ' Setting the index fires ComboBox1_SelectedIndexChanged, which fills ListView2 with
            ' tour 1.
            Me.ComboBox1.SelectedIndex = 0
        End If
        '-----------Table
        If TabControl1.SelectedIndex = 0 Then
            If Me.ComboBox_season.Text = "" Then Exit Sub
            Call Hide_Match()
            If once = True Then Call Fill_table(sender)
        End If
        '-----------Team
        If TabControl1.SelectedIndex = 2 Then
            If Me.ComboBox_season.Text = "" Then Exit Sub
            Call Hide_Match()
            Me.ComboBox2.Items.Clear()
            Me.ComboBox3.Items.Clear()
            Me.ListView3.Items.Clear()
            ' Team names are copied from team_eng, which starts at 1, into a 0-based array and
            ' sorted alphabetically for the combo.
            Dim allteams(count_teams - 1) As String
            Dim i As Integer
            For i = 0 To count_teams - 1
                allteams(i) = team_eng(i + 1, 0)
            Next i
            Array.Sort(allteams)
            For i = 0 To count_teams - 1
                Me.ComboBox2.Items.Add(allteams(i))
            Next i
            Me.ComboBox3.Items.Add(item_matches)
            Me.ComboBox3.Items.Add(item_stat)
            ' This fires ComboBox3_SelectedIndexChanged while ComboBox2 is still empty, so its
            ' call into the ComboBox2 handler exits at once. Setting ComboBox2 next then fills the
            ' match list for the first team.
            Me.ComboBox3.SelectedIndex = 0
            Me.ComboBox2.SelectedIndex = 0
        End If
        '--------League
        If TabControl1.SelectedIndex = 3 Then
            If Me.ComboBox_season.Text = "" Then Exit Sub
            Call Hide_Match()
            Call League_Stat()
        End If
    End Sub

    ''' <summary>
    ''' Lists the matches of the chosen tour (index + 1) in ListView2 and records in rws which dsGr
    ''' row each list row came from. Label3 is set to the tour's date span.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim tour As Integer
        tour = Me.ComboBox1.SelectedIndex + 1
        Me.Label3.Text = ""
        Me.ListView2.Items.Clear()
        Call Hide_Match()
        Dim i, start, res_d As Integer
        Dim first_date, last_date As String
        start = 0 : last_date = "" : res_d = 0
        For i = 1 To count_matches
            ' Column 5 (tour) is a string compared with the Integer tour, and Option Strict Off
            ' converts between them.
            If dsGr.Tables(0).Rows(i - 1).Item(5) = tour Then
                rws(res_d) = i - 1
                res_d = res_d + 1
                Dim lvi As System.Windows.Forms.ListViewItem
                Dim lvsi As System.Windows.Forms.ListViewItem.ListViewSubItem
                lvi = New System.Windows.Forms.ListViewItem()
                lvi.Text = dsGr.Tables(0).Rows(i - 1).Item(0) 'home team
                Me.ListView2.Items.Add(lvi)
                lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem()
                If dsGr.Tables(0).Rows(i - 1).Item(2) <> "..." Then
                    lvsi.Text = dsGr.Tables(0).Rows(i - 1).Item(2) & " - " & dsGr.Tables(0).Rows(i - 1).Item(3) 'result
                Else
                    lvsi.Text = "... - ..."
                End If
                lvi.SubItems.Add(lvsi)
                lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem()
                lvsi.Text = dsGr.Tables(0).Rows(i - 1).Item(1) 'away team
                lvi.SubItems.Add(lvsi)
                start = start + 1
                ' Label3 starts with the first listed match's date. last_date ends up as the date
                ' of the latest later row that differs from that first date, so dates A, A, B, C
                ' show "A - C" and a single date shows only "A".
                If start = 1 Then Me.Label3.Text = Me.Label3.Text & dsGr.Tables(0).Rows(i - 1).Item(4) : first_date = dsGr.Tables(0).Rows(i - 1).Item(4)
                If start > 1 Then If dsGr.Tables(0).Rows(i - 1).Item(4) <> first_date Then last_date = dsGr.Tables(0).Rows(i - 1).Item(4)  ' date + result
            End If
        Next i
        If last_date <> "" Then Me.Label3.Text = Me.Label3.Text & " - " & last_date 'date
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the selected fixture into the score editor: s is the last selected list row and rws(s)
    ''' is its dsGr row. An unplayed match starts both spinners at 0.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If Me.ComboBox1.Text = "" Then Exit Sub
        Dim i, s As Integer
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Selected = True Then s = i
        Next i
        match = rws(s)
        Me.Label4.Text = dsGr.Tables(0).Rows(match).Item(0) 'home team
        Me.Label5.Text = dsGr.Tables(0).Rows(match).Item(1) 'away team
        If dsGr.Tables(0).Rows(match).Item(2) <> "..." Then
            Me.NumericUpDown1.Value = dsGr.Tables(0).Rows(match).Item(2)  'home
            Me.NumericUpDown2.Value = dsGr.Tables(0).Rows(match).Item(3) 'away
        Else
            Me.NumericUpDown1.Value = 0
            Me.NumericUpDown2.Value = 0
        End If
        Call Show_Match()
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Me.PictureBox2.Image = Me.ImageList1.Images(1)
    End Sub
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        Me.PictureBox2.Image = Me.ImageList1.Images(0)
    End Sub
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        Me.PictureBox3.Image = Me.ImageList1.Images(3)
    End Sub
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        Me.PictureBox3.Image = Me.ImageList1.Images(2)
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Call Hide_Match()
    End Sub
    ''' <summary>
    ''' Stores the spinner values as the result of row match. A value of -1 in either spinner marks
    ''' the match unplayed again with "...". The whole file is then rewritten from dsGr and the tour
    ''' list is refreshed.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Me.NumericUpDown1.Text = "-1" Or Me.NumericUpDown2.Text = "-1" Then
            dsGr.Tables(0).Rows(match).Item(2) = "..." 'res1
            dsGr.Tables(0).Rows(match).Item(3) = "..." 'res2
        Else
            dsGr.Tables(0).Rows(match).Item(2) = Me.NumericUpDown1.Text 'res1
            dsGr.Tables(0).Rows(match).Item(3) = Me.NumericUpDown2.Text 'res2
        End If
        Call Hide_Match()
        '----------Send data 
        Dim lines_before(), calendar_lines() As String
        Dim i, j, k, l, m As Long

        '------------load detail
        i = 1
        ' Lines up to and including "[Calendar]" are copied unchanged. The lines_before and
        ' calendar_lines arrays are used from index 1, not 0.
        Dim SR As New StreamReader(path_to_data & "\" & file_to_load)
        Dim str As String
        str = SR.ReadLine()
        While str <> "[Calendar]"
            ReDim Preserve lines_before(i)
            lines_before(i) = str
            i = i + 1
            str = SR.ReadLine
        End While
        ReDim Preserve lines_before(i)
        lines_before(i) = str
        j = 1
        ' The file's own calendar lines are read only to move past them. Each new line is rebuilt
        ' from row k-1 of dsGr in the file's field order:
        ' match_number;tour;date;team1;team2;res1;res2.
        For k = 1 To count_matches
            str = SR.ReadLine
            ReDim Preserve calendar_lines(j)
            calendar_lines(j) = dsGr.Tables(0).Rows(k - 1).Item(6) & ";" & dsGr.Tables(0).Rows(k - 1).Item(5) & ";" & dsGr.Tables(0).Rows(k - 1).Item(4) & ";" & dsGr.Tables(0).Rows(k - 1).Item(0) & ";" & dsGr.Tables(0).Rows(k - 1).Item(1) & ";" & dsGr.Tables(0).Rows(k - 1).Item(2) & ";" & dsGr.Tables(0).Rows(k - 1).Item(3)
            j = j + 1
        Next k
        SR.Close()
        ' FileMode.Create truncates the existing file. Everything is written back as Unicode text,
        ' whatever encoding the file had before.
        Dim SW As New StreamWriter(New FileStream(path_to_data & "\" & file_to_load, FileMode.Create, FileAccess.Write), System.Text.Encoding.Unicode)
        For l = 1 To lines_before.Length - 1
            SW.WriteLine(lines_before(l))
        Next l
        For m = 1 To calendar_lines.Length - 1
            ' The last calendar line is written without a line break, so the file ends directly
            ' after it.
            If m = (calendar_lines.Length - 1) Then
                SW.Write(calendar_lines(m))
            Else
                SW.WriteLine(calendar_lines(m))
            End If
        Next m
        SW.Close()
        '-----------
        Call ComboBox1_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Fills the Team tab for the chosen team. Mode 0 lists every fixture of that team with tour,
    ''' teams, score ("... - ..." when unplayed) and date. Mode 1 shows its standing, counts and
    ''' averages.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Me.ComboBox2.SelectedIndex = -1 Then Exit Sub
        Dim i As Integer
        If Me.ComboBox3.SelectedIndex = 0 Then 'matches
            Me.ListView3.Items.Clear()
            Dim team As String
            team = Me.ComboBox2.Text
            For i = 1 To count_matches
                If dsGr.Tables(0).Rows(i - 1).Item(0) = team Or dsGr.Tables(0).Rows(i - 1).Item(1) = team Then
                    Dim lvi As System.Windows.Forms.ListViewItem
                    Dim lvsi As System.Windows.Forms.ListViewItem.ListViewSubItem
                    lvi = New System.Windows.Forms.ListViewItem()
                    lvi.Text = dsGr.Tables(0).Rows(i - 1).Item(5) 'tour
                    Me.ListView3.Items.Add(lvi)
                    lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem()
                    lvsi.Text = dsGr.Tables(0).Rows(i - 1).Item(0) 'home team
                    lvi.SubItems.Add(lvsi)
                    lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem()
                    If dsGr.Tables(0).Rows(i - 1).Item(2) <> "..." Then
                        lvsi.Text = dsGr.Tables(0).Rows(i - 1).Item(2) & " - " & dsGr.Tables(0).Rows(i - 1).Item(3) 'result
                    Else
                        lvsi.Text = "... - ..."
                    End If
                    lvi.SubItems.Add(lvsi)
                    lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem()
                    lvsi.Text = dsGr.Tables(0).Rows(i - 1).Item(1) 'away team
                    lvi.SubItems.Add(lvsi)
                    lvsi = New System.Windows.Forms.ListViewItem.ListViewSubItem()
                    lvsi.Text = dsGr.Tables(0).Rows(i - 1).Item(4) 'date
                    lvi.SubItems.Add(lvsi)
                End If
            Next i
        End If
        If Me.ComboBox3.SelectedIndex = 1 Then  'stat
            ' Rebuilds and sorts result_table so that position is the team's row in the current
            ' standings. Teams level on all sort keys still get different positions.
            Call Fill_table(sender)
            Call Sort_Table()
            Dim played, wins, draws, losses, goals_for, goals_against, points, position As Integer
            Dim team As String
            team = Me.ComboBox2.Text
            position = 0 : played = 0 : wins = 0 : draws = 0 : losses = 0 : goals_for = 0 : goals_against = 0 : points = 0
            For i = 1 To count_teams
                If result_table(i, 1) = team Then
                    position = i
                    played = result_table(i, 2)
                    wins = result_table(i, 3)
                    draws = result_table(i, 4)
                    losses = result_table(i, 5)
                    goals_for = result_table(i, 6)
                    goals_against = result_table(i, 7)
                    points = result_table(i, 8)
                End If
            Next i
            ' With no played match only the position and points are shown and the rest is 0, which
            ' avoids dividing by zero.
            If played = 0 Then
                Me.Label19.Text = position & " (" & points & " " & lang_pts & ")"
                Me.Label18.Text = played
                Me.Label17.Text = 0
                Me.Label16.Text = 0
                Me.Label15.Text = 0
                Me.Label14.Text = 0
                Me.Label13.Text = 0
            Else
                Me.Label19.Text = position & " (" & points & " " & lang_pts & ")"
                Me.Label18.Text = played
                Me.Label17.Text = wins & " (" & Math.Round(((wins * 100) / played), 2).ToString & "%)"
                Me.Label16.Text = draws & " (" & Math.Round(((draws * 100) / played), 2).ToString & "%)" 'draws
                Me.Label15.Text = losses & " (" & Math.Round(((losses * 100) / played), 2).ToString & "%)"
                Me.Label14.Text = goals_for & " (" & Math.Round((goals_for / played), 2).ToString & ")"
                Me.Label13.Text = goals_against & " (" & Math.Round((goals_against / played), 2).ToString & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the Team tab between the fixture list (0) and the statistics panel (1), then
    ''' refills it for the selected team.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Me.ComboBox3.SelectedIndex = 0 Then
            Me.Panel1.Visible = False
            Me.ListView3.Visible = True
            Call ComboBox2_SelectedIndexChanged(sender, e)
        End If
        If Me.ComboBox3.SelectedIndex = 1 Then
            Me.Panel1.Visible = True
            Me.ListView3.Visible = False
            Call ComboBox2_SelectedIndexChanged(sender, e)
        End If
    End Sub


    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' After confirmation, deletes the season file and a file of the same name in the "details"
    ''' subfolder. Failure on the second file is ignored. It then rebuilds the championship list
    ''' without preselecting anything.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim msg As MsgBoxResult
        msg = MsgBox(delete_message, MsgBoxStyle.YesNo)
        If msg = MsgBoxResult.Yes Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            File.Delete(path_to_data & "\" & file_to_load)
            Try
                File.Delete(path_to_data & "\" & "details" & "\" & file_to_load)
            Catch ex As Exception
            End Try
            after_delete = True
            Call ClearLeagueForm()
            Me.ComboBox_champs.Items.Clear()
            Me.ComboBox_season.Items.Clear()
            Call Fill_Champs()
            Me.MenuItem4.Enabled = False
            Me.MenuItem3.Enabled = False
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(delete_ok_message, MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' User leagues go through NewUser_League and other leagues through the same steps inline.
    ''' Either way the add dialog runs modally in "new" mode and the championship list is reloaded
    ''' afterward.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Cursor.Current = Cursors.WaitCursor
        If league_type = "user" Then
            Call NewUser_League(sender, e)
        Else
            frmL_add = New frmLeague_add
            frmL_add.path_main = path_main
            frmL_add.path_to_data = path_to_data
            frmL_add.lang = lang
            frmL_add.mode = "new"
            frmL_add.league_type = league_type
            frmL_add.ShowDialog()
            Call frmL_add.Dispose()
            Call ClearLeagueForm()
            Me.ComboBox_champs.Items.Clear()
            Me.ComboBox_season.Items.Clear()
            Call Fill_Champs()
            Me.MenuItem4.Enabled = False
            Me.MenuItem3.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the add dialog in "edit" mode on the current file and season, titled with the country
    ''' and season. The whole list is reloaded afterward because names or seasons may have changed.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Cursor.Current = Cursors.WaitCursor
        frmL_add = New frmLeague_add
        frmL_add.path_main = path_main
        frmL_add.path_to_data = path_to_data
        frmL_add.lang = lang
        frmL_add.mode = "edit"
        frmL_add.league_type = league_type
        frmL_add.file_to_edit = file_to_load
        frmL_add.s_year = Me.ComboBox_season.Text
        Call GetChampCountry()
        frmL_add.Label_champ.Text = champ_country & " (" & Me.ComboBox_season.Text & ")"
        frmL_add.ShowDialog()
        Call frmL_add.Dispose()
        Call ClearLeagueForm()
        Me.ComboBox_champs.Items.Clear()
        Me.ComboBox_season.Items.Clear()
        Call Fill_Champs()
        Me.MenuItem4.Enabled = False
        Me.MenuItem3.Enabled = False
    End Sub
    Private Sub NewUser_League(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmL_add = New frmLeague_add
        frmL_add.path_main = path_main
        frmL_add.path_to_data = path_to_data
        frmL_add.lang = lang
        frmL_add.mode = "new"
        frmL_add.league_type = league_type
        frmL_add.ShowDialog()
        Call frmL_add.Dispose()
        Call ClearLeagueForm()
        Me.ComboBox_champs.Items.Clear()
        Me.ComboBox_season.Items.Clear()
        Call Fill_Champs()
        Me.MenuItem4.Enabled = False
        Me.MenuItem3.Enabled = False
    End Sub
    ''' <summary>
    ''' Opens the match details dialog for the fixture in the score editor. match_id is match + 1,
    ''' the 1-based position of its calendar line, and the round caption joins Label2 with the tour
    ''' number.
    ''' </summary>
    Private Sub MenuItem_details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_details.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim home_team, away_team As String
        home_team = Me.Label4.Text
        away_team = Me.Label5.Text
        f_info = New frmInfo
        f_info.match_id = match + 1
        f_info.path_main = path_main
        f_info.path_to_data = path_to_data
        f_info.lang = lang
        f_info.file_to_edit = file_to_load
        f_info.count_matches = count_matches
        f_info.Label_round.Text = Me.Label2.Text & " " & Me.ComboBox1.Text
        f_info.league_type = "user"
        f_info.cup_name = "league"
        f_info.champ_name = Me.ComboBox_champs.Text & " (" & Me.ComboBox_season.Text & ")"
        f_info.ShowDialog()
        f_info.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the result of the selected match back to "..." and rewrites the file from dsGr
    ''' exactly as the save picture does, then redraws the tour list.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Cursor.Current = Cursors.WaitCursor
        dsGr.Tables(0).Rows(match).Item(2) = "..." 'res1
        dsGr.Tables(0).Rows(match).Item(3) = "..." 'res2
        Call Hide_Match()
        '----------Send data 
        Dim lines_before(), calendar_lines() As String
        Dim j, k, l, m, n As Long
        '------------load detail
        j = 1
        Dim SR As New StreamReader(path_to_data & "\" & file_to_load)
        Dim str As String
        str = SR.ReadLine()
        While str <> "[Calendar]"
            ReDim Preserve lines_before(j)
            lines_before(j) = str
            j = j + 1
            str = SR.ReadLine
        End While
        ReDim Preserve lines_before(j)
        lines_before(j) = str
        k = 1
        For l = 1 To count_matches
            str = SR.ReadLine
            ReDim Preserve calendar_lines(k)
            calendar_lines(k) = dsGr.Tables(0).Rows(l - 1).Item(6) & ";" & dsGr.Tables(0).Rows(l - 1).Item(5) & ";" & dsGr.Tables(0).Rows(l - 1).Item(4) & ";" & dsGr.Tables(0).Rows(l - 1).Item(0) & ";" & dsGr.Tables(0).Rows(l - 1).Item(1) & ";" & dsGr.Tables(0).Rows(l - 1).Item(2) & ";" & dsGr.Tables(0).Rows(l - 1).Item(3)
            k = k + 1
        Next l
        SR.Close()
        Dim fs As New FileStream(path_to_data & "\" & file_to_load, FileMode.Create, FileAccess.Write)
        Dim SW As StreamWriter = New StreamWriter(fs, System.Text.Encoding.Unicode)
        For m = 1 To lines_before.Length - 1
            SW.WriteLine(lines_before(m))
        Next m
        For n = 1 To calendar_lines.Length - 1
            If n = (calendar_lines.Length - 1) Then
                SW.Write(calendar_lines(n))
            Else
                SW.WriteLine(calendar_lines(n))
            End If
        Next n
        SW.Close()
        '-----------
        Call ComboBox1_SelectedIndexChanged(sender, e)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the options dialog on the current file and, when it closes, reloads the championship
    ''' list and disables saving and editing until a season is picked again.
    ''' </summary>
    Private Sub MenuItem_options_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_options.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        frmOptions = New frm_options
        frmOptions.path_main = path_main
        frmOptions.path_to_data = path_to_data
        frmOptions.file_to_edit = file_to_load
        frmOptions.lang = lang
        frmOptions.ShowDialog()
        Call frmOptions.Dispose()
        Call ClearLeagueForm()
        Me.ComboBox_champs.Items.Clear()
        Me.ComboBox_season.Items.Clear()
        Call Fill_Champs()
        Me.MenuItem4.Enabled = False
        Me.MenuItem3.Enabled = False
    End Sub

    ''' <summary>
    ''' Options are available only once a season is selected, because the options dialog works on
    ''' file_to_load.
    ''' </summary>
    Private Sub MenuItem1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Popup
        Me.MenuItem_options.Enabled = True
        If Me.ComboBox_season.Text = "" Then Me.MenuItem_options.Enabled = False
    End Sub
End Class
