Partial Public Class frmLeague_add
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label_champ As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents labelPlaceHolder As System.Windows.Forms.Label
    Friend WithEvents ComboBox_home As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_away As System.Windows.Forms.ComboBox
    Friend WithEvents Label_home As System.Windows.Forms.Label
    Friend WithEvents Label_away As System.Windows.Forms.Label
    Friend WithEvents ComboBox_matchday As System.Windows.Forms.ComboBox
    Friend WithEvents Label_matchday As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_select_champ As System.Windows.Forms.ComboBox
    Friend WithEvents Label_select_champ As System.Windows.Forms.Label
    Friend WithEvents Label_select_season As System.Windows.Forms.Label
    Friend WithEvents TextBox_select_season As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_teams As System.Windows.Forms.ListBox
    Friend WithEvents Label_teams As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_state As System.Windows.Forms.Label
    Friend WithEvents Button_Next As System.Windows.Forms.Button
    Friend WithEvents Button_remove As System.Windows.Forms.Button
    Friend WithEvents Button_add As System.Windows.Forms.Button
    Friend WithEvents Button_sort As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label_state_main As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_champ_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_champ_name As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Label_champ = New System.Windows.Forms.Label
        Me.ComboBox_matchday = New System.Windows.Forms.ComboBox
        Me.Label_matchday = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.labelPlaceHolder = New System.Windows.Forms.Label
        Me.ComboBox_home = New System.Windows.Forms.ComboBox
        Me.ComboBox_away = New System.Windows.Forms.ComboBox
        Me.Label_home = New System.Windows.Forms.Label
        Me.Label_away = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBox_champ_name = New System.Windows.Forms.TextBox
        Me.Label_champ_name = New System.Windows.Forms.Label
        Me.Button_sort = New System.Windows.Forms.Button
        Me.Button_Next = New System.Windows.Forms.Button
        Me.Label_state = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button_remove = New System.Windows.Forms.Button
        Me.Button_add = New System.Windows.Forms.Button
        Me.Label_teams = New System.Windows.Forms.Label
        Me.ListBox_teams = New System.Windows.Forms.ListBox
        Me.TextBox_select_season = New System.Windows.Forms.TextBox
        Me.Label_select_season = New System.Windows.Forms.Label
        Me.Label_select_champ = New System.Windows.Forms.Label
        Me.ComboBox_select_champ = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label_state_main = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Cancel"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Save"
        '
        'Label_champ
        '
        Me.Label_champ.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular)
        Me.Label_champ.ForeColor = System.Drawing.Color.Blue
        Me.Label_champ.Location = New System.Drawing.Point(8, 26)
        Me.Label_champ.Size = New System.Drawing.Size(224, 20)
        Me.Label_champ.Text = "Italy (2005-2006)"
        Me.Label_champ.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBox_matchday
        '
        Me.ComboBox_matchday.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_matchday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_matchday.Location = New System.Drawing.Point(86, 52)
        Me.ComboBox_matchday.Size = New System.Drawing.Size(48, 21)
        '
        'Label_matchday
        '
        Me.Label_matchday.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_matchday.Location = New System.Drawing.Point(8, 56)
        Me.Label_matchday.Size = New System.Drawing.Size(72, 16)
        Me.Label_matchday.Text = "Matchday:"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ListBox1.Location = New System.Drawing.Point(8, 80)
        Me.ListBox1.Size = New System.Drawing.Size(224, 106)
        '
        'labelPlaceHolder
        '
        Me.labelPlaceHolder.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular)
        Me.labelPlaceHolder.Location = New System.Drawing.Point(32, 192)
        Me.labelPlaceHolder.Size = New System.Drawing.Size(200, 16)
        Me.labelPlaceHolder.Text = "labelPlaceHolder"
        '
        'ComboBox_home
        '
        Me.ComboBox_home.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_home.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_home.Location = New System.Drawing.Point(8, 216)
        Me.ComboBox_home.Size = New System.Drawing.Size(104, 21)
        '
        'ComboBox_away
        '
        Me.ComboBox_away.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_away.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_away.Location = New System.Drawing.Point(128, 216)
        Me.ComboBox_away.Size = New System.Drawing.Size(104, 21)
        '
        'Label_home
        '
        Me.Label_home.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_home.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label_home.Location = New System.Drawing.Point(16, 240)
        Me.Label_home.Size = New System.Drawing.Size(80, 16)
        Me.Label_home.Text = "Home"
        Me.Label_home.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_away
        '
        Me.Label_away.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_away.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label_away.Location = New System.Drawing.Point(144, 240)
        Me.Label_away.Size = New System.Drawing.Size(80, 16)
        Me.Label_away.Text = "Away"
        Me.Label_away.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBox_champ_name)
        Me.Panel1.Controls.Add(Me.Label_champ_name)
        Me.Panel1.Controls.Add(Me.Button_sort)
        Me.Panel1.Controls.Add(Me.Button_Next)
        Me.Panel1.Controls.Add(Me.Label_state)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button_remove)
        Me.Panel1.Controls.Add(Me.Button_add)
        Me.Panel1.Controls.Add(Me.Label_teams)
        Me.Panel1.Controls.Add(Me.ListBox_teams)
        Me.Panel1.Controls.Add(Me.TextBox_select_season)
        Me.Panel1.Controls.Add(Me.Label_select_season)
        Me.Panel1.Controls.Add(Me.Label_select_champ)
        Me.Panel1.Controls.Add(Me.ComboBox_select_champ)
        Me.Panel1.Size = New System.Drawing.Size(240, 272)
        '
        'TextBox_champ_name
        '
        Me.TextBox_champ_name.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_champ_name.Location = New System.Drawing.Point(112, 94)
        Me.TextBox_champ_name.Size = New System.Drawing.Size(116, 20)
        Me.TextBox_champ_name.Text = ""
        '
        'Label_champ_name
        '
        Me.Label_champ_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_champ_name.Location = New System.Drawing.Point(8, 96)
        Me.Label_champ_name.Size = New System.Drawing.Size(96, 20)
        Me.Label_champ_name.Text = "Champ name:"
        Me.Label_champ_name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button_sort
        '
        Me.Button_sort.Location = New System.Drawing.Point(160, 144)
        Me.Button_sort.Text = "Sort"
        '
        'Button_Next
        '
        Me.Button_Next.Location = New System.Drawing.Point(160, 240)
        Me.Button_Next.Text = "Next"
        '
        'Label_state
        '
        Me.Label_state.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_state.Location = New System.Drawing.Point(0, 4)
        Me.Label_state.Size = New System.Drawing.Size(240, 14)
        Me.Label_state.Text = "New season creating..."
        Me.Label_state.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Size = New System.Drawing.Size(240, 1)
        '
        'Button_remove
        '
        Me.Button_remove.Location = New System.Drawing.Point(160, 200)
        Me.Button_remove.Text = "Remove"
        '
        'Button_add
        '
        Me.Button_add.Location = New System.Drawing.Point(160, 172)
        Me.Button_add.Text = "Add"
        '
        'Label_teams
        '
        Me.Label_teams.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_teams.Location = New System.Drawing.Point(4, 124)
        Me.Label_teams.Size = New System.Drawing.Size(96, 16)
        Me.Label_teams.Text = "Teams: (0)"
        '
        'ListBox_teams
        '
        Me.ListBox_teams.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ListBox_teams.Location = New System.Drawing.Point(4, 144)
        Me.ListBox_teams.Size = New System.Drawing.Size(150, 119)
        '
        'TextBox_select_season
        '
        Me.TextBox_select_season.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_select_season.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.TextBox_select_season.Location = New System.Drawing.Point(112, 62)
        Me.TextBox_select_season.MaxLength = 9
        Me.TextBox_select_season.Size = New System.Drawing.Size(116, 21)
        Me.TextBox_select_season.Text = ""
        '
        'Label_select_season
        '
        Me.Label_select_season.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_select_season.Location = New System.Drawing.Point(8, 64)
        Me.Label_select_season.Size = New System.Drawing.Size(96, 20)
        Me.Label_select_season.Text = "Season:"
        Me.Label_select_season.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_select_champ
        '
        Me.Label_select_champ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_select_champ.Location = New System.Drawing.Point(8, 34)
        Me.Label_select_champ.Size = New System.Drawing.Size(96, 20)
        Me.Label_select_champ.Text = "Country:"
        Me.Label_select_champ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox_select_champ
        '
        Me.ComboBox_select_champ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_select_champ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_select_champ.Location = New System.Drawing.Point(112, 32)
        Me.ComboBox_select_champ.Size = New System.Drawing.Size(116, 21)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(104, 248)
        Me.PictureBox2.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(120, 248)
        Me.PictureBox3.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(0, 22)
        Me.Panel3.Size = New System.Drawing.Size(240, 1)
        '
        'Label_state_main
        '
        Me.Label_state_main.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_state_main.Location = New System.Drawing.Point(0, 4)
        Me.Label_state_main.Size = New System.Drawing.Size(240, 14)
        Me.Label_state_main.Text = "New season creating..."
        Me.Label_state_main.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(8, 192)
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        '
        'frmLeague_add
        '
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_away)
        Me.Controls.Add(Me.Label_home)
        Me.Controls.Add(Me.ComboBox_away)
        Me.Controls.Add(Me.ComboBox_home)
        Me.Controls.Add(Me.labelPlaceHolder)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label_matchday)
        Me.Controls.Add(Me.ComboBox_matchday)
        Me.Controls.Add(Me.Label_champ)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label_state_main)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox4)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Menu = Me.MainMenu1
        Me.Text = "allSoccer"

    End Sub

End Class
