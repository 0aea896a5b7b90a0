' Main window of a football results program. On load it reads the language name and an update host
' from settings.ini in the program directory, loads lang\<language>.xml into a DataSet and
' relabels its menus from that data. Its menu handlers open league, cup, update and about dialogs
' modally, filling their captions from the same DataSet row by fixed column position and passing
' them the program directory and a data folder per competition. The language menu items rewrite
' settings.ini and relabel the menus again. Form1_Load has to finish translate before any other
' menu handler runs, because they all read dsLang.
Imports System.Reflection
Imports System.IO
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the league dialog built by MenuItem_league_format_Click or ShowLeagueForm, so that
    ''' Load_League can fill and show it. After the dialog closes it still refers to the disposed
    ''' form until the next one is created.
    ''' </summary>
    Public frmL As frmLeague
    ''' <summary>
    ''' Holds the cup dialog built by Show_EuroCup. The calling menu handler finishes setting it up,
    ''' shows it and disposes it.
    ''' </summary>
    Public fCL As frmCL
    ''' <summary>
    ''' Language name from the first settings.ini line or from a language menu item. It is also the
    ''' file stem of lang\&lt;lang&gt;.xml and is passed on to the child forms.
    ''' </summary>
    Public lang As String
    ''' <summary>
    ''' Text after "host=" on the second settings.ini line. It is written back unchanged when the
    ''' language changes and handed to frmUpdate.
    ''' </summary>
    Public url_host As String
    ''' <summary>
    ''' Directory of the running assembly, used as the base for settings.ini and for the lang and
    ''' data folders.
    ''' </summary>
    Public path_main As String
    ''' <summary>
    ''' Full path of the current language file, set by translate just before loadXMLData_lang opens
    ''' it.
    ''' </summary>
    Public lang_xml As String
    ''' <summary>
    ''' All interface strings. Every caption is read from Tables(1).Rows(0) by column index, so the
    ''' order of elements in each language file decides which text lands on which control.
    ''' </summary>
    Public dsLang As DataSet

    ''' <summary>
    ''' Loaded from the embedded resource when the form is constructed. If that resource name is not
    ''' found, GetManifestResourceStream returns Nothing, the Bitmap constructor throws and the form
    ''' cannot be created.
    ''' </summary>
    Private backgroundImage As Image = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        "allSoccer.title.gif"))

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Entry point that runs the message loop with this form as the main window until ExitThread or
    ''' Exit ends it.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Protected Overrides Sub OnPaint( _
        ByVal e As PaintEventArgs)

        ' The whole bitmap is drawn as the source and stretched to fill the client area. For
        ' example, a 400x300 image on an 800x600 client area maps each image pixel to a 2x2 block,
        ' so the aspect ratio follows the window and not the image.
        e.Graphics.DrawImage(Me.backgroundImage, Me.ClientRectangle, _
            New Rectangle(0, 0, backgroundImage.Width, backgroundImage.Height), _
            GraphicsUnit.Pixel)
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Ends the message loop started in Main, so closing the main window quits the program.
        ' ExitThread, since Application.Exit raises this event again and never returns under Mono.
        Application.ExitThread()


    End Sub

    Private Sub MenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_exit.Click
        ' Exit closes the open forms, which raises Form1_Closing on this window and ends its
        ' message loop there.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Expects settings.ini to start with exactly two lines in the form lang=&lt;name&gt; and then
    ''' host=&lt;url&gt;, and reads them by position, not by key.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        path_main = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
        Dim sr As New StreamReader(path_main + "\settings.ini")
        Dim s As String
        Dim arrs() As String
        s = sr.ReadLine()
        ReDim arrs(1)
        ' Split keeps only the text between the first and second "=". For example, "host=a=b"
        ' gives "a", and a line with no "=" leaves arrs(1) out of range, so loading fails.
        arrs = Split(s, "=")
        lang = arrs(1)
        s = sr.ReadLine()
        arrs = Split(s, "=")
        url_host = arrs(1)
        ' StrComp returns 0 only on an exact match. If the value matches none of the three names,
        ' the check marks stay as the designer set them, but translate still tries to load
        ' lang\<value>.xml.
        If StrComp(lang, "english") = 0 Then
            Me.MenuItem_eng.Checked = True
            Me.MenuItem_ger.Checked = False
            Me.MenuItem_rus.Checked = False
        End If
        If StrComp(lang, "german") = 0 Then
            Me.MenuItem_eng.Checked = False
            Me.MenuItem_ger.Checked = True
            Me.MenuItem_rus.Checked = False
        End If
        If StrComp(lang, "russian") = 0 Then
            Me.MenuItem_eng.Checked = False
            Me.MenuItem_ger.Checked = False
            Me.MenuItem_rus.Checked = True
        End If
        ' Must run before the user can open any other dialog, since every handler below reads
        ' dsLang.
        Me.translate()
        sr.Close()
    End Sub

    ''' <summary>
    ''' Replaces dsLang with a fresh DataSet on each call, with ReadXml inferring the tables from
    ''' the file structure. The catch blocks only show a message, so translate goes on with whatever
    ''' tables were read.
    ''' </summary>
    Public Sub loadXMLData_lang()

        Dim fs As New FileStream(lang_xml, FileMode.Open)
        Dim r As New XmlTextReader(fs)
        dsLang = New DataSet

        Try
            dsLang.ReadXml(r)
            r.Close()
            fs.Close()
        Catch e As FileNotFoundException
            ' Se lanza si el archivo no existe
            MessageBox.Show("File " & lang_xml & " not found.")
        Catch e As XmlException
            ' Hubo un error al leer el archivo XML
            MessageBox.Show("XmlException occured")
        End Try
    End Sub

    ''' <summary>
    ''' Each language handler saves the choice to settings.ini, updates lang and relabels the menus.
    ''' The German and Russian handlers differ only in the name and the check mark.
    ''' </summary>
    Private Sub MenuItem_eng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_eng.Click
        path_main = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
        Me.MenuItem_eng.Checked = True
        Me.MenuItem_ger.Checked = False
        Me.MenuItem_rus.Checked = False
        ' FileMode.Create truncates the existing file. The two lines are written in the lang=,
        ' host= order that Form1_Load reads them. The host line has no trailing newline, which
        ' ReadLine still returns as a full line.
        Dim fs As New FileStream(path_main + "\settings.ini", FileMode.Create, FileAccess.Write)
        ' Writes the file in Windows code page 1251.
        Dim sw As New StreamWriter(fs, System.Text.Encoding.GetEncoding(1251))
        sw.WriteLine("lang=" & "english")
        sw.Write("host=" & url_host)
        lang = "english"
        Me.translate()
        sw.Close()
    End Sub

    Private Sub MenuItem_ger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ger.Click
        path_main = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
        Me.MenuItem_eng.Checked = False
        Me.MenuItem_ger.Checked = True
        Me.MenuItem_rus.Checked = False
        Dim fs As New FileStream(path_main + "\settings.ini", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.GetEncoding(1251))
        sw.WriteLine("lang=" & "german")
        sw.Write("host=" & url_host)
        lang = "german"
        Me.translate()
        sw.Close()
    End Sub

    Private Sub MenuItem_rus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_rus.Click
        path_main = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
        Me.MenuItem_eng.Checked = False
        Me.MenuItem_ger.Checked = False
        Me.MenuItem_rus.Checked = True
        Dim fs As New FileStream(path_main + "\settings.ini", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.GetEncoding(1251))
        sw.WriteLine("lang=" & "russian")
        sw.Write("host=" & url_host)
        lang = "russian"
        Me.translate()
        sw.Close()
    End Sub

    ''' <summary>
    ''' Loads the language file for lang and sets each main menu caption from the second table's
    ''' first row. Columns 0 to 21 follow the menu order, and the two format items use columns 95
    ''' and 96.
    ''' </summary>
    Private Sub translate()
        Cursor.Current = Cursors.WaitCursor
        ' For example, with path_main "C:\app" and lang "german", the file read is
        ' "C:\app\lang\german.xml".
        lang_xml = path_main + "\lang\" + lang + ".xml"
        loadXMLData_lang()
        Me.MenuItem_file.Text = dsLang.Tables(1).Rows(0).Item(0)
        Me.MenuItem_exit.Text = dsLang.Tables(1).Rows(0).Item(1)
        Me.MenuItem_about.Text = dsLang.Tables(1).Rows(0).Item(2)
        Me.MenuItem_update.Text = dsLang.Tables(1).Rows(0).Item(3)
        Me.MenuItem_lang.Text = dsLang.Tables(1).Rows(0).Item(4)
        Me.MenuItem_eng.Text = dsLang.Tables(1).Rows(0).Item(5)
        Me.MenuItem_ger.Text = dsLang.Tables(1).Rows(0).Item(6)
        Me.MenuItem_rus.Text = dsLang.Tables(1).Rows(0).Item(7)
        Me.MenuItem_league.Text = dsLang.Tables(1).Rows(0).Item(8)
        Me.MenuItem_users.Text = dsLang.Tables(1).Rows(0).Item(9)
        Me.MenuItem_uc_champ.Text = dsLang.Tables(1).Rows(0).Item(10)
        Me.MenuItem_cl_champ.Text = dsLang.Tables(1).Rows(0).Item(11)
        Me.MenuItem_international.Text = dsLang.Tables(1).Rows(0).Item(12)
        Me.MenuItem_euro.Text = dsLang.Tables(1).Rows(0).Item(13)
        Me.MenuItem_world.Text = dsLang.Tables(1).Rows(0).Item(14)
        Me.MenuItem_italy_champ.Text = dsLang.Tables(1).Rows(0).Item(15)
        Me.MenuItem_england_champ.Text = dsLang.Tables(1).Rows(0).Item(16)
        Me.MenuItem_spain_champ.Text = dsLang.Tables(1).Rows(0).Item(17)
        Me.MenuItem_germany_champ.Text = dsLang.Tables(1).Rows(0).Item(18)
        Me.MenuItem_france_champ.Text = dsLang.Tables(1).Rows(0).Item(19)
        Me.MenuItem_holland_champ.Text = dsLang.Tables(1).Rows(0).Item(20)
        Me.MenuItem_rus_champ.Text = dsLang.Tables(1).Rows(0).Item(21)
        Me.MenuItem_league_format.Text = dsLang.Tables(1).Rows(0).Item(95)
        Me.MenuItem_cup_format.Text = dsLang.Tables(1).Rows(0).Item(96)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Requires frmL to be assigned and dsLang to be loaded. It translates the league form's menus,
    ''' column headers, tabs and labels, shows the form modally and disposes it once it closes.
    ''' </summary>
    Private Sub Load_League()
        'menu

        frmL.MenuItem1.Text = dsLang.Tables(1).Rows(0).Item(55)
        frmL.MenuItem2.Text = dsLang.Tables(1).Rows(0).Item(56)
        frmL.MenuItem3.Text = dsLang.Tables(1).Rows(0).Item(57)
        frmL.MenuItem4.Text = dsLang.Tables(1).Rows(0).Item(58)
        frmL.MenuItem7.Text = dsLang.Tables(1).Rows(0).Item(82)

        'table headers
        frmL.ColumnHeader1.Text = dsLang.Tables(1).Rows(0).Item(22)
        frmL.ColumnHeader2.Text = dsLang.Tables(1).Rows(0).Item(23)
        frmL.ColumnHeader3.Text = dsLang.Tables(1).Rows(0).Item(24)
        frmL.ColumnHeader4.Text = dsLang.Tables(1).Rows(0).Item(25)
        frmL.ColumnHeader5.Text = dsLang.Tables(1).Rows(0).Item(26)
        frmL.ColumnHeader6.Text = dsLang.Tables(1).Rows(0).Item(27)
        frmL.ColumnHeader7.Text = dsLang.Tables(1).Rows(0).Item(28)

        'tabs
        frmL.TabPage1.Text = dsLang.Tables(1).Rows(0).Item(29)
        frmL.TabPage2.Text = dsLang.Tables(1).Rows(0).Item(30)
        frmL.TabPage3.Text = dsLang.Tables(1).Rows(0).Item(31)
        frmL.TabPage4.Text = dsLang.Tables(1).Rows(0).Item(32)

        'labels and table headers for tab 1
        frmL.Label2.Text = dsLang.Tables(1).Rows(0).Item(33)
        frmL.ColumnHeader9.Text = dsLang.Tables(1).Rows(0).Item(34)
        frmL.ColumnHeader10.Text = dsLang.Tables(1).Rows(0).Item(35)
        frmL.ColumnHeader11.Text = dsLang.Tables(1).Rows(0).Item(36)
        ' The second list uses the same three headings (columns 34 to 36) as ColumnHeader9 to 11.
        frmL.ColumnHeader13.Text = dsLang.Tables(1).Rows(0).Item(34)
        frmL.ColumnHeader14.Text = dsLang.Tables(1).Rows(0).Item(35)
        frmL.ColumnHeader15.Text = dsLang.Tables(1).Rows(0).Item(36)
        frmL.ColumnHeader16.Text = dsLang.Tables(1).Rows(0).Item(77)


        'labels for tab 2
        frmL.Label6.Text = dsLang.Tables(1).Rows(0).Item(37)
        frmL.Label7.Text = dsLang.Tables(1).Rows(0).Item(38)
        ' A colon is appended here instead of being stored in the language file, so the file holds
        ' the bare word.
        frmL.Label8.Text = dsLang.Tables(1).Rows(0).Item(39) & ":"
        frmL.Label9.Text = dsLang.Tables(1).Rows(0).Item(40) & ":"
        frmL.Label10.Text = dsLang.Tables(1).Rows(0).Item(41) & ":"
        frmL.Label11.Text = dsLang.Tables(1).Rows(0).Item(42)
        frmL.Label12.Text = dsLang.Tables(1).Rows(0).Item(43)

        'labels for tab 4
        frmL.Label20.Text = dsLang.Tables(1).Rows(0).Item(44)
        frmL.Label21.Text = dsLang.Tables(1).Rows(0).Item(45)
        frmL.Label22.Text = dsLang.Tables(1).Rows(0).Item(46)
        frmL.Label23.Text = dsLang.Tables(1).Rows(0).Item(47)
        frmL.Label24.Text = dsLang.Tables(1).Rows(0).Item(48)
        frmL.Label25.Text = dsLang.Tables(1).Rows(0).Item(49)
        frmL.Label26.Text = dsLang.Tables(1).Rows(0).Item(50)

        'global variables
        frmL.lang_pts = dsLang.Tables(1).Rows(0).Item(51)
        frmL.item_matches = dsLang.Tables(1).Rows(0).Item(52)
        frmL.item_stat = dsLang.Tables(1).Rows(0).Item(53)
        frmL.note_message = dsLang.Tables(1).Rows(0).Item(60)

        'delete message
        frmL.delete_message = dsLang.Tables(1).Rows(0).Item(79)
        frmL.delete_ok_message = dsLang.Tables(1).Rows(0).Item(78)
        frmL.details_menu = dsLang.Tables(1).Rows(0).Item(101)

        frmL.MenuItem8.Text = dsLang.Tables(1).Rows(0).Item(91)
        frmL.MenuItem_options.Text = dsLang.Tables(1).Rows(0).Item(120) & "..."

        ' These labels are blanked so that no designer text shows before frmL fills them itself.
        frmL.Label3.Text = ""
        frmL.Label27.Text = ""
        frmL.Label_champ_name.Text = ""

        ' ShowDialog blocks until the league form closes, so Dispose runs only after the user is
        ' done with it.
        frmL.ShowDialog()
        frmL.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a new update dialog, labels it from dsLang, passes the program directory and the host
    ''' from settings.ini, and shows it modally. It reuses column 3 (the update menu caption) for
    ''' its heading and column 4 for a column title.
    ''' </summary>
    Private Sub MenuItem_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_update.Click
        Cursor.Current = Cursors.WaitCursor
        Dim upd As New frmUpdate
        upd.MenuItem1.Text = dsLang.Tables(1).Rows(0).Item(82)
        upd.Label1.Text = dsLang.Tables(1).Rows(0).Item(3)
        upd.ColumnHeader1.Text = dsLang.Tables(1).Rows(0).Item(84)
        upd.ColumnHeader2.Text = dsLang.Tables(1).Rows(0).Item(55)
        upd.ColumnHeader3.Text = dsLang.Tables(1).Rows(0).Item(4)
        upd.CheckBox1.Text = dsLang.Tables(1).Rows(0).Item(128)
        upd.no_connection_message = dsLang.Tables(1).Rows(0).Item(127)
        upd.download_complete_message = dsLang.Tables(1).Rows(0).Item(130)
        upd.Button_get_list.Text = dsLang.Tables(1).Rows(0).Item(126)
        upd.Button_download.Text = dsLang.Tables(1).Rows(0).Item(129)
        upd.path_main = path_main
        upd.host = url_host
        upd.ShowDialog()
        upd.Dispose()
    End Sub

    ''' <summary>
    ''' Label7 copies the about menu caption that translate already set, so the dialog title follows
    ''' the current language.
    ''' </summary>
    Private Sub MenuItem_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_about.Click
        Dim abt As New frmAbout
        abt.MenuItem1.Text = dsLang.Tables(1).Rows(0).Item(82)
        abt.Label7.Text = MenuItem_about.Text
        abt.path_main = path_main
        abt.ShowDialog()
        abt.Dispose()
    End Sub

    ''' <summary>
    ''' Creates a new frmCL in fCL and sets all its captions and messages from dsLang, but does not
    ''' show it. Each cup menu handler then sets the data folder, cup_name, opener and type label,
    ''' calls ShowDialog and disposes the form.
    ''' </summary>
    Private Sub Show_EuroCup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        fCL = New frmCL
        fCL.lang = lang
        ' Both panels start hidden, and the cup form decides later which one to show.
        fCL.Panel_group.Visible = False
        fCL.Panel_playoff.Visible = False
        fCL.ColumnHeader1.Text = dsLang.Tables(1).Rows(0).Item(22)
        fCL.ColumnHeader2.Text = dsLang.Tables(1).Rows(0).Item(23)
        fCL.ColumnHeader3.Text = dsLang.Tables(1).Rows(0).Item(24)
        fCL.ColumnHeader4.Text = dsLang.Tables(1).Rows(0).Item(25)
        fCL.ColumnHeader5.Text = dsLang.Tables(1).Rows(0).Item(26)
        fCL.ColumnHeader6.Text = dsLang.Tables(1).Rows(0).Item(27)
        fCL.ColumnHeader7.Text = dsLang.Tables(1).Rows(0).Item(28)
        fCL.TabPage_matches.Text = dsLang.Tables(1).Rows(0).Item(52)
        fCL.TabPage_team.Text = dsLang.Tables(1).Rows(0).Item(22)
        fCL.TabPage_league.Text = dsLang.Tables(1).Rows(0).Item(32)

        fCL.Label_round.Text = dsLang.Tables(1).Rows(0).Item(83) & ":"
        fCL.Label_team.Text = dsLang.Tables(1).Rows(0).Item(22) & ":"
        fCL.MenuItem3.Text = dsLang.Tables(1).Rows(0).Item(55)
        fCL.MenuItem4.Text = dsLang.Tables(1).Rows(0).Item(56)
        fCL.MenuItem5.Text = dsLang.Tables(1).Rows(0).Item(57)
        fCL.MenuItem6.Text = dsLang.Tables(1).Rows(0).Item(58)
        fCL.MenuItem_close.Text = dsLang.Tables(1).Rows(0).Item(82)
        fCL.ColumnHeader8.Text = dsLang.Tables(1).Rows(0).Item(77)
        fCL.ColumnHeader9.Text = dsLang.Tables(1).Rows(0).Item(34)
        fCL.ColumnHeader10.Text = dsLang.Tables(1).Rows(0).Item(35)
        fCL.ColumnHeader11.Text = dsLang.Tables(1).Rows(0).Item(36)
        fCL.Label7.Text = dsLang.Tables(1).Rows(0).Item(38)
        fCL.Label8.Text = dsLang.Tables(1).Rows(0).Item(39) & ":"
        fCL.Label9.Text = dsLang.Tables(1).Rows(0).Item(40) & ":"
        fCL.Label10.Text = dsLang.Tables(1).Rows(0).Item(41) & ":"
        fCL.Label11.Text = dsLang.Tables(1).Rows(0).Item(42)
        fCL.Label12.Text = dsLang.Tables(1).Rows(0).Item(43)
        fCL.Label_cup_name.Text = dsLang.Tables(1).Rows(0).Item(97) & ":"
        fCL.Label_season.Text = dsLang.Tables(1).Rows(0).Item(55) & ":"
        fCL.Label_match.Text = dsLang.Tables(1).Rows(0).Item(87) & ":"
        fCL.Button_cancel.Text = dsLang.Tables(1).Rows(0).Item(67)
        fCL.Label20.Text = dsLang.Tables(1).Rows(0).Item(44)
        fCL.Label21.Text = dsLang.Tables(1).Rows(0).Item(45)
        fCL.Label22.Text = dsLang.Tables(1).Rows(0).Item(46)
        fCL.Label23.Text = dsLang.Tables(1).Rows(0).Item(47)
        fCL.Label24.Text = dsLang.Tables(1).Rows(0).Item(48)
        fCL.Label25.Text = dsLang.Tables(1).Rows(0).Item(49)
        fCL.Label26.Text = dsLang.Tables(1).Rows(0).Item(50)
        fCL.Label_cup_type_name.Text = dsLang.Tables(1).Rows(0).Item(117) & ":"
        fCL.season_exist_message = dsLang.Tables(1).Rows(0).Item(73)
        fCL.not_complete_message = dsLang.Tables(1).Rows(0).Item(74)
        fCL.details_menu = dsLang.Tables(1).Rows(0).Item(101)
        fCL.delete_message = dsLang.Tables(1).Rows(0).Item(79)
        fCL.delete_ok_message = dsLang.Tables(1).Rows(0).Item(78)
        ' add items in comboboxes
        fCL.ComboBox_cup_type_name.Items.Clear()
        fCL.ComboBox_cup_type_name.Items.Add(dsLang.Tables(1).Rows(0).Item(118))
        fCL.ComboBox_cup_type_name.Items.Add(dsLang.Tables(1).Rows(0).Item(119))
    End Sub

    ''' <summary>
    ''' Opens the cup form on data\cups\cl as a system cup. The type label uses column 11, the same
    ''' text translate puts on this menu item.
    ''' </summary>
    Private Sub MenuItem_cl_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_cl_champ.Click
        Show_EuroCup(sender, e)
        fCL.Label_title.Visible = False
        fCL.path_main = path_main
        fCL.path_to_data = path_main + "\data\cups\cl"
        fCL.league_name = MenuItem_cl_champ.Text
        fCL.cup_name = "cl"
        fCL.opener = "system"
        fCL.ComboBox_name.Visible = True
        fCL.Panel_user.Visible = False
        fCL.Label_cup_type.Text = dsLang.Tables(1).Rows(0).Item(11)
        fCL.ShowDialog()
        fCL.Dispose()
    End Sub

    ''' <summary>
    ''' Same setup as the cl handler, but with the uc folder and code, and column 10 for the type
    ''' label.
    ''' </summary>
    Private Sub MenuItem_uc_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_uc_champ.Click
        Show_EuroCup(sender, e)
        fCL.Label_title.Visible = False
        fCL.path_main = path_main
        fCL.path_to_data = path_main + "\data\cups\uc"
        fCL.league_name = MenuItem_cl_champ.Text
        fCL.cup_name = "uc"
        fCL.opener = "system"
        fCL.ComboBox_name.Visible = True
        fCL.Panel_user.Visible = False
        fCL.Label_cup_type.Text = dsLang.Tables(1).Rows(0).Item(10)
        fCL.ShowDialog()
        fCL.Dispose()
    End Sub

    Private Sub MenuItem_cup_format_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_cup_format.Click
        Show_EuroCup(sender, e)

        fCL.Label_title.Visible = False
        fCL.path_main = path_main
        fCL.path_to_data = path_main + "\data\cups\users"
        fCL.league_name = MenuItem_cl_champ.Text
        fCL.cup_name = "usr"
        fCL.opener = "user"
        fCL.ComboBox_name.Visible = True
        fCL.Panel_user.Visible = False
        fCL.Label_cup_type.Text = dsLang.Tables(1).Rows(0).Item(9)
        fCL.ShowDialog()
        fCL.Dispose()
    End Sub

    ''' <summary>
    ''' User league format. Unlike ShowLeagueForm it sets no champ_name and marks league_type as
    ''' "user" before Load_League translates and shows the form.
    ''' </summary>
    Private Sub MenuItem_league_format_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_league_format.Click
        Cursor.Current = Cursors.WaitCursor
        frmL = New frmLeague
        frmL.path_main = path_main
        frmL.league_type = "user"
        frmL.lang = lang
        Call Load_League()
    End Sub

    ''' <summary>
    ''' Opens the league form for a built-in championship. The country name passed in becomes
    ''' champ_name, and league_type is "system".
    ''' </summary>
    Private Sub ShowLeagueForm(ByVal cn As String)
        Cursor.Current = Cursors.WaitCursor
        frmL = New frmLeague
        frmL.champ_name = cn
        frmL.path_main = path_main
        frmL.league_type = "system"
        frmL.lang = lang
        Call Load_League()
    End Sub

    Private Sub MenuItem_italy_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_italy_champ.Click
        ' Each country handler differs only in the name passed, which frmL receives as champ_name.
        ShowLeagueForm("Italy")

    End Sub

    Private Sub MenuItem_holland_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_holland_champ.Click
        ShowLeagueForm("Holland")
    End Sub

    Private Sub MenuItem_england_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_england_champ.Click
        ShowLeagueForm("England")
    End Sub

    Private Sub MenuItem_spain_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_spain_champ.Click
        ShowLeagueForm("Spain")
    End Sub

    Private Sub MenuItem_germany_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_germany_champ.Click
        ShowLeagueForm("Germany")
    End Sub

    Private Sub MenuItem_france_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_france_champ.Click
        ShowLeagueForm("France")
    End Sub

    Private Sub MenuItem_rus_champ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_rus_champ.Click
        ShowLeagueForm("Russia")
    End Sub

    ''' <summary>
    ''' World cup: data\cups\wc with code "wc", and column 14 for the type label, which matches this
    ''' menu's caption.
    ''' </summary>
    Private Sub MenuItem_world_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_world.Click
        Show_EuroCup(sender, e)
        fCL.Label_title.Visible = False
        fCL.path_main = path_main
        fCL.path_to_data = path_main + "\data\cups\wc"
        fCL.league_name = MenuItem_cl_champ.Text
        fCL.cup_name = "wc"
        fCL.opener = "system"
        fCL.ComboBox_name.Visible = True
        fCL.Panel_user.Visible = False
        fCL.Label_cup_type.Text = dsLang.Tables(1).Rows(0).Item(14)
        fCL.ShowDialog()
        fCL.Dispose()
    End Sub

    ''' <summary>
    ''' European cup: data\cups\ec with code "ec", and column 13 for the type label, which matches
    ''' this menu's caption.
    ''' </summary>
    Private Sub MenuItem_euro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_euro.Click
        Show_EuroCup(sender, e)
        fCL.Label_title.Visible = False
        fCL.path_main = path_main
        fCL.path_to_data = path_main + "\data\cups\ec"
        fCL.league_name = MenuItem_cl_champ.Text
        fCL.cup_name = "ec"
        fCL.opener = "system"
        fCL.ComboBox_name.Visible = True
        fCL.Panel_user.Visible = False
        fCL.Label_cup_type.Text = dsLang.Tables(1).Rows(0).Item(13)
        fCL.ShowDialog()
        fCL.Dispose()
    End Sub
End Class
