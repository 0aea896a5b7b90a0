' Edits one cup season's data file and keeps a matching details file up to date. The data file
' starts with a header line "name;season;type". Round blocks follow, each a bracketed line
' "[name;roundtype;matchtype;phase]" and then match lines "number;date;home;away;score;score".
' Load loads the localized UI text and, for a new cup, creates the file; FillRounds then lists the
' rounds, and selecting a round reads its match lines into the match list. Each add, edit, move or
' remove reads the whole file into a 1-based string array, splices it and rewrites the file in
' UTF-16. A file of the same name under the details folder holds one "--number" marker per match
' between "[Match Info]" and "[END]", and the once flag stops the list handlers from reacting
' while the lists are refilled.
Imports System.IO
Imports System.Xml
Partial Public Class frmCL_add

	''' <summary>
	''' Builds the designer controls, then puts a DateTimePicker at the placeholder label's position
	''' and size, so the designer layout decides where the date field sits.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		m_picker = New DateTimePickerControl.DateTimePicker
		m_picker.Location = labelPlaceHolder.Location
		m_picker.Size = labelPlaceHolder.Size
		m_picker.Format = DateTimePickerControl.DateTimePickerFormat.Short

		'Add your picker to the parent control
		labelPlaceHolder.Parent.Controls.Add(m_picker)
		' The placeholder is removed only after the picker is added, because its Parent is the
		' container both calls go through.
		labelPlaceHolder.Parent.Controls.Remove(labelPlaceHolder)
	End Sub

#Region " Public variables "
    ''' <summary>
    ''' Localized UI strings; every label reads Tables(1).Rows(0) by column index, so the language
    ''' XML has to keep the same column order.
    ''' </summary>
    Public dsLang As System.Data.DataSet
    ''' <summary>
    ''' lang names the language file; Load builds lang_xml from it as
    ''' path_main\lang\&lt;lang&gt;.xml.
    ''' </summary>
    Public lang_xml, lang As String
    ''' <summary>
    ''' Root folder holding the lang subfolder and data\countries.txt.
    ''' </summary>
    Public path_main As String
    Public cup_name As String
    Public state As String
    Public mode As String
    ''' <summary>
    ''' Name of the season data file inside path_to_data; for a new cup Load points it at the file
    ''' it creates, and the details file uses the same name under path_to_data\details.
    ''' </summary>
    Public file_to_edit As String
    Public path_to_data As String
	''' <summary>
	''' "clubs" uses free-text team boxes and "international" uses the country list; any other value
	''' skips both team branches in the match handlers.
	''' </summary>
	Public cup_type As String
    ''' <summary>
    ''' Written as the first field of a new data file's header line.
    ''' </summary>
    Public cup_name_to_write As String
	Public season As String
    ''' <summary>
    ''' "system" or "user": chooses how Load names a newly created data file.
    ''' </summary>
    Public opener As String
	Private frmMain As Form1
	''' <summary>
	''' Form-level counter that most methods and CreateDetailsFile reuse as a loop index; each sets
	''' it before use.
	''' </summary>
	Dim i As Integer
	''' <summary>
	''' -1 means no round selected; menu actions index ListView_round with this value.
	''' </summary>
	Dim sel_index_round As Integer
	''' <summary>
	''' -1 means no match selected; match actions index ListView_match with this value.
	''' </summary>
	Dim sel_index_match As Integer
	''' <summary>
	''' Number of filled rows in country_list.
	''' </summary>
	Dim country_count As Integer
	''' <summary>
	''' Match the current operation works on. GetMatchNumber sets it for new matches, the others
	''' read it from the match list's fifth column, and AddMatchDetails and RemoveMatchDetails use
	''' it.
	''' </summary>
	Dim match_number As Integer
	''' <summary>
	''' Line count of the details file, set by CheckDetailsStrings.
	''' </summary>
	Dim strings_count As Integer
	Public season_id As Long
    Public match_id As Long
#End Region

#Region " Private variables "
    Private WithEvents m_picker As DateTimePickerControl.DateTimePicker
	''' <summary>
	''' Scratch item shared by FillRounds and the match list loader while they build rows.
	''' </summary>
	Private list_item As System.Windows.Forms.ListViewItem
	Private sub_item As System.Windows.Forms.ListViewItem.ListViewSubItem
	''' <summary>
	''' True while the round panel adds a round, False while it edits the selected one;
	''' Button_round_ok_Click branches on it.
	''' </summary>
	Dim round_new As Boolean = True
	''' <summary>
	''' True while the match panel adds a match, False while it edits the selected one;
	''' Button_ok_match_Click branches on it.
	''' </summary>
	Dim match_new As Boolean = True
	''' <summary>
	''' False while a list is being cleared or refilled, so the two SelectedIndexChanged handlers
	''' ignore the events this raises.
	''' </summary>
	Dim once As Boolean = False
    ''' <summary>
    ''' Rows of the countries file: column 0 fills the team combos, and column 1 keeps the second
    ''' field of each line.
    ''' </summary>
    Dim country_list(0, 1) As String
