''' <summary>
''' Shows one match from a league or cup file and lets the user add, edit and remove that match's
''' events, which are kept in a details file of the same name under a details folder. The caller
''' fills the public fields before the form loads, and frmInfo_Load then reads the language table
''' and gets teams, date and score through LoadLeague or LoadCup, chosen by cup_name, before calling
''' FillEvents. The details file holds a "[Match Info]" line, then a "--&lt;match id&gt;" header per
''' match, each followed by its event lines "team;minute;player;code", and ends with "[END]";
''' FillEvents builds the file with CreateDetailsFile when it cannot be opened. Each change rewrites
''' the whole file and refills the list, and edit and remove find their line through
''' sel_index_details, the list position that equals the line's offset below the match header.
''' </summary>
Public Class frmInfo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Inputs the caller sets before showing the form: path_main is the root holding the data,
    ''' images and lang folders, cup_name "league" selects the league file layout, and cup_type
    ''' "international" turns on flags and country names; mode carries "new" or "edit" from opening
    ''' the event panel to pressing OK.
    ''' </summary>
    Public path_main, lang, cup_name, lang_xml, cup_type, mode, champ_name, league_type, path_to_data, file_to_edit As String
    ''' <summary>
    ''' Filled by loadXMLData_lang; every caption on the form is read from Tables(1).Rows(0) by
    ''' column number, so that table must exist before any of them is set.
    ''' </summary>
    Public dsLang As System.Data.DataSet
    Public match_id As Long
    ''' <summary>
    ''' Match data filled by LoadLeague or LoadCup and reused later for the labels, the list column
    ''' headers and the team choices in the event panel.
    ''' </summary>
    Dim home_team, away_team, play_date, round_name, str As String
    Dim round_id, season_id As Long
    Dim home_res, away_res, matchday As String
    ''' <summary>
    ''' i is a form-level counter shared by loops in several methods, so each loop overwrites it;
    ''' sel_index_details is -1 when no event is selected.
    ''' </summary>
    Dim i, sel_index_details As Integer
    ''' <summary>
    ''' Used only when building a league details file, which gets one header for each match numbered
    ''' 1 to count_matches.
    ''' </summary>
    Public count_matches As Integer
    ''' <summary>
    ''' Each row holds a country code in column 0 and its display name in column 1; LoadCup resizes
    ''' it and sets country_count to the number of rows filled.
    ''' </summary>
    Dim country_list(0, 1) As String
    Dim country_count As Integer

    ''' <summary>
    ''' Reads the language file named by lang_xml, so lang_xml must be set first; setting
    ''' XmlResolver to Nothing keeps the reader from resolving external resources named in the file.
    ''' </summary>
    Sub loadXMLData_lang()
        ' xml - lang
        Dim fsrLang As New IO.FileStream(lang_xml, System.IO.FileMode.Open)
        Dim xmlrLang As New System.Xml.XmlTextReader(fsrLang)
        xmlrLang.XmlResolver = Nothing
        dsLang = New DataSet
        Try
            dsLang.ReadXml(xmlrLang)
            xmlrLang.Close()
            fsrLang.Close()
        Catch notFound As System.IO.FileNotFoundException
            System.Windows.Forms.MessageBox.Show("File " & lang_xml & " not found.")
        Catch invalidXml As System.Xml.XmlException
            System.Windows.Forms.MessageBox.Show("XmlException occured")
        End Try
    End Sub

    ''' <summary>
    ''' Finds the match in a cup file by match_id and, for international cups, shows flags and swaps
    ''' country codes for names from countries.txt.
    ''' </summary>
    Private Sub LoadCup(ByVal sender As Object, ByVal e As System.EventArgs)
        PictureBox_home.Visible = False
        PictureBox_away.Visible = False

        Dim found As Boolean = False
        Dim objReader, cup_reader As System.IO.StreamReader
        Dim line_arr(), line As String

        ' countries.txt is read twice, once to count the "code;name" lines before "--end--" and
        ' once to fill the array sized by that count.
        If cup_type = "international" Then
            objReader = New System.IO.StreamReader(path_main & "\data\" & "countries.txt")
            line = objReader.ReadLine()
            i = 0
            Do While line <> "--end--"
                i = i + 1
                line = objReader.ReadLine()
            Loop
            objReader.Close()

            ' With 3 country lines, i is 3, the array gets rows 0 to 3, rows 0 to 2 are filled and
            ' country_count is 3, so the lookup loop below never reaches the spare row.
            ReDim country_list(i, 1)
            country_count = i

            objReader = New System.IO.StreamReader(path_main & "\data\" & "countries.txt")
            line = objReader.ReadLine()
            i = 0
            Do While line <> "--end--"
                line_arr = Split(line, ";")
                country_list(i, 0) = line_arr(0)
                country_list(i, 1) = line_arr(1)

                i = i + 1
                line = objReader.ReadLine()
            Loop
            objReader.Close()
        End If


        ' cup edit part
        cup_reader = New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        ' The first line of the cup file is read and dropped as a header before the loop starts.
        line = cup_reader.ReadLine()
        line = cup_reader.ReadLine()
        ' In VB comparing a String with Nothing treats Nothing as "", so an empty line ends the
        ' scan just as end of file does.
        Do While line <> Nothing
            If line = Nothing Then
                Exit Do
            End If

            ' Lines starting with "[" are section headers and carry no match.
            If line.Substring(0, 1) <> "[" Then

                line_arr = Split(line, ";")

                ' The string field is converted for comparison with the Long match_id; the loop
                ' does not stop on a hit, so if an id appears twice the last line wins. Cup lines
                ' have no matchday, so it is set empty.
                If line_arr(0) = match_id Then
                    home_team = line_arr(2)
                    away_team = line_arr(3)
                    home_res = line_arr(4)
                    away_res = line_arr(5)
                    play_date = line_arr(1)
                    matchday = ""

                End If
            End If
            line = cup_reader.ReadLine()
        Loop
        cup_reader.Close()
        ' Only the date goes to the info label; the teams and score are set by frmInfo_Load after
        ' this returns.
        Label_info.Text = (play_date)

        If cup_type = "international" Then
            PictureBox_home.Visible = True
            PictureBox_away.Visible = True

            ' Flags must be loaded before the names are replaced below, because the image files
            ' are named after the lower-cased country codes.
            PictureBox_home.Image = New System.Drawing.Bitmap(path_main & "/images/flags/" & home_team.ToLower & ".gif")
            PictureBox_away.Image = New System.Drawing.Bitmap(path_main & "/images/flags/" & away_team.ToLower & ".gif")

            ' Replaces each team code with its display name; a code missing from the list keeps
            ' the code as the team name.
            For i = 0 To country_count - 1
                If country_list(i, 0) = home_team Then
                    home_team = country_list(i, 1)
                End If
                If country_list(i, 0) = away_team Then
                    away_team = country_list(i, 1)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Reads a league file: it skips to the "[Calendar]" section and scans forward to the line
    ''' whose first field equals match_id.
    ''' </summary>
    Private Sub LoadLeague(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objReader As System.IO.StreamReader
        Dim line_arr() As String

        objReader = New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        str = objReader.ReadLine()
        Do While str <> "[Calendar]"
            str = objReader.ReadLine()
        Loop

        str = objReader.ReadLine()
        line_arr = Split(str, ";")

        ' The scan has no end-of-file check, so match_id must exist in the calendar.
        Do While CDbl(line_arr(0)) <> match_id
            str = objReader.ReadLine()
            line_arr = Split(str, ";")
        Loop

        ' League lines carry the matchday in field 1, which moves date, teams and scores one field
        ' to the right of the cup layout.
        home_team = line_arr(3)
        away_team = line_arr(4)
        home_res = line_arr(5)
        away_res = line_arr(6)
        play_date = line_arr(2)
        matchday = line_arr(1)

        objReader.Close()
        Label_info.Text = (play_date)

    End Sub

    ''' <summary>
    ''' Runs once when the form opens, so every public input field must already be set.
    ''' </summary>
    Private Sub frmInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel_add_event.Visible = False

        PictureBox_home.Image = Nothing
        PictureBox_away.Image = Nothing

        ' load cards.gif
        PictureBox_cards.Image = New System.Drawing.Bitmap(path_main & "/images" & "/" & "cards.gif")

        ' load lang
        lang_xml = path_main & "\lang" & "\" & lang & ".xml"
        ' Must come before any dsLang lookup below, since all captions come from the table it
        ' loads.
        loadXMLData_lang()

        ListView_details.Font = New Font("Verdana", 8.25, FontStyle.Regular)

        Label_champ_name.Text = champ_name

        ' load cup
        mode = "new"
        ' Only the exact value "league" selects the league parser; any other cup_name is read as a
        ' cup file.
        If cup_name = "league" Then
            PictureBox_home.Visible = False
            PictureBox_away.Visible = False
            LoadLeague(sender, e)
        Else
            LoadCup(sender, e)
        End If

        Label_home_team.Text = home_team
        Label_away_team.Text = away_team

        If home_res <> "..." Then
            Label_home_res.Text = home_res
            Label_away_res.Text = away_res
        Else
            Label_home_res.Text = "..."
            Label_away_res.Text = "..."
        End If

        ' set texts
        ColumnHeader2.Text = (dsLang.Tables(1).Rows(0).Item(99) & ".")
        ' The home and away columns take the team names, matching FillEvents, which puts team 1
        ' events in the first of these columns and team 2 events in the second.
        ColumnHeader3.Text = (home_team)
        ColumnHeader4.Text = (away_team)

        MenuItem_events.Text = (dsLang.Tables(1).Rows(0).Item(100))
        MenuItem_close.Text = (dsLang.Tables(1).Rows(0).Item(82))
        MenuItem_add.Text = (dsLang.Tables(1).Rows(0).Item(63) & "...")
        MenuItem_edit.Text = (dsLang.Tables(1).Rows(0).Item(57))
        MenuItem_remove.Text = (dsLang.Tables(1).Rows(0).Item(64))

        MenuItem_context_add.Text = (dsLang.Tables(1).Rows(0).Item(63) & "...")
        MenuItem_context_edit.Text = (dsLang.Tables(1).Rows(0).Item(57))
        MenuItem_context_remove.Text = (dsLang.Tables(1).Rows(0).Item(64))

        Label_minute.Text = (dsLang.Tables(1).Rows(0).Item(99) & ".:")
        Label_team.Text = (dsLang.Tables(1).Rows(0).Item(22) & ":")
        Label_event.Text = (dsLang.Tables(1).Rows(0).Item(100) & ":")
        Label_player.Text = (dsLang.Tables(1).Rows(0).Item(102) & ":")
        Button_cancel.Text = (dsLang.Tables(1).Rows(0).Item(67))


        ' Filled last; it may create the details file if it does not exist yet.
        FillEvents(sender, e)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Rebuilds the event list from the lines under this match's "--&lt;id&gt;" header, one list
    ''' item per event line in file order, which is the order edit and remove count on.
    ''' </summary>
    Private Sub FillEvents(ByVal sender As Object, ByVal e As System.EventArgs)
        ListView_details.Items.Clear()

        Dim under_match As Boolean = False

        ' create listviewitem for icon
        Dim list_item As ListViewItem
        Dim sub_item As ListViewItem.ListViewSubItem

        ' read data
        Dim obj_reader As IO.StreamReader
        Dim line_arr() As String

        ' If the details file cannot be opened it is created with empty match blocks and opened
        ' again.
        Try
            obj_reader = New System.IO.StreamReader(path_to_data & "\details\" & file_to_edit)
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            CreateDetailsFile()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            obj_reader = New System.IO.StreamReader(path_to_data & "\details\" & file_to_edit)
        End Try
        str = obj_reader.ReadLine()


        ' under_match is switched on at this match's header and off at any other header, so only
        ' lines inside this block are shown.
        Do While str <> "[END]"
            If str = "[END]" Then Exit Do

            ' detect new match
            If str.Substring(0, 2) = "--" Then
                If str = "--" & match_id Then
                    under_match = True
                Else
                    under_match = False
                End If
            End If

            If under_match = True Then
                ' The header line itself starts with "-" and is skipped here, so only event lines
                ' become list items.
                If str.Substring(0, 1) <> "-" Then
                    line_arr = Split(str, ";")
                    ' Event codes g, yc, rc, p, i and o map to images 0 to 5; an unknown code
                    ' leaves the item with no image index set.
                    list_item = New ListViewItem
                    ' show img
                    Select Case line_arr(3)
                        Case "g"
                            list_item.ImageIndex = 0
                        Case "yc"
                            list_item.ImageIndex = 1
                        Case "rc"
                            list_item.ImageIndex = 2
                        Case "p"
                            list_item.ImageIndex = 3
                        Case "i"
                            list_item.ImageIndex = 4
                        Case "o"
                            list_item.ImageIndex = 5
                    End Select
                    ListView_details.Items.Add(list_item)

                    ' Subitems follow in the order minute, home player, away player; field 0
                    ' decides which side gets the player name.
                    sub_item = New ListViewItem.ListViewSubItem
                    sub_item.Text = (line_arr(1))
                    list_item.SubItems.Add(sub_item)

                    '' home
                    sub_item = New ListViewItem.ListViewSubItem
                    ' For "2;67;Name;g" the minute is 67, the home cell stays empty and Name goes
                    ' to the away cell.
                    If CDbl(line_arr(0)) = 1 Then
                        sub_item.Text = (line_arr(2))
                    Else
                        sub_item.Text = ("")
                    End If
                    list_item.SubItems.Add(sub_item)

                    '' away
                    sub_item = New ListViewItem.ListViewSubItem
                    If CDbl(line_arr(0)) = 2 Then
                        sub_item.Text = (line_arr(2))
                    Else
                        sub_item.Text = ("")
                    End If
                    list_item.SubItems.Add(sub_item)
                End If
            End If

            str = obj_reader.ReadLine()

        Loop

        obj_reader.Close()
        ' The list was rebuilt with nothing selected, so the stored selection is cleared too.
        sel_index_details = -1
    End Sub

    ''' <summary>
    ''' Writes a new details file with an empty block for each match; FileMode.Create replaces any
    ''' existing file.
    ''' </summary>
    Private Sub CreateDetailsFile()
        Dim file_path As String = path_to_data & "\details\" & file_to_edit
        Dim fs As New IO.FileStream(file_path, IO.FileMode.Create, IO.FileAccess.Write)
        Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
        Dim obj_reader As IO.StreamReader
        Dim line_arr() As String

        Dim matches_str() As String

        ' For a league the headers are "--1" to "--count_matches": with 3 matches the file is
        ' "[Match Info]", "--1", "--2", "--3", "[END]".
        If cup_name = "league" Then
            sw.WriteLine("[Match Info]")
            For i = 1 To count_matches
                sw.WriteLine("--" & i)
            Next
            sw.WriteLine("[END]")
            sw.Close()
        End If

        ' For a cup the ids are taken from the cup file in file order, skipping its first line and
        ' "[" lines like LoadCup does.
        If cup_name <> "league" Then
            Dim under_match As Boolean = False
            obj_reader = New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
            Dim line As String
            line = obj_reader.ReadLine()
            line = obj_reader.ReadLine()

            ' add matches to matches() 
            i = 1
            Do While line <> Nothing
                If line = Nothing Then
                    Exit Do
                End If

                If line.Substring(0, 1) <> "[" Then
                    line_arr = Split(line, ";")
                    ' The array grows one slot per match, and slot 0 is never used because i
                    ' starts at 1.
                    ReDim Preserve matches_str(i)
                    matches_str(i) = line_arr(0)
                    i = i + 1
                End If
                line = obj_reader.ReadLine()
            Loop
            obj_reader.Close()

            sw.WriteLine("[Match Info]")
            ' Writes one "--<id>" header per collected id, so the blocks follow the order of the
            ' cup file.
            For i = 1 To UBound(matches_str)
                sw.WriteLine("--" & matches_str(i))
            Next
            sw.WriteLine("[END]")
            sw.Close()
        End If
    End Sub

    Private Sub MenuItem_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the event panel for a new event and locks the menus until OK or Cancel closes it.
    ''' </summary>
    Private Sub MenuItem_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_add.Click
        mode = "new"
        ' panel add event enable
        MenuItem_events.Enabled = False
        MenuItem_close.Enabled = False

        ' panel add event
        Label_state.Text = (dsLang.Tables(1).Rows(0).Item(63) & " ...")
        TextBox_minute.Text = ("")
        TextBox_player.Text = ""

        ComboBox_team.Items.Clear()
        ComboBox_team.Items.Add(home_team)
        ComboBox_team.Items.Add(away_team)

        ComboBox_event.Items.Clear()
        ' The event choices must stay in the order of the codes g, yc, rc, p, i, o, since
        ' Button_ok and the preview image map them by index.
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(103))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(104))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(105))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(131))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(132))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(133))

        ' Selecting the first event also fires the preview image handler.
        ComboBox_event.SelectedIndex = 0

        Panel_add_event.Visible = True

    End Sub

    ''' <summary>
    ''' Closes the panel without touching the file and unlocks the menus.
    ''' </summary>
    Private Sub Button_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        MenuItem_events.Enabled = True
        MenuItem_close.Enabled = True
        Panel_add_event.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the panel's event in mode "new" by appending it to this match's block, or in mode
    ''' "edit" by replacing the selected line, then rewrites the whole details file.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        ' Minute and player must both be filled; nothing else about their content is checked.
        If TextBox_minute.Text = "" Or TextBox_player.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0).Item(74), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' check team & event selection
        If ComboBox_team.Text = "" Or ComboBox_event.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0).Item(74), MsgBoxStyle.Information)
            Exit Sub
        End If

        PictureBox1.Image = Nothing


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' add event
        Dim matches(), details() As String
        Dim x, y, a As Long
        Dim obj_reader As IO.StreamReader


        ' matches holds every line up to and including this match's header, details holds the
        ' rest; both are filled from index 1, so index 0 is never written.
        x = 1
        y = 0

        obj_reader = New System.IO.StreamReader(path_to_data & "\details\" & file_to_edit)
        Dim line As String
        line = obj_reader.ReadLine()

        ' check mode new or edit
        If mode = "new" Then 'mode = new
            ' Copies lines up to the header; the header is stored as the last item of matches.
            Do While line <> "--" & match_id
                ReDim Preserve matches(x)
                matches(x) = line
                x = x + 1
                line = obj_reader.ReadLine()

            Loop
            ReDim Preserve matches(x)
            matches(x) = line

            line = obj_reader.ReadLine()
            ' Reads this match's existing events until the next header or "[END]"; the line that
            ' stops the loop stays in line for the branches below.
            If line <> "[END]" Then
                Do While line.Substring(0, 2) <> "--"
                    y = y + 1
                    ReDim Preserve details(y)
                    details(y) = line
                    line = obj_reader.ReadLine()
                    If line = "[END]" Then
                        Exit Do
                    End If
                Loop
            End If

            ' writing
            ' add event
            Dim event_code As String
            Dim team_id As Short

            ' The first team choice is saved as 1 (home) and the second as 2 (away), the values
            ' FillEvents reads back.
            If ComboBox_team.SelectedIndex = 0 Then
                team_id = 1
            End If
            If ComboBox_team.SelectedIndex = 1 Then
                team_id = 2
            End If

            ' The code is chosen from the same index order as the combo box items.
            If ComboBox_event.SelectedIndex = 0 Then event_code = "g"
            If ComboBox_event.SelectedIndex = 1 Then event_code = "yc"
            If ComboBox_event.SelectedIndex = 2 Then event_code = "rc"
            If ComboBox_event.SelectedIndex = 3 Then event_code = "p"
            If ComboBox_event.SelectedIndex = 4 Then event_code = "i"
            If ComboBox_event.SelectedIndex = 5 Then event_code = "o"

            If cup_name = "league" Then
                y = y + 1
                ReDim Preserve details(y)
                details(y) = team_id & ";" & TextBox_minute.Text & ";" & TextBox_player.Text & ";" & event_code
            Else
                y = y + 1
                ReDim Preserve details(y)
                details(y) = team_id & ";" & TextBox_minute.Text & ";" & TextBox_player.Text & ";" & event_code
            End If

            ' Another match follows, so after the new event the rest of the file from that header
            ' up to "[END]" is copied. Example: "[Match Info]", "--1", "1;12;A;g", "--2", "[END]"
            ' with match 1 gives the new event after "1;12;A;g" and before "--2".
            If line.Substring(0, 2) = "--" Then ' cup 
                y = y + 1
                ReDim Preserve details(y)
                details(y) = line
                line = obj_reader.ReadLine()
                Do While line <> "[END]" ' read rounds
                    y = y + 1
                    ReDim Preserve details(y)
                    details(y) = line
                    line = obj_reader.ReadLine()
                Loop
                obj_reader.Close()
                ' write details
                Dim fs As New IO.FileStream(path_to_data & "\details\" & file_to_edit, IO.FileMode.Create, IO.FileAccess.Write)
                Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
                For a = 1 To UBound(matches)
                    sw.WriteLine(matches(a))
                Next
                For a = 1 To (UBound(details))
                    sw.WriteLine(details(a))
                Next
                sw.WriteLine("[END]")
                sw.Close()
            End If

            ' This match was the last block, so the new event is its last line and the file is
            ' written straight away.
            If line = "[END]" Then 'write for league
                obj_reader.Close()
                Dim fs As New IO.FileStream(path_to_data & "\details\" & file_to_edit, IO.FileMode.Create, IO.FileAccess.Write)
                Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
                For a = 1 To UBound(matches)
                    sw.WriteLine(matches(a))
                Next
                For a = 1 To (UBound(details))
                    sw.WriteLine(details(a))
                Next
                sw.WriteLine("[END]")
                sw.Close()
            End If
        End If

        ' edit event

        If mode = "edit" Then
            ' Edit mode copies the head of the file the same way, then keeps the events before the
            ' selected one.
            Do While line <> "--" & match_id
                ReDim Preserve matches(x)
                matches(x) = line
                x = x + 1
                line = obj_reader.ReadLine()

            Loop
            ReDim Preserve matches(x)
            matches(x) = line

            ' matches part end

            y = 0
            ' sel_index_details lines are kept unchanged, so the edited event goes back at the
            ' same position within the block.
            For a = 0 To sel_index_details - 1
                line = obj_reader.ReadLine()
                y = y + 1
                ReDim Preserve details(y)
                details(y) = line
            Next

            ' This is the selected event's old line; it is read and dropped, and the panel values
            ' replace it.
            line = obj_reader.ReadLine()

            Dim event_code As String
            Dim team_id As Short

            If ComboBox_team.SelectedIndex = 0 Then
                team_id = 1
            End If
            If ComboBox_team.SelectedIndex = 1 Then
                team_id = 2
            End If

            If ComboBox_event.SelectedIndex = 0 Then event_code = "g"
            If ComboBox_event.SelectedIndex = 1 Then event_code = "yc"
            If ComboBox_event.SelectedIndex = 2 Then event_code = "rc"
            If ComboBox_event.SelectedIndex = 3 Then event_code = "p"
            If ComboBox_event.SelectedIndex = 4 Then event_code = "i"
            If ComboBox_event.SelectedIndex = 5 Then event_code = "o"
            If cup_name = "league" Then
                y = y + 1
                ' add event
                ReDim Preserve details(y)
                details(y) = team_id & ";" & TextBox_minute.Text & ";" & TextBox_player.Text & ";" & event_code
            Else
                y = y + 1
                ' add event
                ReDim Preserve details(y)
                details(y) = team_id & ";" & TextBox_minute.Text & ";" & TextBox_player.Text & ";" & event_code
            End If


            ' Reads the line after the replaced event so the loop below copies the rest of the
            ' file up to "[END]".
            line = obj_reader.ReadLine()

            Do While line <> "[END]"
                y = y + 1
                ReDim Preserve details(y)
                details(y) = line
                line = obj_reader.ReadLine()
            Loop
            obj_reader.Close()
            ' write details
            Dim fs As New IO.FileStream(path_to_data & "\details\" & file_to_edit, IO.FileMode.Create, IO.FileAccess.Write)
            Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
            For a = 1 To UBound(matches)
                sw.WriteLine(matches(a))
            Next
            For a = 1 To (UBound(details))
                sw.WriteLine(details(a))
            Next
            sw.WriteLine("[END]")
            sw.Close()
        End If

        ' The list is rebuilt from the file just written, so it always shows what was saved.
        FillEvents(sender, e)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        MenuItem_events.Enabled = True
        MenuItem_close.Enabled = True
        Panel_add_event.Visible = False

        ' Resets mode so that opening the panel again starts as an add unless edit sets it.
        mode = "new"

    End Sub

    ''' <summary>
    ''' Removes the selected event by copying the file without that line.
    ''' </summary>
    Private Sub MenuItem_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_remove.Click

        ' Nothing is done when the list is empty or no event is selected.
        If ListView_details.Items.Count = 0 Then Return
        If sel_index_details < 0 Then Return

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' read details
        Dim obj_reader As IO.StreamReader

        Dim matches(), details() As String
        Dim a, x, y As Long

        x = 1

        obj_reader = New System.IO.StreamReader(path_to_data & "\details\" & file_to_edit)
        Dim line As String = obj_reader.ReadLine()

        ' matches part start
        Do While line <> "--" & match_id
            ReDim Preserve matches(x)
            matches(x) = line
            x = x + 1
            line = obj_reader.ReadLine()
        Loop
        ReDim Preserve matches(x)
        matches(x) = line

        ' matches part end

        y = 1
        ' Keeps the sel_index_details events that come before the selected one.
        For a = 0 To sel_index_details - 1
            line = obj_reader.ReadLine()
            ReDim Preserve details(y)
            details(y) = line
            y = y + 1
        Next

        ' delete line (nothing)
        line = obj_reader.ReadLine()
        ' read enent line
        line = obj_reader.ReadLine()
        ' The selected line was read and dropped just above; the loop keeps everything after it up
        ' to "[END]".
        Do While line <> "[END]"
            ReDim Preserve details(y)
            details(y) = line
            y = y + 1
            line = obj_reader.ReadLine()

        Loop
        obj_reader.Close()

        ' write details

        Dim fs As New IO.FileStream(path_to_data & "\details\" & file_to_edit, IO.FileMode.Create, IO.FileAccess.Write)
        Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)

        ' write matches
        For a = 1 To (UBound(matches))
            sw.WriteLine(matches(a))
        Next

        ' write events
        If y > 1 Then
            ' This runs only when y > 1, meaning at least one line was kept; otherwise details was
            ' never dimensioned and UBound on it would fail.
            For a = 1 To (UBound(details))
                sw.WriteLine(details(a))
            Next
        End If

        sw.WriteLine("[END]")
        sw.Close()

        ' Rebuilding the list also resets sel_index_details to -1.
        FillEvents(sender, e)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub ListView_details_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_details.SelectedIndexChanged
        ' The index kept here is also the event's position inside this match's block in the
        ' details file, because FillEvents adds one list item per event line in file order; edit
        ' and remove rely on that to find the line to change. With no item selected it is -1.
        sel_index_details = -1
        For i = 0 To ListView_details.Items.Count - 1
            If ListView_details.Items(i).Selected = True Then
                sel_index_details = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the preview image at the same index as the chosen event, so ImageList1 must hold its
    ''' images in the order of the event choices.
    ''' </summary>
    Private Sub ComboBox_event_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_event.SelectedIndexChanged
        If ComboBox_event.SelectedIndex >= 0 Then
            PictureBox1.Image = ImageList1.Images(ComboBox_event.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Opens the panel filled with the selected event by reading its line from the details file.
    ''' </summary>
    Private Sub MenuItem_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_edit.Click

        If ListView_details.Items.Count = 0 Then Exit Sub
        If sel_index_details < 0 Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mode = "edit"
        ' panel add event enable
        MenuItem_events.Enabled = False
        MenuItem_close.Enabled = False

        ' panel add event
        Label_state.Text = (dsLang.Tables(1).Rows(0).Item(57))

        ComboBox_team.Items.Clear()
        ComboBox_team.Items.Add(home_team)
        ComboBox_team.Items.Add(away_team)

        ComboBox_event.Items.Clear()
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(103))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(104))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(105))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(131))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(132))
        ComboBox_event.Items.Add(dsLang.Tables(1).Rows(0).Item(133))

        Dim line_arr() As String

        Dim obj_reader As IO.StreamReader
        obj_reader = New System.IO.StreamReader(path_to_data & "\details\" & file_to_edit)
        str = obj_reader.ReadLine()
        ' Finds this match's header, then skips sel_index_details lines to land on the selected
        ' event.
        Do While str <> "--" & match_id
            str = obj_reader.ReadLine()
        Loop
        For i = 0 To sel_index_details - 1
            str = obj_reader.ReadLine()
        Next
        str = obj_reader.ReadLine()
        obj_reader.Close()

        line_arr = Split(str, ";")
        TextBox_minute.Text = line_arr(1)
        TextBox_player.Text = line_arr(2)
        ' Team 1 or 2 becomes combo index 0 or 1; for "2;45;X;yc" the minute is 45, the player X,
        ' the team index 1 and the event index 1.
        ComboBox_team.SelectedIndex = CDbl(line_arr(0)) - 1

        ' An unknown code leaves the event choice as it is after the list was reloaded.
        If line_arr(3) = "g" Then
            ComboBox_event.SelectedIndex = 0
        End If
        If line_arr(3) = "yc" Then
            ComboBox_event.SelectedIndex = 1
        End If
        If line_arr(3) = "rc" Then
            ComboBox_event.SelectedIndex = 2
        End If
        If line_arr(3) = "p" Then
            ComboBox_event.SelectedIndex = 3
        End If
        If line_arr(3) = "i" Then
            ComboBox_event.SelectedIndex = 4
        End If
        If line_arr(3) = "o" Then
            ComboBox_event.SelectedIndex = 5
        End If

        Panel_add_event.Visible = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' The context menu entries run the same handlers as the main menu items.
    ''' </summary>
    Private Sub MenuItem_context_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_context_add.Click
        MenuItem_add_Click(sender, e)
    End Sub

    Private Sub MenuItem_context_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_context_edit.Click
        MenuItem_edit_Click(sender, e)
    End Sub

    Private Sub MenuItem_context_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_context_remove.Click
        MenuItem_remove_Click(sender, e)
    End Sub
End Class
