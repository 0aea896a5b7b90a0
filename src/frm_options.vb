' A Windows Forms dialog that shows and edits one championship data file: team start points on the
' first tab, and win, draw and loss points on the second. Load reads the language XML into dsLang,
' captions the controls from its row, then fills the team list. Each edit asks for a value,
' rewrites the whole file in UTF-16 and reloads the list. The once flag mutes the selection and
' tab handlers while a list is being refilled. The caller must set path_main, lang, path_to_data
' and file_to_edit before the form loads.
Option Explicit On
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Xml

Partial Public Class frm_options
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' lang_xml is built in Load from path_main and lang; the other fields come from the caller.
    ''' </summary>
    Public path_main, file_to_edit, lang_xml, lang, path_to_data As String
    ''' <summary>
    ''' Captions are read by position from Tables(1).Rows(0), so the XML must keep its column order.
    ''' </summary>
    Dim dsLang As DataSet
    ''' <summary>
    ''' It stays False until the first fill ends, so selection events raised by Clear and Add during
    ''' a fill do nothing.
    ''' </summary>
    Dim once As Boolean = False
    ''' <summary>
    ''' Both hold -1 when no row is selected; the popups read them to enable or disable the change
    ''' items.
    ''' </summary>
    Dim sel_index_team, sel_index_option As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The whole XML is read into a new DataSet; both readers are closed only when parsing
    ''' succeeds.
    ''' </summary>
    Sub loadXMLData_lang()
        Dim fs As New FileStream(lang_xml, FileMode.Open)
        Dim myxmlTextReader As New XmlTextReader(fs)
        dsLang = New DataSet
        Try
            dsLang.ReadXml(myxmlTextReader)
            myxmlTextReader.Close()
            fs.Close()
        Catch ex As System.IO.FileNotFoundException
            MessageBox.Show("File " & lang_xml & " not found.")
        Catch ex As System.Xml.XmlException
            MessageBox.Show("XmlException occured")
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with one row per line between "[Teams, start points]" and "[Calendar]", each
    ''' row holding its number from 1, the name and the points.
    ''' </summary>
    Private Sub GetTeamsInfo()
        Cursor.Current = Cursors.WaitCursor
        ListView1.Items.Clear()
        Dim i As Integer
        Dim team As ListViewItem
        Dim sub_item As ListViewItem.ListViewSubItem
        Dim strm As New StreamReader(path_to_data & "\" & file_to_edit)
        Dim inputString As String = strm.ReadLine()
        ' The first line is a ";" list: fields 0 and 2 form the country label, and field 1 is the
        ' championship name.
        Dim header() As String = Split(inputString, ";")
        Label_country.Text = header(0) & " " & header(2)
        Label_champ_name.Text = header(1)
        Do While Not inputString = "[Teams, start points]"
            inputString = strm.ReadLine()
        Loop
        inputString = strm.ReadLine()
        i = 1
        Do While Not inputString = "[Calendar]"
            ' A line "Lions;12" becomes the row "1 | Lions | 12".
            Dim values() As String = Split(inputString, ";")
            team = New ListViewItem(CStr(i))
            ListView1.Items.Add(team)
            sub_item = New ListViewItem.ListViewSubItem
            sub_item.Text = values(0)
            team.SubItems.Add(sub_item)
            sub_item = New ListViewItem.ListViewSubItem
            sub_item.Text = values(1)
            team.SubItems.Add(sub_item)
            inputString = strm.ReadLine()
            i = i + 1
        Loop
        strm.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows three rows built from header fields 3, 4 and 5. Their order (0 win, 1 draw, 2 loss) is
    ''' the index that MenuItem_change1_Click reads back.
    ''' </summary>
    Private Sub FillLeaguePoints()
        Cursor.Current = Cursors.WaitCursor
        ListView2.Items.Clear()
        Dim points_item As ListViewItem
        Dim sub_item1 As ListViewItem.ListViewSubItem
        Dim strm As New StreamReader(path_to_data & "\" & file_to_edit)
        Dim inputString As String = strm.ReadLine()
        Dim header() As String = Split(inputString, ";")
        Label_country1.Text = header(0) & " " & header(2)
        Label_champ_name1.Text = header(1)
        ' A field such as "w=3" splits at "=", and part 1, "3", is shown.
        Dim values1() As String = Split(header(3), "=")
        points_item = New ListViewItem(dsLang.Tables(1).Rows(0).Item(39).ToString)
        ListView2.Items.Add(points_item)
        sub_item1 = New ListViewItem.ListViewSubItem
        sub_item1.Text = values1(1)
        points_item.SubItems.Add(sub_item1)
        values1 = Split(header(4), "=")
        points_item = New ListViewItem(dsLang.Tables(1).Rows(0).Item(40).ToString)
        ListView2.Items.Add(points_item)
        sub_item1 = New ListViewItem.ListViewSubItem
        sub_item1.Text = values1(1)
        points_item.SubItems.Add(sub_item1)
        values1 = Split(header(5), "=")
        points_item = New ListViewItem(dsLang.Tables(1).Rows(0).Item(41).ToString)
        ListView2.Items.Add(points_item)
        sub_item1 = New ListViewItem.ListViewSubItem
        sub_item1.Text = values1(1)
        points_item.SubItems.Add(sub_item1)

        strm.Close()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frm_options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView1.Font = New Font("Verdana", 8.25, FontStyle.Regular)
        ListView2.Font = New Font("Verdana", 8.25, FontStyle.Regular)
        PictureBox_ico.Image = New System.Drawing.Bitmap(path_main & "/images/red_flag.gif")
        PictureBox_ico1.Image = New System.Drawing.Bitmap(path_main & "/images/red_flag.gif")
        ' The path must be set before loadXMLData_lang, which opens it.
        lang_xml = path_main & "\lang\" & lang & ".xml"
        loadXMLData_lang()
        MenuItem1.Text = dsLang.Tables(1).Rows(0).Item(82)
        ColumnHeader2.Text = dsLang.Tables(1).Rows(0).Item(22)
        ColumnHeader3.Text = dsLang.Tables(1).Rows(0).Item(121)
        TabPage1.Text = dsLang.Tables(1).Rows(0).Item(121)
        TabPage2.Text = dsLang.Tables(1).Rows(0).Item(122)
        MenuItem_change.Text = dsLang.Tables(1).Rows(0).Item(123) & "..."
        MenuItem_change1.Text = dsLang.Tables(1).Rows(0).Item(123) & "..."
        ColumnHeader5.Text = dsLang.Tables(1).Rows(0).Item(84)
        ColumnHeader6.Text = dsLang.Tables(1).Rows(0).Item(28)
        ' Nothing is selected yet, so both context menus start with their change items disabled.
        sel_index_team = -1
        sel_index_option = -1
        GetTeamsInfo()
        ' It is set only after GetTeamsInfo, so the fill's own selection events are ignored.
        once = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Skipped while a fill runs, so a half-built list does not change the stored index.
        If once = False Then
            Exit Sub
        End If
        Dim i As Integer
        sel_index_team = -1
        For i = 0 To ListView1.Items.Count - 1
            ' With several rows selected, the last one wins. With none selected, the index is -1.
            If ListView1.Items(i).Selected = True Then
                sel_index_team = i
            End If
        Next
    End Sub

    Private Sub MenuItem_change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_change.Click
        ' Cancel or an empty answer makes CDbl throw, and the method leaves with the file
        ' untouched.
        Dim new_points As String = InputBox(dsLang.Tables(1).Rows(0).Item(124) & " '" & ListView1.Items(sel_index_team).SubItems(1).Text & "'", "allSoccer")
        Dim points As Integer
        Try
            ' The conversion only rejects text that is not a number; the typed string itself, not
            ' the halved value, is what gets written.
            points = CDbl(new_points) / 2
        Catch exp As Exception
            Exit Sub
        End Try
        Cursor.Current = Cursors.WaitCursor
        Dim myi As Integer
        Dim l As Long
        ' The file is rebuilt in values from index 1 up, and index 0 is never written.
        Dim strm As New StreamReader(path_to_data & "\" & file_to_edit)
        l = 0
        Dim inputString As String = strm.ReadLine()
        Dim values() As String
        Do Until inputString = "[Teams, start points]"
            l = l + 1
            ReDim Preserve values(l)
            values(l) = inputString
            inputString = strm.ReadLine()
        Loop
        l = l + 1
        ReDim Preserve values(l)
        values(l) = inputString
        ' Copies the sel_index_team lines above the chosen team, so with index 2 the first two
        ' team lines stay unchanged.
        For myi = 0 To sel_index_team - 1
            inputString = strm.ReadLine()
            l = l + 1
            ReDim Preserve values(l)
            values(l) = inputString
        Next
        l = l + 1
        ReDim Preserve values(l)
        ' The chosen team's name comes from the list, not the file, and is joined to the typed
        ' text as "name;points".
        values(l) = ListView1.Items(sel_index_team).SubItems(1).Text & ";" & new_points
        ' The first read drops the old line of the chosen team, and the second fetches the next
        ' line for the copy loop.
        inputString = strm.ReadLine()
        inputString = strm.ReadLine()
        ' Is Nothing stops only at end of file, so blank lines and what follows them are copied
        ' into the rewritten file.
        Do While Not inputString Is Nothing
            l = l + 1
            ReDim Preserve values(l)
            values(l) = inputString
            inputString = strm.ReadLine()
        Loop
        strm.Close()
        ' FileMode.Create empties the file before the buffered lines are written back.
        Dim myf As New IO.FileStream(path_to_data & "\" & file_to_edit, IO.FileMode.Create, IO.FileAccess.Write)
        Dim mys As New StreamWriter(myf, System.Text.Encoding.Unicode)
        ' The last line is written without a line break, so no trailing newline is added.
        For myi = 1 To values.Length - 1
            If myi = values.Length - 1 Then
                mys.Write(values(myi))
            Else
                mys.WriteLine(values(myi))
            End If
        Next
        mys.Close()
        ' once is cleared so the refill does not fire the selection handler, which would reset
        ' sel_index_team.
        once = False
        GetTeamsInfo()
        once = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If once = False Then
            Exit Sub
        End If
        ' Each tab is reloaded from the file when it is shown, so edits made on the other tab
        ' appear.
        If TabControl1.SelectedIndex = 0 Then
            Cursor.Current = Cursors.WaitCursor
            once = False
            GetTeamsInfo()
            once = True
            Cursor.Current = Cursors.Default
        End If
        If TabControl1.SelectedIndex = 1 Then
            Cursor.Current = Cursors.WaitCursor
            once = False
            FillLeaguePoints()
            once = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If once = False Then
            Exit Sub
        End If
        Dim i As Integer
        ' As in ListView1, the last selected row wins, and -1 means no row is selected.
        sel_index_option = -1
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Selected = True Then
                sel_index_option = i
            End If
        Next
    End Sub

    Private Sub MenuItem_change1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_change1.Click
        ' As with the team edit, a cancelled or non-numeric answer leaves the file unchanged.
        Dim new_points As String = InputBox(dsLang.Tables(1).Rows(0).Item(125) & ":", "allSoccer")
        Dim points As Integer
        Try
            points = CDbl(new_points) / 2
        Catch exp As Exception
            Exit Sub
        End Try
        Cursor.Current = Cursors.WaitCursor
        Dim myi As Integer
        Dim l As Long
        Dim values() As String
        Dim strm As New StreamReader(path_to_data & "\" & file_to_edit)
        l = 0
        Dim inputString As String = strm.ReadLine()
        ' Only the header line changes; every later line is copied as it is.
        Dim header() As String = Split(inputString, ";")
        l = l + 1
        ReDim Preserve values(l)
        ' The header is rebuilt from fields 0 to 5 with the chosen field replaced, so
        ' "A;B;C;w=3;d=1;l=0" with row 1 and input "2" becomes "A;B;C;w=3;d=2;l=0".
        If sel_index_option = 0 Then
            values(l) = header(0) & ";" & header(1) & ";" & header(2) & ";w=" & new_points & ";" & header(4) & ";" & header(5)
        End If
        If sel_index_option = 1 Then
            values(l) = header(0) & ";" & header(1) & ";" & header(2) & ";" & header(3) & ";d=" & new_points & ";" & header(5)
        End If
        If sel_index_option = 2 Then
            values(l) = header(0) & ";" & header(1) & ";" & header(2) & ";" & header(3) & ";" & header(4) & ";l=" & new_points
        End If
        inputString = strm.ReadLine()
        Do While Not inputString Is Nothing
            l = l + 1
            ReDim Preserve values(l)
            values(l) = inputString
            inputString = strm.ReadLine()
        Loop
        strm.Close()
        Dim myf As New IO.FileStream(path_to_data & "\" & file_to_edit, IO.FileMode.Create, IO.FileAccess.Write)
        Dim mys As New StreamWriter(myf, System.Text.Encoding.Unicode)
        ' Same write-back as the team edit: UTF-16, from index 1, with no newline after the last
        ' line.
        For myi = 1 To values.Length - 1
            If myi = values.Length - 1 Then
                mys.Write(values(myi))
            Else
                mys.WriteLine(values(myi))
            End If
        Next
        mys.Close()
        ' Refilling ListView2 with once False keeps sel_index_option at its value.
        once = False
        FillLeaguePoints()
        once = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        MenuItem_change.Enabled = True
        ' The change item is offered only when a team row is selected, so the edit never reads row
        ' -1.
        If sel_index_team < 0 Then
            MenuItem_change.Enabled = False
        End If
    End Sub

    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        MenuItem_change1.Enabled = True
        ' Same rule for the points list, based on sel_index_option.
        If sel_index_option < 0 Then
            MenuItem_change1.Enabled = False
        End If
    End Sub
End Class
