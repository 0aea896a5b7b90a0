Partial Class frmInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label_home_res As System.Windows.Forms.Label
    Friend WithEvents Label_away_res As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_home_team As System.Windows.Forms.Label
    Friend WithEvents Label_away_team As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label_info As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem_close As System.Windows.Forms.MenuItem
    Friend WithEvents ListView_details As System.Windows.Forms.ListView
    Friend WithEvents MenuItem_events As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_add As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_remove As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel_add_event As System.Windows.Forms.Panel
    Friend WithEvents Label_state As System.Windows.Forms.Label
    Friend WithEvents Label_minute As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_minute As System.Windows.Forms.TextBox
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents TextBox_player As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_event As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_team As System.Windows.Forms.ComboBox
    Friend WithEvents Label_player As System.Windows.Forms.Label
    Friend WithEvents Label_event As System.Windows.Forms.Label
    Friend WithEvents Label_team As System.Windows.Forms.Label
    Friend WithEvents MenuItem_edit As System.Windows.Forms.MenuItem
    Friend WithEvents Label_champ_name As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem_context_add As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_context_edit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_context_remove As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox_home As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_away As System.Windows.Forms.PictureBox
    Friend WithEvents Label_round As System.Windows.Forms.Label
    Friend WithEvents PictureBox_cards As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInfo))
        Me.Label_info = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label_home_res = New System.Windows.Forms.Label()
        Me.Label_away_res = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_home_team = New System.Windows.Forms.Label()
        Me.Label_away_team = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem_events = New System.Windows.Forms.MenuItem()
        Me.MenuItem_add = New System.Windows.Forms.MenuItem()
        Me.MenuItem_edit = New System.Windows.Forms.MenuItem()
        Me.MenuItem_remove = New System.Windows.Forms.MenuItem()
        Me.MenuItem_close = New System.Windows.Forms.MenuItem()
        Me.ListView_details = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem_context_add = New System.Windows.Forms.MenuItem()
        Me.MenuItem_context_edit = New System.Windows.Forms.MenuItem()
        Me.MenuItem_context_remove = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.Panel_add_event = New System.Windows.Forms.Panel()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.TextBox_player = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_event = New System.Windows.Forms.ComboBox()
        Me.ComboBox_team = New System.Windows.Forms.ComboBox()
        Me.TextBox_minute = New System.Windows.Forms.TextBox()
        Me.Label_player = New System.Windows.Forms.Label()
        Me.Label_event = New System.Windows.Forms.Label()
        Me.Label_team = New System.Windows.Forms.Label()
        Me.Label_minute = New System.Windows.Forms.Label()
        Me.Label_state = New System.Windows.Forms.Label()
        Me.Label_champ_name = New System.Windows.Forms.Label()
        Me.PictureBox_home = New System.Windows.Forms.PictureBox()
        Me.PictureBox_away = New System.Windows.Forms.PictureBox()
        Me.Label_round = New System.Windows.Forms.Label()
        Me.PictureBox_cards = New System.Windows.Forms.PictureBox()
        '
        'Label_info
        '
        Me.Label_info.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_info.Location = New System.Drawing.Point(0, 15)
        Me.Label_info.Size = New System.Drawing.Size(240, 15)
        Me.Label_info.Text = "Label_info"
        Me.Label_info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.Location = New System.Drawing.Point(0, 31)
        Me.Panel2.Size = New System.Drawing.Size(240, 1)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkGray
        Me.Panel3.Location = New System.Drawing.Point(0, 72)
        Me.Panel3.Size = New System.Drawing.Size(240, 1)
        '
        'Label_home_res
        '
        Me.Label_home_res.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label_home_res.Location = New System.Drawing.Point(80, 50)
        Me.Label_home_res.Size = New System.Drawing.Size(32, 27)
        Me.Label_home_res.Text = "3"
        Me.Label_home_res.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_away_res
        '
        Me.Label_away_res.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label_away_res.Location = New System.Drawing.Point(128, 50)
        Me.Label_away_res.Size = New System.Drawing.Size(32, 27)
        Me.Label_away_res.Text = "0"
        Me.Label_away_res.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(104, 46)
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.Text = "-"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_home_team
        '
        Me.Label_home_team.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_home_team.ForeColor = System.Drawing.Color.Blue
        Me.Label_home_team.Location = New System.Drawing.Point(8, 33)
        Me.Label_home_team.Size = New System.Drawing.Size(104, 17)
        Me.Label_home_team.Text = "home"
        Me.Label_home_team.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_away_team
        '
        Me.Label_away_team.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_away_team.ForeColor = System.Drawing.Color.Blue
        Me.Label_away_team.Location = New System.Drawing.Point(128, 33)
        Me.Label_away_team.Size = New System.Drawing.Size(104, 17)
        Me.Label_away_team.Text = "away"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_events)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_close)
        '
        'MenuItem_events
        '
        Me.MenuItem_events.MenuItems.Add(Me.MenuItem_add)
        Me.MenuItem_events.MenuItems.Add(Me.MenuItem_edit)
        Me.MenuItem_events.MenuItems.Add(Me.MenuItem_remove)
        Me.MenuItem_events.Text = "Events"
        '
        'MenuItem_add
        '
        Me.MenuItem_add.Text = "Add..."
        '
        'MenuItem_edit
        '
        Me.MenuItem_edit.Text = "Edit..."
        '
        'MenuItem_remove
        '
        Me.MenuItem_remove.Text = "Remove"
        '
        'MenuItem_close
        '
        Me.MenuItem_close.Text = "Close"
        '
        'ListView_details
        '
        Me.ListView_details.Columns.Add(Me.ColumnHeader1)
        Me.ListView_details.Columns.Add(Me.ColumnHeader2)
        Me.ListView_details.Columns.Add(Me.ColumnHeader3)
        Me.ListView_details.Columns.Add(Me.ColumnHeader4)
        Me.ListView_details.ContextMenu = Me.ContextMenu1
        Me.ListView_details.FullRowSelect = True
        Me.ListView_details.Location = New System.Drawing.Point(4, 104)
        Me.ListView_details.Size = New System.Drawing.Size(232, 160)
        Me.ListView_details.SmallImageList = Me.ImageList1
        Me.ListView_details.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Min"
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Home"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Away"
        Me.ColumnHeader4.Width = 70
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem_context_add)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem_context_edit)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem_context_remove)
        '
        'MenuItem_context_add
        '
        Me.MenuItem_context_add.Text = "Add..."
        '
        'MenuItem_context_edit
        '
        Me.MenuItem_context_edit.Text = "Edit..."
        '
        'MenuItem_context_remove
        '
        Me.MenuItem_context_remove.Text = "Remove"
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(10, 10)
        '
        'Panel_add_event
        '
        Me.Panel_add_event.Controls.Add(Me.Button_cancel)
        Me.Panel_add_event.Controls.Add(Me.Button_ok)
        Me.Panel_add_event.Controls.Add(Me.TextBox_player)
        Me.Panel_add_event.Controls.Add(Me.PictureBox1)
        Me.Panel_add_event.Controls.Add(Me.ComboBox_event)
        Me.Panel_add_event.Controls.Add(Me.ComboBox_team)
        Me.Panel_add_event.Controls.Add(Me.TextBox_minute)
        Me.Panel_add_event.Controls.Add(Me.Label_player)
        Me.Panel_add_event.Controls.Add(Me.Label_event)
        Me.Panel_add_event.Controls.Add(Me.Label_team)
        Me.Panel_add_event.Controls.Add(Me.Label_minute)
        Me.Panel_add_event.Controls.Add(Me.Label_state)
        Me.Panel_add_event.Location = New System.Drawing.Point(4, 80)
        Me.Panel_add_event.Size = New System.Drawing.Size(232, 184)
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(88, 160)
        Me.Button_cancel.Text = "Cancel"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(8, 160)
        Me.Button_ok.Text = "OK"
        '
        'TextBox_player
        '
        Me.TextBox_player.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_player.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.TextBox_player.Location = New System.Drawing.Point(88, 64)
        Me.TextBox_player.Size = New System.Drawing.Size(136, 20)
        Me.TextBox_player.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(208, 134)
        Me.PictureBox1.Size = New System.Drawing.Size(10, 10)
        '
        'ComboBox_event
        '
        Me.ComboBox_event.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_event.Location = New System.Drawing.Point(88, 128)
        Me.ComboBox_event.Size = New System.Drawing.Size(110, 21)
        '
        'ComboBox_team
        '
        Me.ComboBox_team.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_team.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_team.Location = New System.Drawing.Point(88, 96)
        Me.ComboBox_team.Size = New System.Drawing.Size(136, 21)
        '
        'TextBox_minute
        '
        Me.TextBox_minute.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_minute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.TextBox_minute.Location = New System.Drawing.Point(88, 32)
        Me.TextBox_minute.Size = New System.Drawing.Size(136, 20)
        Me.TextBox_minute.Text = ""
        '
        'Label_player
        '
        Me.Label_player.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_player.Location = New System.Drawing.Point(8, 64)
        Me.Label_player.Size = New System.Drawing.Size(72, 16)
        Me.Label_player.Text = "Player:"
        '
        'Label_event
        '
        Me.Label_event.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_event.Location = New System.Drawing.Point(8, 128)
        Me.Label_event.Size = New System.Drawing.Size(72, 16)
        Me.Label_event.Text = "Event:"
        '
        'Label_team
        '
        Me.Label_team.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_team.Location = New System.Drawing.Point(8, 96)
        Me.Label_team.Size = New System.Drawing.Size(72, 16)
        Me.Label_team.Text = "Team:"
        '
        'Label_minute
        '
        Me.Label_minute.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_minute.Location = New System.Drawing.Point(8, 36)
        Me.Label_minute.Size = New System.Drawing.Size(72, 16)
        Me.Label_minute.Text = "Min.:"
        '
        'Label_state
        '
        Me.Label_state.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_state.Location = New System.Drawing.Point(8, 8)
        Me.Label_state.Size = New System.Drawing.Size(216, 16)
        Me.Label_state.Text = "Add..."
        Me.Label_state.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_champ_name
        '
        Me.Label_champ_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_champ_name.ForeColor = System.Drawing.Color.Gray
        Me.Label_champ_name.Size = New System.Drawing.Size(240, 15)
        Me.Label_champ_name.Text = "Label1"
        Me.Label_champ_name.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox_home
        '
        Me.PictureBox_home.Location = New System.Drawing.Point(52, 34)
        Me.PictureBox_home.Size = New System.Drawing.Size(18, 12)
        '
        'PictureBox_away
        '
        Me.PictureBox_away.Location = New System.Drawing.Point(166, 34)
        Me.PictureBox_away.Size = New System.Drawing.Size(18, 12)
        '
        'Label_round
        '
        Me.Label_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_round.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_round.Location = New System.Drawing.Point(40, 80)
        Me.Label_round.Size = New System.Drawing.Size(192, 15)
        Me.Label_round.Text = "Label_round"
        '
        'PictureBox_cards
        '
        Me.PictureBox_cards.Location = New System.Drawing.Point(8, 80)
        Me.PictureBox_cards.Size = New System.Drawing.Size(16, 16)
        '
        'frmInfo
        '
        Me.Controls.Add(Me.PictureBox_away)
        Me.Controls.Add(Me.PictureBox_home)
        Me.Controls.Add(Me.Label_champ_name)
        Me.Controls.Add(Me.Panel_add_event)
        Me.Controls.Add(Me.ListView_details)
        Me.Controls.Add(Me.Label_away_team)
        Me.Controls.Add(Me.Label_home_team)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_away_res)
        Me.Controls.Add(Me.Label_home_res)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label_info)
        Me.Controls.Add(Me.Label_round)
        Me.Controls.Add(Me.PictureBox_cards)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Menu = Me.MainMenu1
        Me.Text = "allSoccer"

    End Sub

End Class