#End Region

	''' <summary>
	''' Loads the XML at lang_xml into a fresh dsLang; on an XML parse error a message is shown and
	''' dsLang remains an empty DataSet.
	''' </summary>
	Public Sub loadXMLData_lang()
		Dim stream As New FileStream(lang_xml, FileMode.Open)
		Dim reader As New XmlTextReader(stream)
		dsLang = New DataSet
		Try
			dsLang.ReadXml(reader)
			reader.Close()
			stream.Close()
		Catch ex2 As FileNotFoundException
			MessageBox.Show(("File " & lang_xml & " not found."))
		Catch ex3 As XmlException
			MessageBox.Show("XmlException occured")
		End Try
	End Sub

	''' <summary>
	''' Rebuilds the round list from every line that starts with "[". Fields are stored as
	''' name;roundtype;matchtype;phase, but the columns hold name, phase, matchtype, roundtype, so
	''' each method that rebuilds a header joins SubItems 0;3;2;1 to restore file order.
	''' </summary>
	Private Sub FillRounds()
		ListView_round.Items.Clear()
		Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
		Dim line, round_data() As String
		line = myReader.ReadLine()
		While line <> Nothing
			' The cup header line and the match lines are skipped here; only bracketed round
			' headers become list items.
			If line.Substring(0, 1) = "[" Then
				' Substring(1, Length - 2) drops the brackets, so "[Cup A;group;1-leg
				' match;final]" splits into "Cup A", "group", "1-leg match", "final".
				round_data = Split(line.Substring(1, line.Length - 2), ";")
				list_item = New ListViewItem(round_data(0))
				ListView_round.Items.Add(list_item)
				sub_item = New ListViewItem.ListViewSubItem
				sub_item.Text = round_data(3)
				list_item.SubItems.Add(sub_item)
				sub_item = New ListViewItem.ListViewSubItem
				sub_item.Text = round_data(2)
				list_item.SubItems.Add(sub_item)
				sub_item = New ListViewItem.ListViewSubItem
				sub_item.Text = round_data(1)
				list_item.SubItems.Add(sub_item)
			End If
			line = myReader.ReadLine()
		End While
		myReader.Close()
	End Sub

	''' <summary>
	''' The next free match number is one more than the highest number in any match line, starting
	''' from 1. Numbers 1, 3 and 2 in the file give 4, and a file with no matches gives 1. The scan
	''' covers the whole file, so numbers are unique across all rounds.
	''' </summary>
	Private Sub GetMatchNumber()
		Cursor.Current = Cursors.WaitCursor
		Dim match_num As Integer = 1
		Dim match_num_old As Integer
		Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
		Dim line, match_data() As String
		' The first line is the cup header, so the scan starts with the second.
		line = myReader.ReadLine() 'first string
		line = myReader.ReadLine() 'second string
		While line <> Nothing
			If line.Substring(0, 1) <> "[" Then
				match_data = Split(line, ";")
				match_num_old = CInt(match_data(0))
				If match_num_old >= match_num Then
					match_num = match_num_old + 1
				End If
			End If
			line = myReader.ReadLine()
		End While
		myReader.Close()
		match_number = match_num
		Cursor.Current = Cursors.Default
	End Sub

	''' <summary>
	''' Counts every line of the details file; callers take 2 or fewer as meaning only "[Match
	''' Info]" and "[END]" remain.
	''' </summary>
	Private Sub CheckDetailsStrings()
		Dim str As String
		Dim myReader As New System.IO.StreamReader(path_to_data & "\details\" & file_to_edit)
		strings_count = 0
		str = myReader.ReadLine()
		While str <> Nothing
			strings_count = strings_count + 1
			str = myReader.ReadLine()
		End While
		myReader.Close()
	End Sub

	''' <summary>
	''' Writes a new details file with a "--number" line for each match in the data file, in file
	''' order, between "[Match Info]" and "[END]". Callers use it only right after a match was
	''' added, when no details file exists yet.
	''' </summary>
	Private Sub CreateDetailsFile()
		Dim fileName As String = path_to_data & "\details\" & file_to_edit
		Dim fs As FileStream = New FileStream(fileName, FileMode.Create, FileAccess.Write)
		Dim matches() As String
        Dim match() As String
        Dim line As String
		Dim sWriter As StreamWriter = New StreamWriter(fs, System.Text.Encoding.Unicode)
		Dim match_overview As StreamReader = New StreamReader(path_to_data & "\" & file_to_edit)
		line = match_overview.ReadLine() 'first string
		line = match_overview.ReadLine() 'second string
		i = 1
		While line <> Nothing
			If line = Nothing Then
				Exit While
			End If
			If line.Substring(0, 1) <> "[" Then
				match = Split(line, ";")
				' The array grows by one slot per match and index 0 stays unused, so the write
				' loop runs from 1 to Length - 1.
				ReDim Preserve matches(i)
				matches(i) = match(0)
				i += 1
			End If
			line = match_overview.ReadLine()
		End While
		match_overview.Close()
		sWriter.WriteLine("[Match Info]")
		For i = 1 To matches.Length - 1
			sWriter.WriteLine("--" & matches(i))
		Next
		sWriter.WriteLine("[END]")
		sWriter.Close()
	End Sub

	''' <summary>
	''' Adds a "--number" marker for match_number just before "[END]". For example, "[Match Info]",
	''' "--1", "[END]" with match_number 2 becomes "[Match Info]", "--1", "--2", "[END]".
	''' </summary>
	Private Sub AddMatchDetails()
		Dim sData(), match_line As String
		Dim num As Long = 0
		Dim fs As FileStream
		Dim match_data As StreamReader = New StreamReader(path_to_data & "\details\" & file_to_edit)
		Dim sWriter As StreamWriter
		match_line = match_data.ReadLine()
		' Stores every line before "[END]" from index 1; the new marker and then "[END]" are added
		' after them.
		While match_line <> "[END]"
			num += 1
			ReDim Preserve sData(num)
			sData(num) = match_line
			match_line = match_data.ReadLine()
		End While
		num += 1
		ReDim Preserve sData(num)
		sData(num) = "--" & match_number.ToString
		num += 1
		ReDim Preserve sData(num)
		sData(num) = match_line
		match_data.Close()
		fs = New FileStream(path_to_data & "\details\" & file_to_edit, FileMode.Create, FileAccess.Write)
		sWriter = New StreamWriter(fs, System.Text.Encoding.Unicode)
		For i = 1 To sData.Length - 1
			' The last entry is written without a line break, so the file ends right after
			' "[END]".
			If i = sData.Length - 1 Then
				sWriter.Write(sData(i))
			Else
				sWriter.WriteLine(sData(i))
			End If
		Next
		sWriter.Close()
	End Sub

	''' <summary>
	''' Removes the block of match_number: its "--number" marker and any lines after it up to the
	''' next "--" marker or "[END]". For example, "[Match Info]", "--1", "note", "--2", "[END]" with
	''' match_number 1 leaves "[Match Info]", "--2", "[END]".
	''' </summary>
	Private Sub RemoveMatchDetails()
		Dim sData(), match_line As String
		Dim num As Long = 0
		Dim fs As FileStream
		Dim match_data As StreamReader = New StreamReader(path_to_data & "\details\" & file_to_edit)
		Dim sWriter As StreamWriter
		match_line = match_data.ReadLine()
		' Lines before the marker are kept; the match is exact, so "--1" does not stop on "--10".
		While match_line <> "--" & match_number.ToString
			num += 1
			ReDim Preserve sData(num)
			sData(num) = match_line
			match_line = match_data.ReadLine()
		End While
		match_line = match_data.ReadLine()
		'start skip;
		If match_line <> "[END]" Then
			' Discards the removed match's detail lines; the loop stops on the next marker, which
			' the copy below keeps.
			While match_line.Substring(0, 2) <> "--"
				match_line = match_data.ReadLine()
				If match_line = "[END]" Then
					Exit While
				End If
			End While
		End If
		'end skip;
		If match_line <> "[END]" Then
			' Copies the remaining markers and their lines; "[END]" itself is not stored.
			While match_line <> "[END]"
				num += 1
				ReDim Preserve sData(num)
				sData(num) = match_line
				match_line = match_data.ReadLine()
			End While
		End If
		match_data.Close()
		fs = New FileStream(path_to_data & "\details\" & file_to_edit, FileMode.Create, FileAccess.Write)
		sWriter = New StreamWriter(fs, System.Text.Encoding.Unicode)
		For i = 1 To sData.Length - 1
			sWriter.WriteLine(sData(i))
		Next
		' "[END]" is written back here because the copy loops stop before it.
		sWriter.Write("[END]")
		sWriter.Close()
	End Sub

	''' <summary>
	''' Requires path_main, lang, state, path_to_data and cup_type set beforehand; for state "new"
	''' it also uses opener, cup_name, season and cup_name_to_write.
	''' </summary>
	Private Sub frmCL_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lang_xml = path_main & "\lang\" & lang & ".xml"
		loadXMLData_lang()
		' -1 marks no round and no match selected until the user picks one.
		sel_index_round = -1
		sel_index_match = -1
		ListView_round.Font = New Font("Verdana", 8.25, FontStyle.Regular)
		ListView_match.Font = New Font("Verdana", 8.25, FontStyle.Regular)
		Panel_add_round.Visible = False
		Panel_add_match.Visible = False

		' A Form1 instance is created here only to take an image from its ImageList1.
		frmMain = New Form1
        PictureBox2.Image = frmMain.ImageList1.Images(4)
        '1. Set title of creating state
		'2. Create data file
		If state = "new" Then
			' For a new cup the data file is created with only its header line "name;season;type",
			' and file_to_edit is set to it so the rest of the form edits that file; any other
			' state edits the existing file_to_edit.
			Label_state.Text = dsLang.Tables(1).Rows(0)(61)
            If opener = "system" Then
                'Create cup_season.txt file
                Dim myFileStream As New FileStream(path_to_data & "\" & cup_name & "_" & season & ".txt", FileMode.Create, FileAccess.Write)
                ' The stream above uses FileMode.Create, so an existing file with the same name is
                ' emptied.
                Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
                sWriter.WriteLine(cup_name_to_write & ";" & season & ";" & cup_type)
                sWriter.Close()
                file_to_edit = cup_name & "_" & season & ".txt"
            End If
            If opener = "user" Then
                'Create usr_cup_season.txt file
                Dim user_time As Date = Now
                ' The user file name joins the current day, month, year, hour, minute and second
                ' with underscores, without zero padding, after the prefix usr_.
                Dim user_date As String = user_time.Day & "_" & user_time.Month & "_" & user_time.Year & "_" & user_time.Hour & "_" & user_time.Minute & "_" & user_time.Second
                Dim myFileStream As New FileStream(path_to_data & "\" & "usr_" & user_date & ".txt", FileMode.Create, FileAccess.Write)
                Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
                sWriter.WriteLine(cup_name_to_write & ";" & season & ";" & cup_type)
                sWriter.Close()
                file_to_edit = "usr_" & user_date & ".txt"
            End If
        Else
			Label_state.Text = dsLang.Tables(1).Rows(0)(80)
		End If

		' Label texts come from fixed column indexes of the first row of the language file's
		' second table.
		Label_season.Text = dsLang.Tables(1).Rows(0)(55) & ":"
		Label_round.Text = dsLang.Tables(1).Rows(0)(83) & ":"
		Label_match.Text = dsLang.Tables(1).Rows(0)(30) & ":"
		Label_add_round.Text = dsLang.Tables(1).Rows(0)(63) & " " & dsLang.Tables(1).Rows(0)(83) & "..."
		Label_add_match.Text = dsLang.Tables(1).Rows(0)(63) & " " & dsLang.Tables(1).Rows(0)(87) & "..."
		Label_name.Text = dsLang.Tables(1).Rows(0)(84) & ":"
		Label_phase.Text = dsLang.Tables(1).Rows(0)(85) & ":"
		Label_matchtype.Text = dsLang.Tables(1).Rows(0)(88) & ":"
		Label_roundtype.Text = dsLang.Tables(1).Rows(0)(89) & ":"
		Label_select_round.Text = dsLang.Tables(1).Rows(0)(83) & ":"
		Button_round_cancel.Text = dsLang.Tables(1).Rows(0)(67)
		Button_cancel_match.Text = dsLang.Tables(1).Rows(0)(67)
		' The team boxes start with texts from the language table; MenuItem_match_add_Click clears
		' them for club cups.
		TextBox_home.Text = dsLang.Tables(1).Rows(0)(34)
		TextBox_away.Text = dsLang.Tables(1).Rows(0)(36)
        ColumnHeader1.Text = dsLang.Tables(1).Rows(0)(84)
        ColumnHeader2.Text = dsLang.Tables(1).Rows(0)(85)
        ColumnHeader3.Text = dsLang.Tables(1).Rows(0)(88)
        ColumnHeader4.Text = dsLang.Tables(1).Rows(0)(77)
		ColumnHeader5.Text = dsLang.Tables(1).Rows(0)(34)
		ColumnHeader6.Text = dsLang.Tables(1).Rows(0)(36)
        ColumnHeader7.Text = dsLang.Tables(1).Rows(0)(89)
		ColumnHeader9.Text = dsLang.Tables(1).Rows(0)(35)
		MenuItem_close.Text = dsLang.Tables(1).Rows(0)(82)
		MenuItem_match_add.Text = dsLang.Tables(1).Rows(0)(87)
		MenuItem_round_add.Text = dsLang.Tables(1).Rows(0)(83)
		MenuItem_add.Text = dsLang.Tables(1).Rows(0)(63)
		MenuItem_remove_round.Text = dsLang.Tables(1).Rows(0)(64) & " " & dsLang.Tables(1).Rows(0)(83)
		MenuItem_reset_result.Text = dsLang.Tables(1).Rows(0)(91)
		MenuItem_remove_match.Text = dsLang.Tables(1).Rows(0)(64) & " " & dsLang.Tables(1).Rows(0)(87)
		MenuItem_edit_match.Text = dsLang.Tables(1).Rows(0)(57)
		MenuItem_create_2nd.Text = dsLang.Tables(1).Rows(0)(94)
		MenuItem_edit_round.Text = dsLang.Tables(1).Rows(0)(116)
        MenuItem_reset_result.Text = dsLang.Tables(1).Rows(0)(91)
        MenuItem_move_up.Text = dsLang.Tables(1).Rows(0)(114)
        MenuItem_move_down.Text = dsLang.Tables(1).Rows(0)(115)

	    If cup_type = "international" Then
            ' The countries file is read twice: the first pass counts the lines before "--end--"
            ' to size country_list, and the second splits each line at ";" into its two columns.
            Dim myReader As New System.IO.StreamReader(path_main & "\data\countries.txt")
            Dim line As String = myReader.ReadLine()
            Dim country_data() As String
            i = 0
            While line <> "--end--"
                i += 1
                line = myReader.ReadLine()
            End While
            myReader.Close()
            ' ReDim to i gives rows 0 to i while only 0 to i - 1 are filled; country_count keeps
            ' the filled count for the combo loops.
            ReDim country_list(i, 1)
            country_count = i
            myReader = New System.IO.StreamReader(path_main & "\data\countries.txt")
            line = myReader.ReadLine()
            i = 0
            While line <> "--end--"
                country_data = Split(line, ";")
                country_list(i, 0) = country_data(0)
                country_list(i, 1) = country_data(1)
                i += 1
                line = myReader.ReadLine()
            End While
            myReader.Close()
        End If

        ' The list is filled while once is still False and once is set only afterwards, so loading
        ' raises no match reload.
        FillRounds()
        once = True
        Cursor.Current = Cursors.Default

    End Sub

	Private Sub MenuItem_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_close.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Enables all round actions, then disables them all when the list is empty or nothing is
	''' selected. It also disables move up on the first round and move down on the last, so the move
	''' handlers always find a neighbour at sel_index_round - 1 or + 1.
	''' </summary>
	Private Sub ContextMenu_round_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu_round.Popup
		MenuItem_move_up.Enabled = True
		MenuItem_move_down.Enabled = True
		MenuItem_edit_round.Enabled = True
		MenuItem_remove_round.Enabled = True
		If ListView_round.Items.Count = 0 Then
			MenuItem_move_up.Enabled = False
			MenuItem_move_down.Enabled = False
			MenuItem_edit_round.Enabled = False
			MenuItem_remove_round.Enabled = False
		End If
		If sel_index_round <> -1 Then
			If sel_index_round = 0 Then MenuItem_move_up.Enabled = False
			If sel_index_round = ListView_round.Items.Count - 1 Then MenuItem_move_down.Enabled = False
		End If
		If sel_index_round < 0 Then
			MenuItem_move_up.Enabled = False
			MenuItem_move_down.Enabled = False
			MenuItem_edit_round.Enabled = False
			MenuItem_remove_round.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Keeps the last selected row as sel_index_round; when nothing is selected the previous value
	''' stays. It then reloads the match list for that round.
	''' </summary>
	Private Sub ListView_round_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_round.SelectedIndexChanged
		If once = False Then
		Else
			For i = 0 To ListView_round.Items.Count - 1
				If ListView_round.Items.Item(i).Selected = True Then
					sel_index_round = i
				End If
			Next
			If sel_index_round < 0 Then
				Exit Sub
			End If
			Cursor.Current = Cursors.WaitCursor

			ListView_match.Items.Clear()
			sel_index_match = -1
			Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
			' Rebuilds the round's header in file order from the list columns; it has to equal the
			' file line exactly for the scan below to stop on it.
			Dim find_str As String = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
			Dim line As String = myReader.ReadLine()
			While line <> find_str
				line = myReader.ReadLine()
			End While
			' The line after the header starts the round's matches, which are shown until the next
			' "[" header or the end of the file.
			line = myReader.ReadLine()
			If line <> Nothing Then
				Dim match_data() As String
				While Not (line.Substring(0, 1) = "[") And Not (line = Nothing)
					match_data = Split(line, ";")
					' Match fields are number;date;home;away;score;score. The row shows date,
					' home, "score-score", away and number, so SubItems 0 to 4 hold them in that
					' order, which the match handlers rely on.
					list_item = New ListViewItem(match_data(1))
					ListView_match.Items.Add(list_item)
					sub_item = New ListViewItem.ListViewSubItem
					sub_item.Text = match_data(2)
					list_item.SubItems.Add(sub_item)
					sub_item = New ListViewItem.ListViewSubItem
					' A match without a result has "..." in both score fields and shows as
					' "...-...".
					sub_item.Text = match_data(4) & "-" & match_data(5)
					list_item.SubItems.Add(sub_item)
					sub_item = New ListViewItem.ListViewSubItem
					sub_item.Text = match_data(3)
					list_item.SubItems.Add(sub_item)
					sub_item = New ListViewItem.ListViewSubItem
					sub_item.Text = match_data(0)
					list_item.SubItems.Add(sub_item)
					line = myReader.ReadLine()
					If line = vbNullString Then
						Exit While
					End If
				End While
			End If
			myReader.Close()
			Cursor.Current = Cursors.Default
		End If
	End Sub

	''' <summary>
	''' Prepares the round panel for a new round: each combo gets two localized entries whose index
	''' 0 or 1 Button_round_ok_Click turns into a stored keyword. Close and the Add menu stay
	''' disabled while the panel is open.
	''' </summary>
	Private Sub MenuItem_round_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_round_add.Click
		MenuItem_close.Enabled = False
		MenuItem_add.Enabled = False
		TextBox_name.Text = vbNullString
		ComboBox_phase.Items.Clear()
		ComboBox_matchtype.Items.Clear()
		ComboBox_roundtype.Items.Clear()
		ComboBox_phase.Items.Add(dsLang.Tables(1).Rows(0)(108))
		ComboBox_phase.Items.Add(dsLang.Tables(1).Rows(0)(109))
		ComboBox_matchtype.Items.Add(dsLang.Tables(1).Rows(0)(110))
		ComboBox_matchtype.Items.Add(dsLang.Tables(1).Rows(0)(111))
		ComboBox_roundtype.Items.Add(dsLang.Tables(1).Rows(0)(112))
		ComboBox_roundtype.Items.Add(dsLang.Tables(1).Rows(0)(113))
		Panel_add_round.Visible = True
		round_new = True
	End Sub

	Private Sub Button_round_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_round_cancel.Click
		MenuItem_close.Enabled = True
		MenuItem_add.Enabled = True
		Panel_add_round.Visible = False
	End Sub

    ''' <summary>
    ''' Checks that every field is filled and turns the combo positions into the keywords stored in
    ''' the file. It then appends a new header at the end of the file or replaces the selected
    ''' round's header in place, and refills the round list.
    ''' </summary>
    Private Sub Button_round_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_round_ok.Click
        If TextBox_name.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
            Exit Sub
        End If
        If ComboBox_phase.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
            Exit Sub
        End If
        If ComboBox_matchtype.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
            Exit Sub
        End If
        If ComboBox_roundtype.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
		Dim sData(), myPhase, myMatchtype, myRoundtype As String
		Dim num As Long
		' Stored values are fixed keywords that do not depend on the UI language: phase
		' "qualifying" or "final", match type "1-leg match" or "2-legs match", round type "group"
		' or "playoff"; other handlers compare against these exact words.
		If ComboBox_phase.SelectedIndex = 0 Then
			myPhase = "qualifying"
		Else
			myPhase = "final"
		End If
		If ComboBox_matchtype.SelectedIndex = 0 Then
			myMatchtype = "1-leg match"
		Else
			myMatchtype = "2-legs match"
		End If
		If ComboBox_roundtype.SelectedIndex = 0 Then
			myRoundtype = "group"
		Else
			myRoundtype = "playoff"
		End If
		' New round: all lines are copied and the header appended last, so a new round always goes
		' to the end of the file.
		If round_new = True Then
			Dim find_str As String
			Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
			num = 0
			find_str = myReader.ReadLine()
            ' In VB a Nothing string compares equal to vbNullString, so this loop ends at the end
            ' of the file and also at an empty line.
            While find_str <> vbNullString
                num += 1
                ReDim Preserve sData(num)
                sData(num) = find_str
                find_str = myReader.ReadLine()
            End While
			num += 1
			ReDim Preserve sData(num)
            sData(num) = "[" & TextBox_name.Text & ";" & myRoundtype & ";" & myMatchtype & ";" & myPhase & "]"
			myReader.Close()
			Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
			Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
			For i = 1 To sData.Length - 1
				If i = sData.Length - 1 Then
					sWriter.Write(sData(i))
				Else
					sWriter.WriteLine(sData(i))
				End If
			Next
			sWriter.Close()
		End If
		' Edit: only the header line is replaced, and the round's match lines that follow are
		' copied unchanged, so the matches stay with the renamed round.
		If round_new = False Then
			Dim old_round_data As String
			old_round_data = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
			Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
			Dim line As String = myReader.ReadLine()
			num = 0
			While line <> old_round_data
				num += 1
				ReDim Preserve sData(num)
				sData(num) = line
				line = myReader.ReadLine()
			End While
			num += 1
			ReDim Preserve sData(num)
            sData(num) = "[" & TextBox_name.Text & ";" & myRoundtype & ";" & myMatchtype & ";" & myPhase & "]"
			line = myReader.ReadLine()
			While line <> vbNullString
				num += 1
				ReDim Preserve sData(num)
				sData(num) = line
				line = myReader.ReadLine()
			End While
			myReader.Close()
			Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
			Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
			For i = 1 To sData.Length - 1
				If i = sData.Length - 1 Then
					sWriter.Write(sData(i))
				Else
					sWriter.WriteLine(sData(i))
				End If
			Next
			sWriter.Close()
		End If
		Panel_add_round.Visible = False
		MenuItem_close.Enabled = True
		MenuItem_add.Enabled = True
		' The list is refilled with once False so that clearing it raises no match reload.
		once = False
		FillRounds()
		once = True
		Cursor.Current = Cursors.Default
	End Sub

    ''' <summary>
    ''' Fills the round panel from the selected round. SubItems 1, 2 and 3 hold phase, match type
    ''' and round type, and each is compared with its stored keyword to choose index 0 or 1.
    ''' </summary>
    Private Sub MenuItem_edit_round_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_edit_round.Click
        MenuItem_close.Enabled = False
        MenuItem_add.Enabled = False
        TextBox_name.Text = ListView_round.Items(sel_index_round).SubItems.Item(0).Text
        ComboBox_phase.Items.Clear()
        ComboBox_matchtype.Items.Clear()
        ComboBox_roundtype.Items.Clear()
        ComboBox_phase.Items.Add(dsLang.Tables(1).Rows(0)(108))
        ComboBox_phase.Items.Add(dsLang.Tables(1).Rows(0)(109))
        If ListView_round.Items(sel_index_round).SubItems.Item(1).Text = "qualifying" Then
            ComboBox_phase.SelectedIndex = 0
        Else
            ComboBox_phase.SelectedIndex = 1
        End If
        ComboBox_matchtype.Items.Add(dsLang.Tables(1).Rows(0)(110))
        ComboBox_matchtype.Items.Add(dsLang.Tables(1).Rows(0)(111))
        If ListView_round.Items(sel_index_round).SubItems.Item(2).Text = "1-leg match" Then
            ComboBox_matchtype.SelectedIndex = 0
        Else
            ComboBox_matchtype.SelectedIndex = 1
        End If
        ComboBox_roundtype.Items.Add(dsLang.Tables(1).Rows(0)(112))
        ComboBox_roundtype.Items.Add(dsLang.Tables(1).Rows(0)(113))
        If ListView_round.Items(sel_index_round).SubItems.Item(3).Text = "group" Then
            ComboBox_roundtype.SelectedIndex = 0
        Else
            ComboBox_roundtype.SelectedIndex = 1
        End If
        Panel_add_round.Visible = True
        round_new = False
    End Sub

 	''' <summary>
 	''' Uses the same enabling pattern as the round menu. Creating a second leg is also disabled
 	''' when the selected round's match type is "1-leg match".
 	''' </summary>
 	Private Sub ContextMenu_match_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu_match.Popup
        MenuItem_edit_match.Enabled = True
        MenuItem_create_2nd.Enabled = True
        MenuItem_reset_result.Enabled = True
        MenuItem_remove_match.Enabled = True
 		If ListView_match.Items.Count = 0 Then
            MenuItem_edit_match.Enabled = False
            MenuItem_create_2nd.Enabled = False
            MenuItem_reset_result.Enabled = False
            MenuItem_remove_match.Enabled = False
		End If
		If sel_index_match < 0 Then
            MenuItem_edit_match.Enabled = False
            MenuItem_create_2nd.Enabled = False
            MenuItem_reset_result.Enabled = False
            MenuItem_remove_match.Enabled = False
		End If
		If sel_index_round >= 0 Then
			If ListView_round.Items(sel_index_round).SubItems.Item(2).Text = "1-leg match" Then
				MenuItem_create_2nd.Enabled = False
			End If
		End If
	End Sub

	''' <summary>
	''' Resets to -1 first, so sel_index_match is -1 when nothing is selected; with several rows
	''' selected, the last one wins.
	''' </summary>
	Private Sub ListView_match_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_match.SelectedIndexChanged
		If once = False Then
		Else
			sel_index_match = -1
			For i = 0 To ListView_match.Items.Count - 1
				If ListView_match.Items.Item(i).Selected = True Then
					sel_index_match = i
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' ComboBox_select_round gets the round names in list order, so its SelectedIndex is also an
	''' index into ListView_round. Club cups type team names, and international cups pick them from
	''' country_list.
	''' </summary>
	Private Sub MenuItem_match_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_match_add.Click
		MenuItem_close.Enabled = False
		MenuItem_add.Enabled = False
		Dim i As Integer
		Label_add_match.Text = dsLang.Tables(1).Rows(0)(63) & " " & dsLang.Tables(1).Rows(0)(87) & "..."
		ComboBox_select_round.Items.Clear()
		For i = 0 To ListView_round.Items.Count - 1
			ComboBox_select_round.Items.Add(ListView_round.Items(i).SubItems.Item(0).Text)
		Next
		If cup_type = "clubs" Then
			ComboBox_home.Visible = False
			ComboBox_away.Visible = False
			TextBox_home.Visible = True
			TextBox_away.Visible = True
			TextBox_home.Text = vbNullString
			TextBox_away.Text = vbNullString
		End If
		If cup_type = "international" Then
			ComboBox_home.Items.Clear()
			ComboBox_away.Items.Clear()
			' Both team combos get every country name from column 0.
			For i = 0 To country_count - 1
				ComboBox_home.Items.Add(country_list(i, 0))
				ComboBox_away.Items.Add(country_list(i, 0))
			Next
			ComboBox_home.Visible = True
			ComboBox_away.Visible = True
			TextBox_home.Visible = False
			TextBox_away.Visible = False
		End If
        match_new = True
		Panel_add_match.Visible = True
	End Sub

	Private Sub Button_cancel_match_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel_match.Click
		Panel_add_match.Visible = False
		MenuItem_close.Enabled = True
		MenuItem_add.Enabled = True
	End Sub

	''' <summary>
	''' Checks the inputs, then either inserts a new match after the chosen round's last match or
	''' rewrites the selected match's line. It saves the data file, updates the details file for new
	''' matches, and reselects the round so its matches reload.
	''' </summary>
	Private Sub Button_ok_match_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok_match.Click
        Dim sData() As String
        If cup_type = "clubs" Then
            If TextBox_home.Text = "" Or TextBox_away.Text = "" Then
                MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If cup_type = "international" Then
            If ComboBox_home.Text = "" Or ComboBox_away.Text = "" Then
                MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
		If ComboBox_select_round.Text = "" Then
            MsgBox(dsLang.Tables(1).Rows(0)(74), MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim num As Long = 0
        If match_new = True Then
            ' Has to run before the new line is built, because it sets match_number.
            GetMatchNumber()
            ' The target round comes from the combo's index, which matches ListView_round's order.
            Dim find_str As String = "[" & ListView_round.Items(ComboBox_select_round.SelectedIndex).SubItems.Item(0).Text & ";" & ListView_round.Items(ComboBox_select_round.SelectedIndex).SubItems.Item(3).Text & ";" & ListView_round.Items(ComboBox_select_round.SelectedIndex).SubItems.Item(2).Text & ";" & ListView_round.Items(ComboBox_select_round.SelectedIndex).SubItems.Item(1).Text & "]"
            Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
            Dim line As String
            Cursor.Current = Cursors.WaitCursor
            line = myReader.ReadLine()
            ' Copies the lines up to the header, then the header, then the round's matches up to
            ' the next header or the end of the file, so the new match lands after the round's
            ' last one.
            While line <> find_str
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
            End While
            num += 1
            ReDim Preserve sData(num)
            sData(num) = line
            line = myReader.ReadLine()
            If line <> Nothing Then
                Do Until line.Substring(0, 1) = "["
                    num += 1
                    ReDim Preserve sData(num)
                    sData(num) = line
                    line = myReader.ReadLine()
                    If line = vbNullString Then
                        Exit Do
                    End If
                Loop
            End If
            num += 1
            ReDim Preserve sData(num)
            If cup_type = "clubs" Then
                ' New line: number;date;home;away;...;... with "..." as the unplayed scores. The
                ' picker value is joined in its default string form, which
                ' MenuItem_edit_match_Click and MenuItem_create_2nd_Click read back with CDate.
                sData(num) = match_number.ToString & ";" & m_picker.Value & ";" & TextBox_home.Text & ";" & TextBox_away.Text & ";..." & ";..."
            Else
                sData(num) = match_number.ToString & ";" & m_picker.Value & ";" & ComboBox_home.Text & ";" & ComboBox_away.Text & ";..." & ";..."
            End If
            ' The line that stopped the copy, the next round's header, goes after the new match,
            ' followed by the rest of the file.
            If line <> vbNullString Then
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
            End If
            If line <> Nothing Then
                While line <> Nothing
                    num += 1
                    ReDim Preserve sData(num)
                    sData(num) = line
                    line = myReader.ReadLine()
                End While
            End If
            myReader.Close()
            Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
            Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
            For i = 1 To sData.Length - 1
                If i = sData.Length - 1 Then
                    sWriter.Write(sData(i))
                Else
                    sWriter.WriteLine(sData(i))
                End If
            Next
            sWriter.Close()
            ' When no details file exists it is built from all matches; otherwise only the new
            ' marker is appended.
            If Not (System.IO.File.Exists(path_to_data & "\details\" & file_to_edit)) Then
                CreateDetailsFile()
            Else
                AddMatchDetails()
            End If
            Cursor.Current = Cursors.Default
        End If

        If match_new = False Then
            ' Edit: the match keeps its number, taken from the selected match's fifth column.
            match_number = CInt(ListView_match.Items(sel_index_match).SubItems.Item(4).Text)
            ' The match is looked for in its own round, the one shown, whatever round the combo
            ' holds.
            Dim find_str As String = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
            Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
            Dim line As String
            Dim match_data() As String
            Cursor.Current = Cursors.WaitCursor
            line = myReader.ReadLine()
            While line <> find_str
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
            End While
            num += 1
            ReDim Preserve sData(num)
            sData(num) = line
            line = myReader.ReadLine()
            If line <> Nothing Then
                match_data = Split(line, ";")
                ' match_data(0) is a string compared with the Integer match_number, so VB converts
                ' it and "7" equals 7.
                While match_data(0) <> match_number
                    num += 1
                    ReDim Preserve sData(num)
                    sData(num) = line
                    line = myReader.ReadLine()
                    match_data = Split(line, ";")
                    If line = vbNullString Then
                        Exit While
                    End If
                End While
            End If
            num += 1
            ReDim Preserve sData(num)
            ' The edited line keeps the number but writes "..." for both scores, so saving an edit
            ' clears any recorded result.
            If cup_type = "clubs" Then
                sData(num) = match_number.ToString & ";" & m_picker.Value & ";" & TextBox_home.Text & ";" & TextBox_away.Text & ";..." & ";..."
            Else
                sData(num) = match_number.ToString & ";" & m_picker.Value & ";" & ComboBox_home.Text & ";" & ComboBox_away.Text & ";..." & ";..."
            End If
            ' The old match line was read but never stored, so the new line replaces it;
            ' everything after it is copied.
            line = myReader.ReadLine()
            If line <> Nothing Then
                While line <> Nothing
                    num += 1
                    ReDim Preserve sData(num)
                    sData(num) = line
                    line = myReader.ReadLine()
                End While
            End If
            myReader.Close()
            Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
            Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
            For i = 1 To sData.Length - 1
                If i = sData.Length - 1 Then
                    sWriter.Write(sData(i))
                Else
                    sWriter.WriteLine(sData(i))
                End If
            Next
            sWriter.Close()
            Cursor.Current = Cursors.Default
        End If
        MenuItem_close.Enabled = True
        MenuItem_add.Enabled = True
        Panel_add_match.Visible = False
        ' The rounds are refilled with once False; selecting the chosen round afterwards, with
        ' once True, raises ListView_round_SelectedIndexChanged, which reloads the match list.
        once = False
		FillRounds()
		once = True
        ListView_round.Items(ComboBox_select_round.SelectedIndex).Selected = True
	End Sub

	''' <summary>
	''' Adding a match needs a round to hold it, so the item is disabled while the round list is
	''' empty.
	''' </summary>
	Private Sub MenuItem_add_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_add.Popup
		MenuItem_match_add.Enabled = True
		If ListView_round.Items.Count = 0 Then
			MenuItem_match_add.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Prefills the match panel from the selected match: SubItems 1 and 3 give home and away, and
	''' SubItems 0 gives the date, which CDate parses back. International combos are set by finding
	''' each country name in the list.
	''' </summary>
	Private Sub MenuItem_edit_match_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_edit_match.Click
		MenuItem_close.Enabled = False
		MenuItem_add.Enabled = False
		Dim i As Integer
		Label_add_match.Text = dsLang.Tables(1).Rows(0)(63) & " " & dsLang.Tables(1).Rows(0)(87) & "..."
		ComboBox_select_round.Items.Clear()
		For i = 0 To ListView_round.Items.Count - 1
			ComboBox_select_round.Items.Add(ListView_round.Items(i).SubItems.Item(0).Text)
		Next
		ComboBox_select_round.SelectedIndex = sel_index_round
		If cup_type = "clubs" Then
			ComboBox_home.Visible = False
			ComboBox_away.Visible = False
			TextBox_home.Visible = True
			TextBox_away.Visible = True
			TextBox_home.Text = ListView_match.Items(sel_index_match).SubItems.Item(1).Text
			TextBox_away.Text = ListView_match.Items(sel_index_match).SubItems.Item(3).Text
			m_picker.Value = CDate(ListView_match.Items(sel_index_match).SubItems.Item(0).Text)
		End If
		If cup_type = "international" Then
			ComboBox_home.Items.Clear()
			ComboBox_away.Items.Clear()
			For i = 0 To country_count - 1
				ComboBox_home.Items.Add(country_list(i, 0))
				ComboBox_away.Items.Add(country_list(i, 0))
			Next
			ComboBox_home.Visible = True
			ComboBox_away.Visible = True
			TextBox_home.Visible = False
			TextBox_away.Visible = False
			' Both combos hold the same list, so one loop over ComboBox_home's count serves both.
			For i = 0 To ComboBox_home.Items.Count - 1
				If ComboBox_home.Items.Item(i) = ListView_match.Items(sel_index_match).SubItems.Item(1).Text Then
					ComboBox_home.SelectedIndex = i
				End If
				If ComboBox_away.Items.Item(i) = ListView_match.Items(sel_index_match).SubItems.Item(3).Text Then
					ComboBox_away.SelectedIndex = i
				End If
			Next
			m_picker.Value = CDate(ListView_match.Items(sel_index_match).SubItems.Item(0).Text)
		End If
        match_new = False
		Panel_add_match.Visible = True
	End Sub

	''' <summary>
	''' After confirmation, copies everything except the round's header and its match lines and
	''' rewrites the file. It then removes the details markers of each match in ListView_match,
	''' which lists this round's matches because selecting the round loaded them.
	''' </summary>
	Private Sub MenuItem_remove_round_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_remove_round.Click
		Dim result As MsgBoxResult
		result = MsgBox(dsLang.Tables(1).Rows(0)(90), MsgBoxStyle.YesNo) 'Do you want remove the Item?
		If result = MsgBoxResult.Yes Then
			Dim find_str As String = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
			Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
			Dim line As String
			Dim one_string() As String
			Dim num As Long = 0
			'step 1
			Cursor.Current = Cursors.WaitCursor
			line = myReader.ReadLine()
			While line <> find_str
				num += 1
				ReDim Preserve one_string(num)
				one_string(num) = line
				line = myReader.ReadLine()
			End While
			' The header is dropped; the loop then discards match lines until the next header or
			' the end of the file.
			line = myReader.ReadLine()
			'start skip ;
			If line <> Nothing Then
				While line.Substring(0, 1) <> "["
					line = myReader.ReadLine()
					If line = Nothing Then
						Exit While
					End If
				End While
			End If
			'end skip ;
			If line <> vbNullString Then
				' The next round's header, if there is one, is kept together with everything after
				' it.
				num += 1
				ReDim Preserve one_string(num)
				one_string(num) = line
				line = myReader.ReadLine()
			End If
			If line <> Nothing Then
				' start send others subs to array
				While line <> vbNullString
					num += 1
					ReDim Preserve one_string(num)
					one_string(num) = line
					line = myReader.ReadLine()
				End While
				' end send others subs to array
			End If
			myReader.Close()
			'Step 2
			Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
			Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
			For i = 1 To one_string.Length - 1
				If i = one_string.Length - 1 Then
					sWriter.Write(one_string(i))
				Else
					sWriter.WriteLine(one_string(i))
				End If
			Next
			sWriter.Close()

			'Step3 - Remove match detail for all matches in removing round
			If Not (System.IO.File.Exists(path_to_data & "\details\" & file_to_edit)) Then
			Else
				Dim local As Integer
				Dim a_matches() As String
				If ListView_match.Items.Count > 0 Then
					' Match numbers come from the fifth column into a 1-based array before the
					' list is cleared below.
					For i = 1 To ListView_match.Items.Count
						ReDim Preserve a_matches(i)
						a_matches(i) = ListView_match.Items.Item(i - 1).SubItems.Item(4).Text
					Next
					For local = 1 To a_matches.Length - 1
						match_number = CInt(a_matches(local))
						RemoveMatchDetails()
						CheckDetailsStrings()
						' Two lines or fewer means only "[Match Info]" and "[END]" remain, so the
						' details file is deleted; a failed delete is ignored and leaves the file
						' in place.
						If strings_count <= 2 Then
							Try
								File.Delete(path_to_data & "\details\" & file_to_edit)
							Catch ex As Exception
							End Try
						End If
					Next
				End If
			End If
			' The removed round's indexes no longer exist, so both selections are reset before the
			' lists are cleared and refilled.
			sel_index_match = -1
			sel_index_round = -1
			Cursor.Current = Cursors.Default
			once = False
			ListView_match.Items.Clear()
			FillRounds()
			once = True
		End If
	End Sub

    ''' <summary>
    ''' Adds the return leg of the selected match at the end of the same round, with a new number, a
    ''' date 14 days later and home and away swapped. For example, match 3 with A at home and B away
    ''' on day D, with 5 as the next free number, gives "5;D+14;B;A;...;...".
    ''' </summary>
    Private Sub MenuItem_create_2nd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_create_2nd.Click
        Dim sData() As String
        Dim num As Long = 0
        Dim next_date As Date
        GetMatchNumber()
        Dim find_str As String = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
        Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        Dim line As String
        Cursor.Current = Cursors.WaitCursor
        line = myReader.ReadLine() 'first string
        While line <> find_str
            num += 1
            ReDim Preserve sData(num)
            sData(num) = line
            line = myReader.ReadLine()
        End While
        num += 1
        ReDim Preserve sData(num)
        sData(num) = line
        line = myReader.ReadLine()
        If line <> Nothing Then
            Do Until line.Substring(0, 1) = "["
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
                If line = vbNullString Then
                    Exit Do
                End If
            Loop
        End If
        num += 1
        ReDim Preserve sData(num)
        ' The first leg's date is parsed with CDate from the match list's first column.
        next_date = CDate(ListView_match.Items(sel_index_match).SubItems.Item(0).Text)
        next_date = next_date.AddDays(14)
        ' Both branches build the same line, because the team names come from the match list
        ' rather than the input controls.
        If cup_type = "clubs" Then
            sData(num) = match_number.ToString & ";" & next_date & ";" & ListView_match.Items(sel_index_match).SubItems.Item(3).Text & ";" & ListView_match.Items(sel_index_match).SubItems.Item(1).Text & ";..." & ";..."
        Else
            sData(num) = match_number.ToString & ";" & next_date & ";" & ListView_match.Items(sel_index_match).SubItems.Item(3).Text & ";" & ListView_match.Items(sel_index_match).SubItems.Item(1).Text & ";..." & ";..."
        End If
        If line <> vbNullString Then
            num += 1
            ReDim Preserve sData(num)
            sData(num) = line
            line = myReader.ReadLine()
        End If
        If line <> Nothing Then
            While line <> Nothing
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
            End While
        End If
        myReader.Close()
        Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
        Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
        For i = 1 To sData.Length - 1
            If i = sData.Length - 1 Then
                sWriter.Write(sData(i))
            Else
                sWriter.WriteLine(sData(i))
            End If
        Next
        sWriter.Close()
        If Not (System.IO.File.Exists(path_to_data & "\details\" & file_to_edit)) Then
            CreateDetailsFile()
        Else
            AddMatchDetails()
        End If
        Cursor.Current = Cursors.Default
        ' Selecting an item that is already selected raises no change event, so the handler is
        ' called directly to reload the match list.
        ListView_round.Items(sel_index_round).Selected = True
        ListView_round_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Rewrites the selected match's line with its number, date, home and away from the list and
    ''' "..." for both scores. Every other line is kept as it was.
    ''' </summary>
    Private Sub MenuItem_reset_result_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_reset_result.Click
        Dim sData() As String
        Dim num As Long = 0
        Dim match_data() As String
        match_number = CInt(ListView_match.Items(sel_index_match).SubItems.Item(4).Text)
        Dim find_str As String = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
        Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        Dim line As String
        Cursor.Current = Cursors.WaitCursor
        line = myReader.ReadLine() 'first string
        While line <> find_str
            num += 1
            ReDim Preserve sData(num)
            sData(num) = line
            line = myReader.ReadLine()
        End While
        num += 1
        ReDim Preserve sData(num)
        sData(num) = line
        line = myReader.ReadLine()
        If line <> Nothing Then
            match_data = Split(line, ";")
            ' Copies the round's match lines until the one whose number equals match_number, which
            ' is left unstored.
            While match_data(0) <> match_number
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
                match_data = Split(line, ";")
                If line = vbNullString Then
                    Exit While
                End If
            End While
        End If
        num += 1
        ReDim Preserve sData(num)
        If cup_type = "clubs" Then
            sData(num) = match_number.ToString & ";" & ListView_match.Items(sel_index_match).SubItems.Item(0).Text & ";" & ListView_match.Items(sel_index_match).SubItems.Item(1).Text & ";" & ListView_match.Items(sel_index_match).SubItems.Item(3).Text & ";..." & ";..."
        Else
            sData(num) = match_number.ToString & ";" & ListView_match.Items(sel_index_match).SubItems.Item(0).Text & ";" & ListView_match.Items(sel_index_match).SubItems.Item(1).Text & ";" & ListView_match.Items(sel_index_match).SubItems.Item(3).Text & ";..." & ";..."
        End If
        ' Reads past the old line so that the rebuilt line replaces it.
        line = myReader.ReadLine()
        If line <> Nothing Then
            While line <> Nothing
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
            End While
        End If
        myReader.Close()
        Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
        Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
        For i = 1 To sData.Length - 1
            If i = sData.Length - 1 Then
                sWriter.Write(sData(i))
            Else
                sWriter.WriteLine(sData(i))
            End If
        Next
        sWriter.Close()
        Cursor.Current = Cursors.Default
        ListView_round.Items(sel_index_round).Selected = True
        ListView_round_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Copies every line except the selected match's line. It then removes the match's details
    ''' block and deletes the details file when only its two frame lines are left.
    ''' </summary>
    Private Sub MenuItem_remove_match_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_remove_match.Click
        Dim sData() As String
        Dim num As Long = 0
        Dim match_data() As String
        match_number = CInt(ListView_match.Items(sel_index_match).SubItems.Item(4).Text)
        Dim find_str As String = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
        Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        Dim line As String
        Cursor.Current = Cursors.WaitCursor
        line = myReader.ReadLine() 'first string
        While line <> find_str
            num += 1
            ReDim Preserve sData(num)
            sData(num) = line
            line = myReader.ReadLine()
        End While
        num += 1
        ReDim Preserve sData(num)
        sData(num) = line
        line = myReader.ReadLine()
        If line <> Nothing Then
            match_data = Split(line, ";")
            While match_data(0) <> match_number
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
                match_data = Split(line, ";")
                If line = vbNullString Then
                    Exit While
                End If
            End While
        End If
        ' The match line was read but never stored, so reading on past it drops it from the file.
        line = myReader.ReadLine()
        If line <> Nothing Then
            While line <> Nothing
                num += 1
                ReDim Preserve sData(num)
                sData(num) = line
                line = myReader.ReadLine()
            End While
        End If
        myReader.Close()
        Dim myFileStream As New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
        Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
        For i = 1 To sData.Length - 1
            If i = sData.Length - 1 Then
                sWriter.Write(sData(i))
            Else
                sWriter.WriteLine(sData(i))
            End If
        Next
        sWriter.Close()
        If System.IO.File.Exists(path_to_data & "\details\" & file_to_edit) Then
            RemoveMatchDetails()
            CheckDetailsStrings()
            If strings_count <= 2 Then
                Try
                    File.Delete(path_to_data & "\details\" & file_to_edit)
                Catch ex As Exception
                End Try
            End If
        End If
        Cursor.Current = Cursors.Default
        ListView_round.Items(sel_index_round).Selected = True
        ListView_round_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Swaps the selected round's block with the one above it. group1 takes the lines before the
    ''' upper round and group2 the upper round's header and matches. The selected header and its
    ''' matches then go into group1, followed by group2 and the rest. For example, [A], m1, [B], m2,
    ''' [C] with B selected becomes [B], m2, [A], m1, [C].
    ''' </summary>
    Private Sub MenuItem_move_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_move_up.Click
		Dim num As Long = 0
		Dim num_2 As Long = 0
		Dim my_line As String
		Dim my_line_2 As String
		Dim myFileStream As FileStream
		Dim group1(), group2() As String
		my_line = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
		my_line_2 = "[" & ListView_round.Items(sel_index_round - 1).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round - 1).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round - 1).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round - 1).SubItems.Item(1).Text & "]"
        Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        Dim line As String
		Cursor.Current = Cursors.WaitCursor
        line = myReader.ReadLine()
        ' Stops on the upper round's header, which becomes group2's first entry.
        While line <> my_line_2 ' read to above round.
            num += 1
			ReDim Preserve group1(num)
			group1(num) = line
			line = myReader.ReadLine()
        End While
        ' start read my round
        num_2 += 1
		ReDim Preserve group2(num_2)
		group2(num_2) = line
		line = myReader.ReadLine()
		' group2 stops at the selected header, so it holds exactly the upper round's block.
		While line <> my_line
			num_2 += 1
			ReDim Preserve group2(num_2)
			group2(num_2) = line
			line = myReader.ReadLine()
		End While
		'end read my round
		' read all to end
		num += 1
		' The selected header follows directly after the lines that came before the upper round.
		ReDim Preserve group1(num)
		group1(num) = line
		line = myReader.ReadLine()
		If line <> Nothing Then
			' Copies the selected round's matches; line is left on the next header or at the end
			' of the file.
			Do Until line.Substring(0, 1) = "["
				num += 1
				ReDim Preserve group1(num)
				group1(num) = line
				line = myReader.ReadLine()
				If line = vbNullString Then
					Exit Do
				End If
			Loop
		End If
		' The upper round's block goes right after the selected round's block.
		For i = 1 To group2.Length - 1
			num += 1
			ReDim Preserve group1(num)
			group1(num) = group2(i)
		Next
		' The remaining rounds are copied unchanged.
		If line <> Nothing Then
			Do Until line = vbNullString
				num += 1
				ReDim Preserve group1(num)
				group1(num) = line
				line = myReader.ReadLine()
			Loop
		End If
		myReader.Close()
		myFileStream = New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
		Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
		For i = 1 To group1.Length - 1
			If i = group1.Length - 1 Then
				sWriter.Write(group1(i))
			Else
				sWriter.WriteLine(group1(i))
			End If
		Next
		sWriter.Close()
		' The match list is cleared because the refilled round list has no selection.
		once = False
		ListView_match.Items.Clear()
		FillRounds()
		once = True
		Cursor.Current = Cursors.Default
	End Sub

	''' <summary>
	''' Mirror of MenuItem_move_up_Click: group2 holds the selected round's block up to the next
	''' header. The next round's header and matches follow the earlier lines in group1, then group2
	''' and the rest. For example, [A], m1, [B], m2, [C] with A selected becomes [B], m2, [A], m1,
	''' [C].
	''' </summary>
	Private Sub MenuItem_move_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_move_down.Click
		Dim num As Long = 0
		Dim num_2 As Long = 0
		Dim my_line As String
		Dim my_line_2 As String
		Dim myFileStream As FileStream
		Dim group1(), group2() As String
		my_line = "[" & ListView_round.Items(sel_index_round).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round).SubItems.Item(1).Text & "]"
		my_line_2 = "[" & ListView_round.Items(sel_index_round + 1).SubItems.Item(0).Text & ";" & ListView_round.Items(sel_index_round + 1).SubItems.Item(3).Text & ";" & ListView_round.Items(sel_index_round + 1).SubItems.Item(2).Text & ";" & ListView_round.Items(sel_index_round + 1).SubItems.Item(1).Text & "]"
        Dim myReader As New System.IO.StreamReader(path_to_data & "\" & file_to_edit)
        Dim line As String
		Cursor.Current = Cursors.WaitCursor
        line = myReader.ReadLine()
        While line <> my_line
            num += 1
			ReDim Preserve group1(num)
			group1(num) = line
			line = myReader.ReadLine()
        End While
        ' start read my round
        num_2 += 1
		ReDim Preserve group2(num_2)
		group2(num_2) = line
		line = myReader.ReadLine()
		' group2 stops at the lower round's header, so it holds exactly the selected round's
		' block.
		While line <> my_line_2
			num_2 += 1
			ReDim Preserve group2(num_2)
			group2(num_2) = line
			line = myReader.ReadLine()
		End While
		'end read my round
		' read all to end
		num += 1
		ReDim Preserve group1(num)
		' The lower round's header follows directly after the lines that came before the selected
		' round.
		group1(num) = line
		line = myReader.ReadLine()
		If line <> Nothing Then
			' Copies the lower round's matches; line is left on the header after it or at the end
			' of the file.
			Do Until line.Substring(0, 1) = "["
				num += 1
				ReDim Preserve group1(num)
				group1(num) = line
				line = myReader.ReadLine()
				If line = vbNullString Then
					Exit Do
				End If
			Loop
		End If
		' The selected round's block goes right after the lower round's block.
		For i = 1 To group2.Length - 1
			num += 1
			ReDim Preserve group1(num)
			group1(num) = group2(i)
		Next
		' The remaining rounds are copied unchanged.
		If line <> Nothing Then
			Do Until line = vbNullString
				num += 1
				ReDim Preserve group1(num)
				group1(num) = line
				line = myReader.ReadLine()
			Loop
		End If
        myReader.Close()
        myFileStream = New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
        Dim sWriter As New StreamWriter(myFileStream, System.Text.Encoding.Unicode)
        For i = 1 To group1.Length - 1
            If i = group1.Length - 1 Then
                sWriter.Write(group1(i))
            Else
                sWriter.WriteLine(group1(i))
            End If
        Next
        sWriter.Close()
        ' The round list is refilled with once False and the match list is cleared, because the
        ' refilled round list has no selection.
        once = False
        ListView_match.Items.Clear()
        FillRounds()
        once = True
        Cursor.Current = Cursors.Default
	End Sub

End Class
