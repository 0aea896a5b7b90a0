' Builds a new league calendar file or edits an existing one, for a "system" or a "user" league.
' The caller sets the public path, language, mode and file fields before the form loads. Load
' reads the language XML for all captions. In new mode it lists choices in Panel1, and Button_Next
' then builds the calendar. In edit mode Load parses file_to_edit into the same structures.
' dsMatches holds one table whose row 0 is blank, so rows 1..count_matches line up with match
' numbers. The user picks a matchday, selects a match, edits it and confirms with PictureBox2, and
' MenuItem1 writes the semicolon-separated league file once every match has a matchday.
Option Explicit On 

Imports System.IO
Imports System.Xml

Public Class frmLeague_add

    ''' <summary>
    ''' Creates a DateTimePicker with the designer's labelPlaceHolder location, size and parent,
    ''' then removes the label so the picker takes its place.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        m_picker = New DateTimePickerControl.DateTimePicker()
        m_picker.Location = labelPlaceHolder.Location
        m_picker.Size = labelPlaceHolder.Size
        m_picker.Format = DateTimePickerControl.DateTimePickerFormat.Short

        labelPlaceHolder.Parent.Controls.Add(m_picker)
        labelPlaceHolder.Parent.Controls.Remove(labelPlaceHolder)

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Date editor for the selected match; it is created in the constructor, so it exists before
    ''' Load and Hide_Match touch it.
    ''' </summary>
    Private WithEvents m_picker As DateTimePickerControl.DateTimePicker

    ''' <summary>
    ''' Load and MenuItem1 read these, so the caller must set them before Load: mode is compared
    ''' with "new" or "edit", and file paths are built from path_main, path_to_data and
    ''' file_to_edit.
    ''' </summary>
    Public path_main, lang_xml, lang, team_add, s_year, mode, path_to_data, file_to_edit As String
    Public dsLang, dsMatches As DataSet
    ''' <summary>
    ''' These are derived from the team count n, with each pair meeting twice: 2(n-1) matchdays of
    ''' n/2 matches, so n(n-1) matches; for 6 teams that gives 10 matchdays, 3 per matchday and 30
    ''' matches.
    ''' </summary>
    Public count_teams, count_matches, count_tours, count_matches_per_tour, champ_id, s_year_id, country_count As Integer

    Public frmL As frmLeague
    Private frmMain As Form1
    ''' <summary>
    ''' Holds one row per league file in path_to_data, with columns for the first three header
    ''' fields (country, league name, season) and the file name; ReDim reshapes it once the files
    ''' are counted.
    ''' </summary>
    Private champs_info(0, 0) As String
    ''' <summary>
    ''' Header values of the league being built or edited, written back as the first line of the
    ''' saved file.
    ''' </summary>
    Private country_name, NameOfChamp As String
    ''' <summary>Edit mode writes back the header's points per result and each team's start points.</summary>
    Private points_per_result As String
    ''' <summary>
    ''' Maps each team name to its start-points text, filled from the file in edit mode and looked
    ''' up by name when saving.
    ''' </summary>
    Private start_points As New Dictionary(Of String, String)
    ''' <summary>
    ''' Either "system" or "user"; it decides which inputs Load shows, how Button_Next detects an
    ''' existing league and how MenuItem1 names the output file.
    ''' </summary>
    Public league_type As String

    ''' <summary>
    ''' Reads the language file at lang_xml into dsLang; every caption and message on this form
    ''' comes from dsLang.Tables(1).Rows(0) by column index.
    ''' </summary>
    Public Sub loadXMLData_lang()
        Dim fs As New FileStream(lang_xml, FileMode.Open)
        Dim reader As New XmlTextReader(fs)
        dsLang = New DataSet
        Try
            dsLang.ReadXml(reader)
            reader.Close()
            fs.Close()
        Catch ex As FileNotFoundException
            MessageBox.Show("File " + lang_xml + " not found.")
        Catch ex As XmlException
            MessageBox.Show("XmlException occured")
        End Try
    End Sub

    ''' <summary>
    ''' Hides the single-match editor; list refreshes and confirms call it, so the editor only
    ''' appears after a match is picked in ListBox1.
    ''' </summary>
    Private Sub Hide_Match()
        m_picker.Visible = False
        ComboBox_home.Visible = False
        ComboBox_away.Visible = False
        PictureBox2.Visible = False
        PictureBox3.Visible = False
        Label_home.Visible = False
        Label_away.Visible = False
    End Sub

    Private Sub Show_Match()
        m_picker.Visible = True
        ComboBox_home.Visible = True
        ComboBox_away.Visible = True
        PictureBox2.Visible = True
        PictureBox3.Visible = True
        Label_home.Visible = True
        Label_away.Visible = True
    End Sub

    ''PROCEDURE (output: country_count, champs_info)
    Public Sub GetChampsInfo()
        ' : Code to count existing champs
        Dim arrFiles() As String = Directory.GetFiles(path_to_data & "\", "*.txt")
        ' Keeps only the part after the last backslash of each path, so sorting and the stored
        ' name ignore the folder.
        Dim files_name(arrFiles.Length - 1) As String
        Dim counter As Integer
        For counter = 1 To arrFiles.Length
            Dim s() As String = Split(arrFiles(counter - 1), "\")
            files_name(counter - 1) = s(s.Length - 1)
        Next
        ' Sorted by name, so champs_info rows follow file-name order.
        Array.Sort(files_name)
        ReDim champs_info(files_name.Length - 1, 3)
        Dim champtxt As StreamReader
        Dim s1(), line_champ As String
        For counter = 1 To files_name.Length
            ' Only the first line of each file is read, and it is split on semicolons into the
            ' header fields.
            champtxt = New StreamReader(path_to_data & "\" & files_name(counter - 1))
            line_champ = champtxt.ReadLine()
            s1 = Split(line_champ, ";")
            champs_info(counter - 1, 0) = s1(0)
            champs_info(counter - 1, 1) = s1(1)
            champs_info(counter - 1, 2) = s1(2)
            champs_info(counter - 1, 3) = files_name(counter - 1)
            champtxt.Close()

        Next
        ' Contains keeps each country in the combo once even when several seasons exist for it.
        For counter = 1 To files_name.Length
            If Not ComboBox_select_champ.Items.Contains(champs_info(counter - 1, 0)) Then
                ComboBox_select_champ.Items.Add(champs_info(counter - 1, 0))
            End If
        Next
        ' country_count is the number of files, not of distinct countries; the duplicate checks
        ' loop over all of them.
        country_count = files_name.Length
    End Sub
    ''ENDPROC : GetChampsInfo


    Private Sub frmLeague_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_picker.Format = DateTimePickerControl.DateTimePickerFormat.Short

        Panel1.Visible = False

        ' Builds the language file path; for example, lang "en" gives path_main\lang\en.xml.
        lang_xml = path_main & "\lang\" & lang & ".xml"
        loadXMLData_lang()
        ' A fresh Form1 is built to borrow images from its ImageList1: indexes 0/1 and 2/3 are the
        ' released/pressed looks of PictureBox2 and PictureBox3, and 4 goes to PictureBox4.
        frmMain = New Form1
        PictureBox4.Image = frmMain.ImageList1.Images.Item(4)
        ' Captions come from fixed column indexes of the language table, so changing the XML
        ' column order changes these texts.
        Label_select_champ.Text = dsLang.Tables(1).Rows(0)(54) & ":"
        Label_select_season.Text = dsLang.Tables(1).Rows(0)(55) & ":"
        Label_state.Text = dsLang.Tables(1).Rows(0)(61)
        Label_state_main.Text = dsLang.Tables(1).Rows(0)(61)
        Button_sort.Text = dsLang.Tables(1).Rows(0)(62)
        Button_add.Text = dsLang.Tables(1).Rows(0)(63)
        Button_remove.Text = dsLang.Tables(1).Rows(0)(64)
        Button_Next.Text = dsLang.Tables(1).Rows(0)(65)
        MenuItem1.Text = dsLang.Tables(1).Rows(0)(66)
        MenuItem2.Text = dsLang.Tables(1).Rows(0)(67)
        Label_teams.Text = dsLang.Tables(1).Rows(0)(72) & "(0)"
        Label_home.Text = dsLang.Tables(1).Rows(0)(34)
        Label_away.Text = dsLang.Tables(1).Rows(0)(36)
        Label_matchday.Text = dsLang.Tables(1).Rows(0)(33)
        Label_champ_name.Text = dsLang.Tables(1).Rows(0)(106) & ":"

        ' A system league takes its name from existing files, so the name input is hidden.
        If league_type = "system" Then
            Label_champ_name.Visible = False
            TextBox_champ_name.Visible = False
        End If
        ' For a new system league, the countries come from the existing files, and MenuItem1 stays
        ' disabled until Button_Next builds the calendar.
        If mode = "new" And league_type = "system" Then
            'Dialog Box: new champ...
            '1.  System champ
            'Dialog Box:
            '1. country: ______          ( ComboBox )
            '2. season: ____-____        ( TextBox )
            GetChampsInfo()
            ListBox_teams.Items.Clear()
            MenuItem1.Enabled = False
            Dim i As Integer
            ' Repeats GetChampsInfo's own fill; Contains prevents double entries.
            For i = 1 To country_count
                If Not ComboBox_select_champ.Items.Contains(champs_info(i - 1, 0)) Then
                    ComboBox_select_champ.Items.Add(champs_info(i - 1, 0))
                End If
            Next
            Panel1.Visible = True
        End If

        ' For a new user league, champs_info is still loaded for the duplicate check in
        ' Button_Next, but the country list comes from countries.txt.
        If mode = "new" And league_type = "user" Then
            'Dialog Box: new champ...
            '2.  User champ
            Dim arrFiles() As String = Directory.GetFiles(path_to_data & "\", "*.txt")
            Dim files_name(arrFiles.Length - 1) As String
            Dim i As Integer
            For i = 1 To arrFiles.Length
                Dim s() As String = Split(arrFiles(i - 1), "\")
                files_name(i - 1) = s(s.Length - 1)
            Next
            Array.Sort(files_name)
            ReDim champs_info(files_name.Length - 1, 3)
            Dim fl As StreamReader
            Dim s1(), line_champ As String
            For i = 1 To files_name.Length
                fl = New StreamReader(path_to_data & "\" & files_name(i - 1))
                line_champ = fl.ReadLine()
                s1 = Split(line_champ, ";")
                champs_info(i - 1, 0) = s1(0)
                champs_info(i - 1, 1) = s1(1)
                champs_info(i - 1, 2) = s1(2)
                champs_info(i - 1, 3) = files_name(i - 1)
                fl.Close()
            Next
            country_count = files_name.Length
            ListBox_teams.Items.Clear()
            MenuItem1.Enabled = False
            ' countries.txt gives one country per line in its first semicolon field and ends with
            ' a line whose first field is "--end--".
            fl = New StreamReader(path_main & "\data\countries.txt")
            Dim fl_line() As String = Split(fl.ReadLine(), ";")
            While fl_line(0) <> "--end--"
                ComboBox_select_champ.Items.Add(fl_line(0))
                fl_line = Split(fl.ReadLine(), ";")
            End While
            fl.Close()
            Panel1.Visible = True
        End If

        ' Edit mode skips Panel1 and rebuilds the form state straight from file_to_edit.
        If mode = "edit" Then
            'reading of file_to_edit
            Panel1.Visible = False
            Label_state_main.Text = dsLang.Tables(1).Rows(0)(80)

            Cursor.Current = Cursors.WaitCursor

            ' The first pass reads the header line, then the team lines between "[Teams, start
            ' points]" and "[Calendar]".
            Dim reader As New StreamReader(path_to_data & "\" & file_to_edit)
            Dim i As Integer = 1
            Dim line_main As String = reader.ReadLine()
            Dim tmp() As String



            ' Header fields are: 0 country, 1 league name, 2 season, and 3 onward the points per
            ' result.
            tmp = Split(line_main, ";")

            While line_main <> "[Teams, start points]"
                line_main = reader.ReadLine()
            End While
            line_main = reader.ReadLine()
            Dim ss() As String
            ListBox_teams.Items.Clear()
            While line_main <> "[Calendar]"
                ss = Split(line_main, ";")
                ListBox_teams.Items.Add(ss(0))
                ' Assigns through the indexer, so a repeated team name keeps its last start points
                ' instead of throwing.
                start_points(ss(0)) = ss(1)
                i += 1
                line_main = reader.ReadLine()
            End While
            reader.Close()


            Cursor.Current = Cursors.WaitCursor
            count_teams = ListBox_teams.Items.Count
            ' Uses the same formulas as Button_Next; for 4 teams: 2 * 6 = 12 matches, 6 matchdays,
            ' 2 per matchday.
            count_matches = (count_teams / 2) * ((count_teams - 1) * 2)
            count_tours = (count_teams - 1) * 2
            count_matches_per_tour = count_teams / 2
            country_name = tmp(0)
            s_year = tmp(2)
            NameOfChamp = tmp(1)
            ' Rejoins fields 3 onward, so a header ending in "w=3;d=1;l=0" keeps that text exactly
            ' as read.
            points_per_result = String.Join(";", tmp, 3, tmp.Length - 3)


            '------ teams

            Button_sort_Click(sender, e)

            ' The teams were just sorted, so both team combos list names alphabetically.
            Dim counter As Integer
            For counter = 0 To ListBox_teams.Items.Count - 1
                ComboBox_home.Items.Add(ListBox_teams.Items(counter))
                ComboBox_away.Items.Add(ListBox_teams.Items(counter))
            Next

            ' Edit mode shows "country - league (season)"; new mode shows the country and season
            ' only.
            Label_champ.Text = country_name & " - " & tmp(1) & " (" & s_year & ")"

            For counter = 0 To count_tours - 1
                ComboBox_matchday.Items.Add(counter + 1)
            Next
            PictureBox2.Image = frmMain.ImageList1.Images.Item(0)
            PictureBox3.Image = frmMain.ImageList1.Images.Item(2)

            ' Builds the calendar table with six string columns in the order date, home, away,
            ' matchday, home result, away result; every Rows(i)(n) index on this form relies on
            ' that order.
            dsMatches = New DataSet
            Dim table As New Data.DataTable                 ''Calendar
            Dim column As Data.DataColumn

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "date"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "team_home"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "team_away"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "matchday"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "home_res"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "away_res"
            table.Columns.Add(column)

            dsMatches.Tables.Add(table)

            Dim row As DataRow
            ' Row 0 stays blank so match number i is row i.
            row = dsMatches.Tables(0).NewRow
            dsMatches.Tables(0).Rows.Add(row)

            ' The second pass reopens the file and skips to the calendar section.
            reader = New StreamReader(path_to_data & "\" & file_to_edit)
            line_main = reader.ReadLine()


            While line_main <> "[Calendar]"
                line_main = reader.ReadLine()
            End While
            Dim split_line(6) As String
            ' Each calendar line is number;matchday;date;home;away;home result;away result, and
            ' its fields are moved into the table's column order; line k after "[Calendar]"
            ' becomes row k regardless of its own number.
            For i = 1 To count_matches
                row = dsMatches.Tables(0).NewRow
                line_main = reader.ReadLine()
                split_line = Split(line_main, ";")
                dsMatches.Tables(0).Rows.Add(row)

                dsMatches.Tables(0).Rows(i)(0) = split_line(2)
                dsMatches.Tables(0).Rows(i)(1) = split_line(3)
                dsMatches.Tables(0).Rows(i)(2) = split_line(4)
                dsMatches.Tables(0).Rows(i)(3) = split_line(1)
                dsMatches.Tables(0).Rows(i)(4) = split_line(5)
                dsMatches.Tables(0).Rows(i)(5) = split_line(6)

            Next

            reader.Close()
            Hide_Match()

            MenuItem1.Enabled = True
            ' Selecting matchday index 0 raises SelectedIndexChanged, which fills ListBox1 with
            ' the first matchday.
            ComboBox_home.SelectedIndex = 0
            ComboBox_away.SelectedIndex = 0
            ComboBox_matchday.SelectedIndex = 0

            Panel1.Visible = False
            Cursor.Current = Cursors.Default

        End If
        Cursor.Current = Cursors.Default


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(dsLang.Tables(1).Rows(0)(68), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Adds the typed team unless it is empty (also what InputBox returns on cancel) or already
    ''' listed, then shows the new count.
    ''' </summary>
    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        team_add = InputBox(dsLang.Tables(1).Rows(0)(76), "allSoccer")
        If team_add <> "" Then
            If Not ListBox_teams.Items.Contains(team_add) Then
                ListBox_teams.Items.Add(team_add)
            End If
        End If
        Label_teams.Text = dsLang.Tables(1).Rows(0)(72) & ListBox_teams.Items.Count
    End Sub

    ''' <summary>
    ''' With no selection there is nothing to remove.
    ''' </summary>
    Private Sub Button_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_remove.Click
        If ListBox_teams.SelectedIndex = -1 Then
            Return
        Else
            ListBox_teams.Items.RemoveAt(ListBox_teams.SelectedIndex)
        End If
        Label_teams.Text = dsLang.Tables(1).Rows(0)(72) & ListBox_teams.Items.Count
    End Sub

    ''' <summary>
    ''' Sorts the team names by copying them into an array, applying Array.Sort and refilling the
    ''' list; Load and Button_Next also call it directly.
    ''' </summary>
    Private Sub Button_sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sort.Click
        Dim i As Integer
        Dim array_items(ListBox_teams.Items.Count - 1) As String
        For i = 0 To ListBox_teams.Items.Count - 1
            array_items(i) = ListBox_teams.Items(i)
        Next
        Array.Sort(array_items)
        ListBox_teams.Items.Clear()
        For i = 0 To array_items.Length - 1
            ListBox_teams.Items.Add(array_items(i))
        Next
    End Sub


    ''' <summary>
    ''' Validates the Panel1 inputs, rejects a league that already exists, then builds the empty
    ''' calendar for the listed teams.
    ''' </summary>
    Private Sub Button_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Next.Click
        If ComboBox_select_champ.SelectedIndex < 0 Then
            MsgBox(dsLang.Tables(1).Rows(0)(69), MsgBoxStyle.Information)
            ComboBox_select_champ.Focus()
            Return
        ElseIf TextBox_select_season.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(70), MsgBoxStyle.Information)
            TextBox_select_season.Focus()
            Return
        ElseIf league_type = "user" AndAlso TextBox_champ_name.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
            TextBox_champ_name.Focus()
            Return
        End If

        If league_type = "system" Then
            Cursor.Current = Cursors.WaitCursor
            Dim counter As Integer

            ' A system league counts as existing when a file has the same country and season.
            For counter = 1 To country_count
                If champs_info(counter - 1, 0) = ComboBox_select_champ.Text And champs_info(counter - 1, 2) = TextBox_select_season.Text Then
                    MsgBox(dsLang.Tables(1).Rows(0)(73), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Return
                End If
            Next
            Cursor.Current = Cursors.Default
        End If

        If league_type = "user" Then
            Cursor.Current = Cursors.WaitCursor
            Dim counter As Integer
            ' A user league must also match the league name to count as existing.
            For counter = 1 To country_count
                If champs_info(counter - 1, 0) = ComboBox_select_champ.Text And champs_info(counter - 1, 1) = TextBox_champ_name.Text And champs_info(counter - 1, 2) = TextBox_select_season.Text Then
                    MsgBox(dsLang.Tables(1).Rows(0)(73), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Return
                End If
            Next
            Cursor.Current = Cursors.Default
        End If

        ' Each team meets every other team at home and away, paired n/2 per matchday, so the count
        ' must be even and at least 2.
        If ListBox_teams.Items.Count < 2 Or ListBox_teams.Items.Count Mod 2 <> 0 Then
            MsgBox(dsLang.Tables(1).Rows(0)(71), MsgBoxStyle.Information)
        Else
            Cursor.Current = Cursors.WaitCursor
            count_teams = ListBox_teams.Items.Count
            ' For example, 6 teams give 3 * 10 = 30 matches over 10 matchdays.
            count_matches = (count_teams / 2) * ((count_teams - 1) * 2)
            count_tours = (count_teams - 1) * 2
            count_matches_per_tour = count_teams / 2
            country_name = ComboBox_select_champ.Text
            s_year = TextBox_select_season.Text


            '------ teams
            If league_type = "system" Then
                Dim counter_champs_info As Integer
                ' The loop has no early exit, so the last file in sorted order with this country
                ' supplies the league name.
                For counter_champs_info = 1 To country_count
                    If champs_info(counter_champs_info - 1, 0) = country_name Then
                        NameOfChamp = champs_info(counter_champs_info - 1, 1)
                    End If
                Next
            End If

            If league_type = "user" Then
                NameOfChamp = TextBox_champ_name.Text
            End If

            Button_sort_Click(sender, e)

            Dim counter As Integer
            For counter = 0 To ListBox_teams.Items.Count - 1
                ComboBox_home.Items.Add(ListBox_teams.Items(counter))
                ComboBox_away.Items.Add(ListBox_teams.Items(counter))
            Next

            Label_champ.Text = ComboBox_select_champ.Text & " (" & TextBox_select_season.Text & ")"

            For counter = 0 To count_tours - 1
                ComboBox_matchday.Items.Add(counter + 1)
            Next
            PictureBox2.Image = frmMain.ImageList1.Images.Item(0)
            PictureBox3.Image = frmMain.ImageList1.Images.Item(2)

            dsMatches = New DataSet
            Dim table As New Data.DataTable                 ''Calendar
            Dim column As Data.DataColumn

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "date"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "team_home"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "team_away"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "matchday"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "home_res"
            table.Columns.Add(column)

            column = New DataColumn
            column.DataType = Type.GetType("System.String")
            column.ColumnName = "away_res"
            table.Columns.Add(column)

            dsMatches.Tables.Add(table)
            Dim row As DataRow
            ' Row 0 is left blank, as in edit mode, so match numbers equal row numbers.
            row = dsMatches.Tables(0).NewRow
            dsMatches.Tables(0).Rows.Add(row)

            ' Fills each match with placeholders: date "../../.." (skipped when loading the
            ' picker), generic team names, matchday "0" (unassigned, which blocks saving) and
            ' "..." for both results.
            For counter = 1 To count_matches
                row = dsMatches.Tables(0).NewRow
                dsMatches.Tables(0).Rows.Add(row)
                dsMatches.Tables(0).Rows(counter)(0) = "../../.."
                dsMatches.Tables(0).Rows(counter)(1) = "Home"
                dsMatches.Tables(0).Rows(counter)(2) = "Away"
                dsMatches.Tables(0).Rows(counter)(3) = "0"
                dsMatches.Tables(0).Rows(counter)(4) = "..."
                dsMatches.Tables(0).Rows(counter)(5) = "..."
            Next
            Hide_Match()
            MenuItem1.Enabled = True
            ' Selecting matchday index 0 here lists the placeholder matches of matchday 1.
            ComboBox_home.SelectedIndex = 0
            ComboBox_away.SelectedIndex = 0
            ComboBox_matchday.SelectedIndex = 0


            Panel1.Visible = False
            Cursor.Current = Cursors.Default

        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Image = frmMain.ImageList1.Images.Item(1)
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Image = frmMain.ImageList1.Images.Item(0)
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.Image = frmMain.ImageList1.Images.Item(3)
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        PictureBox3.Image = frmMain.ImageList1.Images.Item(2)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Hide_Match()
    End Sub

    ''' <summary>
    ''' Lists the selected matchday's matches from dsMatches, where rows come n/2 per matchday after
    ''' the blank row 0; for 6 teams and matchday 3 (index 2), i_start = 2*3+1 = 7 and i_stop = 7+2
    ''' = 9.
    ''' </summary>
    Private Sub ComboBox_matchday_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_matchday.SelectedIndexChanged
        Hide_Match()
        Dim i_start As Integer = ComboBox_matchday.SelectedIndex * count_teams / 2 + 1
        Dim i_stop As Integer = (ComboBox_matchday.SelectedIndex * count_teams / 2 + 1 + (count_teams / 2 - 1))
        ListBox1.Items.Clear()
        Dim i As Integer
        For i = i_start To i_stop
            ListBox1.Items.Add(dsMatches.Tables(0).Rows(i)(0) & "; " & dsMatches.Tables(0).Rows(i)(1) & " - " & dsMatches.Tables(0).Rows(i)(2))
        Next

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Clearing the list leaves no match selected, and nothing is opened for it.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' Uses the same row arithmetic as the matchday list; for 6 teams, matchday index 2 and
        ' list entry index 2, the row is 2*3+1+2 = 9.
        Dim match_row As Integer = ComboBox_matchday.SelectedIndex * count_teams / 2 + 1 + ListBox1.SelectedIndex
        ComboBox_home.Text = dsMatches.Tables(0).Rows(match_row)(1)
        ComboBox_away.Text = dsMatches.Tables(0).Rows(match_row)(2)
        ' The placeholder date is not a date, so for an unset match the picker keeps its previous
        ' value.
        If dsMatches.Tables(0).Rows(match_row)(0) <> "../../.." Then
            m_picker.Value = dsMatches.Tables(0).Rows(match_row)(0)
        End If
        Show_Match()
    End Sub

    ''' <summary>
    ''' Confirms the edited match: writes date, teams and matchday into its row, resets both results
    ''' to "..." and re-lists the matchday.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim match_row As Integer = ComboBox_matchday.SelectedIndex * count_teams / 2 + 1 + ListBox1.SelectedIndex
        ' Stored as a short date string in the current culture, which
        ' ListBox1_SelectedIndexChanged later converts back into the picker.
        dsMatches.Tables(0).Rows(match_row)(0) = m_picker.Value.ToShortDateString()
        dsMatches.Tables(0).Rows(match_row)(1) = ComboBox_home.Text
        dsMatches.Tables(0).Rows(match_row)(2) = ComboBox_away.Text
        ' A matchday of 1 or more marks the match as assigned for MenuItem1's save check.
        dsMatches.Tables(0).Rows(match_row)(3) = ComboBox_matchday.SelectedIndex + 1
        dsMatches.Tables(0).Rows(match_row)(4) = "..."
        dsMatches.Tables(0).Rows(match_row)(5) = "..."
        Hide_Match()
        ' Calling the matchday handler directly rebuilds ListBox1 so the updated text shows.
        ComboBox_matchday_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Saves the calendar. date_string joins day, month, year, hour, minute and second with
    ''' underscores, without zero padding, so a new user league file gets a name that differs per
    ''' second.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim timenow As Date = Now()
        Dim date_string As String = timenow.Day & "_" & timenow.Month & "_" & timenow.Year & "_" & timenow.Hour & "_" & timenow.Minute & "_" & timenow.Second
        If mode = "new" Then
            Cursor.Current = Cursors.WaitCursor
            Dim i As Integer

            For i = 1 To count_matches
                ' A matchday of 0 means the match was never confirmed with PictureBox2, so nothing
                ' is written.
                If dsMatches.Tables(0).Rows(i)(3) = 0 Then
                    MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Return
                End If
            Next

            Dim fs_country_season As FileStream
            Dim sw As StreamWriter
            ' A system file is named by lowercased country and season, which Button_Next's
            ' duplicate check compares against later; a user file adds the timestamp.
            If league_type = "system" Then
                fs_country_season = New FileStream(path_to_data & "\" & country_name.ToLower & "_" & s_year & ".txt", FileMode.Create, FileAccess.Write)
            End If

            If league_type = "user" Then
                fs_country_season = New FileStream(path_to_data & "\" & country_name.ToLower & "_" & s_year & "_" & date_string & ".txt", FileMode.Create, FileAccess.Write)
            End If
            ' Writes UTF-16 text with a byte-order mark, which the StreamReaders on this form
            ' detect by default.
            sw = New StreamWriter(fs_country_season, System.Text.Encoding.Unicode)

            ' A new league gets fixed points of 3, 1 and 0 for win, draw and loss, and every team
            ' starts at 0 points.
            sw.WriteLine(country_name & ";" & NameOfChamp & ";" & s_year & ";w=3;d=1;l=0")
            sw.WriteLine("[Teams, start points]")
            For i = 1 To ListBox_teams.Items.Count
                sw.WriteLine(ListBox_teams.Items(i - 1) & ";0")
            Next
            sw.WriteLine("[Calendar]")
            For i = 1 To count_matches
                ' The last match is written without a line break, so the file ends on the final
                ' calendar line.
                If i = count_matches Then
                    sw.Write(i & ";" & dsMatches.Tables(0).Rows(i)(3) & ";" & dsMatches.Tables(0).Rows(i)(0) & ";" & dsMatches.Tables(0).Rows(i)(1) & ";" & dsMatches.Tables(0).Rows(i)(2) & ";" & dsMatches.Tables(0).Rows(i)(4) & ";" & dsMatches.Tables(0).Rows(i)(5))
                Else
                    sw.WriteLine(i & ";" & dsMatches.Tables(0).Rows(i)(3) & ";" & dsMatches.Tables(0).Rows(i)(0) & ";" & dsMatches.Tables(0).Rows(i)(1) & ";" & dsMatches.Tables(0).Rows(i)(2) & ";" & dsMatches.Tables(0).Rows(i)(4) & ";" & dsMatches.Tables(0).Rows(i)(5))
                End If
            Next
            sw.Close()

            ' Writes a companion file of the same name under details\, with one "--n" marker per
            ' match between "[Match Info]" and "[END]".
            If league_type = "user" Then
                fs_country_season = New FileStream(path_to_data & "\details\" & country_name.ToLower & "_" & s_year & "_" & date_string & ".txt", FileMode.Create, FileAccess.Write)
                sw = New StreamWriter(fs_country_season, System.Text.Encoding.Unicode)
                sw.WriteLine("[Match Info]")
                For i = 1 To count_matches
                    sw.WriteLine("--" & i)
                Next
                sw.WriteLine("[END]")
                sw.Close()
            End If

            If league_type = "system" Then
                fs_country_season = New FileStream(path_to_data & "\details\" & country_name.ToLower & "_" & s_year & ".txt", FileMode.Create, FileAccess.Write)
                sw = New StreamWriter(fs_country_season, System.Text.Encoding.Unicode)
                sw.WriteLine("[Match Info]")
                For i = 1 To count_matches
                    sw.WriteLine("--" & i)
                Next
                sw.WriteLine("[END]")
                sw.Close()

            End If

            Cursor.Current = Cursors.Default
            MsgBox(dsLang.Tables(1).Rows(0)(75), MsgBoxStyle.Information)
            Me.Close()
            Return
        End If

        ' Edit mode rewrites the whole file with the same check and layout, keeping the points per
        ' result and start points read in Load.
        If mode = "edit" Then
            Cursor.Current = Cursors.WaitCursor
            Dim i As Integer

            '-------------
            For i = 1 To count_matches
                If dsMatches.Tables(0).Rows(i)(3) = 0 Then
                    MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Return
                End If
            Next
            '-------------

            Dim path_edited As String
            ' A system file's path is rebuilt from the header country and season, while a user
            ' file keeps its timestamped name through file_to_edit.
            If league_type = "system" Then
                path_edited = path_to_data & "\" & country_name.ToLower & "_" & s_year & ".txt"
            End If

            If league_type = "user" Then
                path_edited = path_to_data & "\" & file_to_edit
            End If

            '----------

            Dim fs_country_season As FileStream
            Dim sw As StreamWriter
            fs_country_season = New FileStream(path_edited, FileMode.Create, FileAccess.Write)
            sw = New StreamWriter(fs_country_season, System.Text.Encoding.Unicode)

            sw.WriteLine(country_name & ";" & NameOfChamp & ";" & s_year & ";" & points_per_result)
            sw.WriteLine("[Teams, start points]")
            For i = 1 To ListBox_teams.Items.Count
                ' Start points are looked up by team name among the values read in Load.
                sw.WriteLine(ListBox_teams.Items(i - 1) & ";" & start_points(ListBox_teams.Items(i - 1)))
            Next
            sw.WriteLine("[Calendar]")
            For i = 1 To count_matches
                If i = count_matches Then
                    sw.Write(i & ";" & dsMatches.Tables(0).Rows(i)(3) & ";" & dsMatches.Tables(0).Rows(i)(0) & ";" & dsMatches.Tables(0).Rows(i)(1) & ";" & dsMatches.Tables(0).Rows(i)(2) & ";" & dsMatches.Tables(0).Rows(i)(4) & ";" & dsMatches.Tables(0).Rows(i)(5))
                Else
                    sw.WriteLine(i & ";" & dsMatches.Tables(0).Rows(i)(3) & ";" & dsMatches.Tables(0).Rows(i)(0) & ";" & dsMatches.Tables(0).Rows(i)(1) & ";" & dsMatches.Tables(0).Rows(i)(2) & ";" & dsMatches.Tables(0).Rows(i)(4) & ";" & dsMatches.Tables(0).Rows(i)(5))
                End If
            Next
            sw.Close()


            Cursor.Current = Cursors.Default
            MsgBox(dsLang.Tables(1).Rows(0)(81), MsgBoxStyle.Information)
            Me.Close()
            Return
        End If

    End Sub

End Class
