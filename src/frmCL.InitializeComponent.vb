Partial Public Class frmCL
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCL))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_matches = New System.Windows.Forms.TabPage()
        Me.Panel_user = New System.Windows.Forms.Panel()
        Me.ComboBox_cup_type_name = New System.Windows.Forms.ComboBox()
        Me.Label_cup_type_name = New System.Windows.Forms.Label()
        Me.Label_cup_type = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.TextBox_season = New System.Windows.Forms.TextBox()
        Me.Label_season = New System.Windows.Forms.Label()
        Me.TextBox_cup_name = New System.Windows.Forms.TextBox()
        Me.Label_cup_name = New System.Windows.Forms.Label()
        Me.ComboBox_name = New System.Windows.Forms.ComboBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label_title = New System.Windows.Forms.Label()
        Me.ComboBox_season = New System.Windows.Forms.ComboBox()
        Me.Label_round = New System.Windows.Forms.Label()
        Me.ComboBox_round = New System.Windows.Forms.ComboBox()
        Me.Panel_group = New System.Windows.Forms.Panel()
        Me.PictureBox_away_flag_group = New System.Windows.Forms.PictureBox()
        Me.PictureBox_home_flag_group = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label_away_group = New System.Windows.Forms.Label()
        Me.Label_home_group = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label_match = New System.Windows.Forms.Label()
        Me.ComboBox_match = New System.Windows.Forms.ComboBox()
        Me.ListView_group = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.Panel_playoff = New System.Windows.Forms.Panel()
        Me.PictureBox_away_flag_playoff = New System.Windows.Forms.PictureBox()
        Me.PictureBox_home_flag_playoff = New System.Windows.Forms.PictureBox()
        Me.Label_home_playoff = New System.Windows.Forms.Label()
        Me.ListView_playoff = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.Label_away_playoff = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.TabPage_team = New System.Windows.Forms.TabPage()
        Me.PictureBox_flag = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_team = New System.Windows.Forms.ComboBox()
        Me.Label_team = New System.Windows.Forms.Label()
        Me.TabPage_league = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label_champ = New System.Windows.Forms.Label()
        Me.ImageList_flags = New System.Windows.Forms.ImageList()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_close = New System.Windows.Forms.MenuItem()
        Me.MenuItem_details = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1.Controls.Add(Me.TabPage_matches)
        Me.TabControl1.Controls.Add(Me.TabPage_team)
        Me.TabControl1.Controls.Add(Me.TabPage_league)
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        '
        'TabPage_matches
        '
        Me.TabPage_matches.Controls.Add(Me.Panel_user)
        Me.TabPage_matches.Controls.Add(Me.ComboBox_name)
        Me.TabPage_matches.Controls.Add(Me.ListBox1)
        Me.TabPage_matches.Controls.Add(Me.Label_title)
        Me.TabPage_matches.Controls.Add(Me.ComboBox_season)
        Me.TabPage_matches.Controls.Add(Me.Label_round)
        Me.TabPage_matches.Controls.Add(Me.ComboBox_round)
        Me.TabPage_matches.Controls.Add(Me.Panel_group)
        Me.TabPage_matches.Controls.Add(Me.Panel_playoff)
        Me.TabPage_matches.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_matches.Size = New System.Drawing.Size(232, 242)
        Me.TabPage_matches.Text = "Matches"
        '
        'Panel_user
        '
        Me.Panel_user.Controls.Add(Me.ComboBox_cup_type_name)
        Me.Panel_user.Controls.Add(Me.Label_cup_type_name)
        Me.Panel_user.Controls.Add(Me.Label_cup_type)
        Me.Panel_user.Controls.Add(Me.Panel1)
        Me.Panel_user.Controls.Add(Me.Button_cancel)
        Me.Panel_user.Controls.Add(Me.Button_ok)
        Me.Panel_user.Controls.Add(Me.TextBox_season)
        Me.Panel_user.Controls.Add(Me.Label_season)
        Me.Panel_user.Controls.Add(Me.TextBox_cup_name)
        Me.Panel_user.Controls.Add(Me.Label_cup_name)
        Me.Panel_user.Size = New System.Drawing.Size(232, 240)
        '
        'ComboBox_cup_type_name
        '
        Me.ComboBox_cup_type_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_cup_type_name.Location = New System.Drawing.Point(104, 124)
        Me.ComboBox_cup_type_name.Size = New System.Drawing.Size(120, 21)
        '
        'Label_cup_type_name
        '
        Me.Label_cup_type_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_cup_type_name.Location = New System.Drawing.Point(8, 128)
        Me.Label_cup_type_name.Size = New System.Drawing.Size(88, 20)
        Me.Label_cup_type_name.Text = "Cup's type:"
        '
        'Label_cup_type
        '
        Me.Label_cup_type.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_cup_type.Location = New System.Drawing.Point(8, 8)
        Me.Label_cup_type.Size = New System.Drawing.Size(222, 18)
        Me.Label_cup_type.Text = "World Cups..."
        Me.Label_cup_type.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 34)
        Me.Panel1.Size = New System.Drawing.Size(240, 1)
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(88, 168)
        Me.Button_cancel.Text = "Cancel"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(8, 168)
        Me.Button_ok.Text = "OK"
        '
        'TextBox_season
        '
        Me.TextBox_season.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_season.Location = New System.Drawing.Point(104, 84)
        Me.TextBox_season.MaxLength = 9
        Me.TextBox_season.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_season.Text = ""
        '
        'Label_season
        '
        Me.Label_season.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_season.Location = New System.Drawing.Point(8, 88)
        Me.Label_season.Size = New System.Drawing.Size(88, 20)
        Me.Label_season.Text = "Season:"
        '
        'TextBox_cup_name
        '
        Me.TextBox_cup_name.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_cup_name.Location = New System.Drawing.Point(104, 44)
        Me.TextBox_cup_name.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_cup_name.Text = ""
        '
        'Label_cup_name
        '
        Me.Label_cup_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_cup_name.Location = New System.Drawing.Point(8, 46)
        Me.Label_cup_name.Size = New System.Drawing.Size(88, 20)
        Me.Label_cup_name.Text = "Cup name:"
        '
        'ComboBox_name
        '
        Me.ComboBox_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_name.Location = New System.Drawing.Point(4, 6)
        Me.ComboBox_name.Size = New System.Drawing.Size(132, 21)
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(24, 32)
        Me.ListBox1.Size = New System.Drawing.Size(16, 15)
        Me.ListBox1.Visible = False
        '
        'Label_title
        '
        Me.Label_title.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
        Me.Label_title.Location = New System.Drawing.Point(4, 10)
        Me.Label_title.Size = New System.Drawing.Size(140, 16)
        Me.Label_title.Text = "Champions League"
        Me.Label_title.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBox_season
        '
        Me.ComboBox_season.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_season.Location = New System.Drawing.Point(144, 6)
        Me.ComboBox_season.Size = New System.Drawing.Size(84, 21)
        '
        'Label_round
        '
        Me.Label_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_round.Location = New System.Drawing.Point(8, 44)
        Me.Label_round.Size = New System.Drawing.Size(56, 16)
        Me.Label_round.Text = "Round:"
        Me.Label_round.Visible = False
        '
        'ComboBox_round
        '
        Me.ComboBox_round.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_round.Location = New System.Drawing.Point(8, 40)
        Me.ComboBox_round.Size = New System.Drawing.Size(216, 21)
        '
        'Panel_group
        '
        Me.Panel_group.Controls.Add(Me.PictureBox_away_flag_group)
        Me.Panel_group.Controls.Add(Me.PictureBox_home_flag_group)
        Me.Panel_group.Controls.Add(Me.NumericUpDown2)
        Me.Panel_group.Controls.Add(Me.Label_away_group)
        Me.Panel_group.Controls.Add(Me.Label_home_group)
        Me.Panel_group.Controls.Add(Me.NumericUpDown1)
        Me.Panel_group.Controls.Add(Me.PictureBox1)
        Me.Panel_group.Controls.Add(Me.PictureBox2)
        Me.Panel_group.Controls.Add(Me.Label_match)
        Me.Panel_group.Controls.Add(Me.ComboBox_match)
        Me.Panel_group.Controls.Add(Me.ListView_group)
        Me.Panel_group.Location = New System.Drawing.Point(0, 64)
        Me.Panel_group.Size = New System.Drawing.Size(232, 176)
        '
        'PictureBox_away_flag_group
        '
        Me.PictureBox_away_flag_group.Location = New System.Drawing.Point(208, 128)
        Me.PictureBox_away_flag_group.Size = New System.Drawing.Size(18, 12)
        '
        'PictureBox_home_flag_group
        '
        Me.PictureBox_home_flag_group.Location = New System.Drawing.Point(8, 128)
        Me.PictureBox_home_flag_group.Size = New System.Drawing.Size(18, 12)
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(150, 146)
        Me.NumericUpDown2.Size = New System.Drawing.Size(48, 21)
        '
        'Label_away_group
        '
        Me.Label_away_group.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_away_group.ForeColor = System.Drawing.Color.Blue
        Me.Label_away_group.Location = New System.Drawing.Point(120, 126)
        Me.Label_away_group.Size = New System.Drawing.Size(104, 16)
        Me.Label_away_group.Text = "Panathinaikos"
        Me.Label_away_group.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_home_group
        '
        Me.Label_home_group.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_home_group.ForeColor = System.Drawing.Color.Blue
        Me.Label_home_group.Location = New System.Drawing.Point(8, 126)
        Me.Label_home_group.Size = New System.Drawing.Size(104, 16)
        Me.Label_home_group.Text = "Panathinaikos"
        Me.Label_home_group.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(34, 146)
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 21)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(103, 152)
        Me.PictureBox1.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(121, 152)
        Me.PictureBox2.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label_match
        '
        Me.Label_match.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_match.Location = New System.Drawing.Point(4, 104)
        Me.Label_match.Size = New System.Drawing.Size(56, 16)
        Me.Label_match.Text = "Match:"
        '
        'ComboBox_match
        '
        Me.ComboBox_match.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_match.Location = New System.Drawing.Point(64, 102)
        Me.ComboBox_match.Size = New System.Drawing.Size(164, 21)
        '
        'ListView_group
        '
        Me.ListView_group.Columns.Add(Me.ColumnHeader1)
        Me.ListView_group.Columns.Add(Me.ColumnHeader2)
        Me.ListView_group.Columns.Add(Me.ColumnHeader3)
        Me.ListView_group.Columns.Add(Me.ColumnHeader4)
        Me.ListView_group.Columns.Add(Me.ColumnHeader5)
        Me.ListView_group.Columns.Add(Me.ColumnHeader6)
        Me.ListView_group.Columns.Add(Me.ColumnHeader7)
        Me.ListView_group.FullRowSelect = True
        Me.ListView_group.Location = New System.Drawing.Point(2, 4)
        Me.ListView_group.Size = New System.Drawing.Size(228, 92)
        Me.ListView_group.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Team"
        Me.ColumnHeader1.Width = 60
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Pld"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 27
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "W"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 22
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "D"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 22
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "L"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 22
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Goals"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 36
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Pts"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 28
        '
        'Panel_playoff
        '
        Me.Panel_playoff.Controls.Add(Me.PictureBox_away_flag_playoff)
        Me.Panel_playoff.Controls.Add(Me.PictureBox_home_flag_playoff)
        Me.Panel_playoff.Controls.Add(Me.Label_home_playoff)
        Me.Panel_playoff.Controls.Add(Me.ListView_playoff)
        Me.Panel_playoff.Controls.Add(Me.Label_away_playoff)
        Me.Panel_playoff.Controls.Add(Me.PictureBox4)
        Me.Panel_playoff.Controls.Add(Me.PictureBox3)
        Me.Panel_playoff.Controls.Add(Me.NumericUpDown4)
        Me.Panel_playoff.Controls.Add(Me.NumericUpDown3)
        Me.Panel_playoff.Location = New System.Drawing.Point(0, 64)
        Me.Panel_playoff.Size = New System.Drawing.Size(232, 176)
        '
        'PictureBox_away_flag_playoff
        '
        Me.PictureBox_away_flag_playoff.Location = New System.Drawing.Point(208, 120)
        Me.PictureBox_away_flag_playoff.Size = New System.Drawing.Size(18, 12)
        '
        'PictureBox_home_flag_playoff
        '
        Me.PictureBox_home_flag_playoff.Location = New System.Drawing.Point(8, 120)
        Me.PictureBox_home_flag_playoff.Size = New System.Drawing.Size(18, 12)
        '
        'Label_home_playoff
        '
        Me.Label_home_playoff.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_home_playoff.ForeColor = System.Drawing.Color.Blue
        Me.Label_home_playoff.Location = New System.Drawing.Point(8, 120)
        Me.Label_home_playoff.Size = New System.Drawing.Size(96, 16)
        Me.Label_home_playoff.Text = "Panathinaikos"
        Me.Label_home_playoff.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListView_playoff
        '
        Me.ListView_playoff.Columns.Add(Me.ColumnHeader8)
        Me.ListView_playoff.Columns.Add(Me.ColumnHeader9)
        Me.ListView_playoff.Columns.Add(Me.ColumnHeader10)
        Me.ListView_playoff.Columns.Add(Me.ColumnHeader11)
        Me.ListView_playoff.Columns.Add(Me.ColumnHeader12)
        Me.ListView_playoff.FullRowSelect = True
        Me.ListView_playoff.Location = New System.Drawing.Point(4, 8)
        Me.ListView_playoff.Size = New System.Drawing.Size(226, 106)
        Me.ListView_playoff.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Date"
        Me.ColumnHeader8.Width = 53
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Home"
        Me.ColumnHeader9.Width = 58
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Res"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 35
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Away"
        Me.ColumnHeader11.Width = 58
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 0
        '
        'Label_away_playoff
        '
        Me.Label_away_playoff.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_away_playoff.ForeColor = System.Drawing.Color.Blue
        Me.Label_away_playoff.Location = New System.Drawing.Point(128, 120)
        Me.Label_away_playoff.Size = New System.Drawing.Size(96, 16)
        Me.Label_away_playoff.Text = "Panathinaikos"
        Me.Label_away_playoff.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(120, 152)
        Me.PictureBox4.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(103, 152)
        Me.PictureBox3.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(148, 144)
        Me.NumericUpDown4.Size = New System.Drawing.Size(48, 21)
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(36, 144)
        Me.NumericUpDown3.Size = New System.Drawing.Size(48, 21)
        '
        'TabPage_team
        '
        Me.TabPage_team.Controls.Add(Me.PictureBox_flag)
        Me.TabPage_team.Controls.Add(Me.Label13)
        Me.TabPage_team.Controls.Add(Me.Label14)
        Me.TabPage_team.Controls.Add(Me.Label15)
        Me.TabPage_team.Controls.Add(Me.Label16)
        Me.TabPage_team.Controls.Add(Me.Label17)
        Me.TabPage_team.Controls.Add(Me.Label18)
        Me.TabPage_team.Controls.Add(Me.Label12)
        Me.TabPage_team.Controls.Add(Me.Label11)
        Me.TabPage_team.Controls.Add(Me.Label10)
        Me.TabPage_team.Controls.Add(Me.Label9)
        Me.TabPage_team.Controls.Add(Me.Label8)
        Me.TabPage_team.Controls.Add(Me.Label7)
        Me.TabPage_team.Controls.Add(Me.ComboBox_team)
        Me.TabPage_team.Controls.Add(Me.Label_team)
        Me.TabPage_team.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_team.Size = New System.Drawing.Size(232, 242)
        Me.TabPage_team.Text = "Team"
        '
        'PictureBox_flag
        '
        Me.PictureBox_flag.Location = New System.Drawing.Point(208, 12)
        Me.PictureBox_flag.Size = New System.Drawing.Size(18, 12)
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(122, 173)
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(122, 149)
        Me.Label14.Size = New System.Drawing.Size(100, 16)
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(122, 125)
        Me.Label15.Size = New System.Drawing.Size(100, 16)
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(122, 101)
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(122, 77)
        Me.Label17.Size = New System.Drawing.Size(100, 16)
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(122, 53)
        Me.Label18.Size = New System.Drawing.Size(100, 16)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 173)
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.Text = "Goals against:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 149)
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.Text = "Goals for:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 125)
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.Text = "Losses:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 101)
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.Text = "Draws:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 77)
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.Text = "Wins:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 53)
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.Text = "Played:"
        '
        'ComboBox_team
        '
        Me.ComboBox_team.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_team.Location = New System.Drawing.Point(82, 8)
        Me.ComboBox_team.Size = New System.Drawing.Size(116, 21)
        '
        'Label_team
        '
        Me.Label_team.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_team.Location = New System.Drawing.Point(6, 11)
        Me.Label_team.Size = New System.Drawing.Size(64, 16)
        Me.Label_team.Text = "Team:"
        '
        'TabPage_league
        '
        Me.TabPage_league.Controls.Add(Me.Panel2)
        Me.TabPage_league.Controls.Add(Me.Label34)
        Me.TabPage_league.Controls.Add(Me.Label33)
        Me.TabPage_league.Controls.Add(Me.Label32)
        Me.TabPage_league.Controls.Add(Me.Label31)
        Me.TabPage_league.Controls.Add(Me.Label30)
        Me.TabPage_league.Controls.Add(Me.Label29)
        Me.TabPage_league.Controls.Add(Me.Label28)
        Me.TabPage_league.Controls.Add(Me.Label26)
        Me.TabPage_league.Controls.Add(Me.Label25)
        Me.TabPage_league.Controls.Add(Me.Label24)
        Me.TabPage_league.Controls.Add(Me.Label23)
        Me.TabPage_league.Controls.Add(Me.Label22)
        Me.TabPage_league.Controls.Add(Me.Label21)
        Me.TabPage_league.Controls.Add(Me.Label20)
        Me.TabPage_league.Controls.Add(Me.Label_champ)
        Me.TabPage_league.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_league.Size = New System.Drawing.Size(232, 242)
        Me.TabPage_league.Text = "League"
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(136, 184)
        Me.Label34.Size = New System.Drawing.Size(88, 16)
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(136, 160)
        Me.Label33.Size = New System.Drawing.Size(88, 16)
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(136, 136)
        Me.Label32.Size = New System.Drawing.Size(88, 16)
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(136, 113)
        Me.Label31.Size = New System.Drawing.Size(88, 16)
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(136, 89)
        Me.Label30.Size = New System.Drawing.Size(88, 16)
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(136, 65)
        Me.Label29.Size = New System.Drawing.Size(88, 16)
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(136, 41)
        Me.Label28.Size = New System.Drawing.Size(88, 16)
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label26.Location = New System.Drawing.Point(8, 184)
        Me.Label26.Size = New System.Drawing.Size(128, 16)
        Me.Label26.Text = "Goals by away team:"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 160)
        Me.Label25.Size = New System.Drawing.Size(128, 16)
        Me.Label25.Text = "Goals by home team:"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 136)
        Me.Label24.Size = New System.Drawing.Size(100, 16)
        Me.Label24.Text = "Goals scored:"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label23.Location = New System.Drawing.Point(8, 113)
        Me.Label23.Size = New System.Drawing.Size(128, 16)
        Me.Label23.Text = "Won by away team:"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 89)
        Me.Label22.Size = New System.Drawing.Size(100, 16)
        Me.Label22.Text = "Draws:"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 65)
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.Text = "Won by home team:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 41)
        Me.Label20.Size = New System.Drawing.Size(100, 16)
        Me.Label20.Text = "Matches played:"
        '
        'Label_champ
        '
        Me.Label_champ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_champ.Location = New System.Drawing.Point(8, 8)
        Me.Label_champ.Size = New System.Drawing.Size(216, 16)
        Me.Label_champ.Text = "Champions League"
        Me.Label_champ.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ImageList_flags
        '
        Me.ImageList_flags.ImageSize = New System.Drawing.Size(18, 12)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem3)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_details)
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem_close)
        Me.MenuItem3.Text = "Season"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "New..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Edit..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Delete"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'MenuItem_close
        '
        Me.MenuItem_close.Text = "Close"
        '
        'MenuItem_details
        '
        Me.MenuItem_details.Text = "Details"
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(0, 32)
        Me.Panel2.Size = New System.Drawing.Size(240, 1)
        '
        'frmCL
        '
        Me.Controls.Add(Me.TabControl1)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Menu = Me.MainMenu1
        Me.Text = "allSoccer"

    End Sub

#End Region

End Class
