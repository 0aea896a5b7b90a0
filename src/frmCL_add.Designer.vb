Partial Public Class frmCL_add
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_state As System.Windows.Forms.Label
	Friend WithEvents Label_season As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label_round As System.Windows.Forms.Label
	Friend WithEvents Label_match As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ListView_round As System.Windows.Forms.ListView
	Friend WithEvents ListView_match As System.Windows.Forms.ListView
	Friend WithEvents MenuItem_round_add As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem_match_add As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem_add As System.Windows.Forms.MenuItem
	Friend WithEvents Panel_add_round As System.Windows.Forms.Panel
	Friend WithEvents Label_add_round As System.Windows.Forms.Label
	Friend WithEvents Label_name As System.Windows.Forms.Label
  	Friend WithEvents TextBox_name As System.Windows.Forms.TextBox
	Friend WithEvents Label_phase As System.Windows.Forms.Label
    Friend WithEvents ComboBox_phase As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_matchtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label_matchtype As System.Windows.Forms.Label
    Friend WithEvents ComboBox_roundtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label_roundtype As System.Windows.Forms.Label
    Friend WithEvents Button_round_ok As System.Windows.Forms.Button
    Friend WithEvents Button_round_cancel As System.Windows.Forms.Button
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents MenuItem_close As System.Windows.Forms.MenuItem
	Friend WithEvents ContextMenu_round As System.Windows.Forms.ContextMenu
	Friend WithEvents ContextMenu_match As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem_edit_round As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem_remove_round As System.Windows.Forms.MenuItem
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel_add_match As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label_add_match As System.Windows.Forms.Label
    Friend WithEvents labelPlaceHolder As System.Windows.Forms.Label
    Friend WithEvents TextBox_away As System.Windows.Forms.TextBox
    Friend WithEvents Button_cancel_match As System.Windows.Forms.Button
    Friend WithEvents Button_ok_match As System.Windows.Forms.Button
    Friend WithEvents ComboBox_select_round As System.Windows.Forms.ComboBox
    Friend WithEvents Label_select_round As System.Windows.Forms.Label
    Friend WithEvents TextBox_home As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_season_extended As System.Windows.Forms.Label
    Friend WithEvents MenuItem_move_up As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_move_down As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_edit_match As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_create_2nd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_reset_result As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_remove_match As System.Windows.Forms.MenuItem
    Friend WithEvents ComboBox_home As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_away As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label_state = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label_season = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem_close = New System.Windows.Forms.MenuItem
        Me.MenuItem_add = New System.Windows.Forms.MenuItem
        Me.MenuItem_round_add = New System.Windows.Forms.MenuItem
        Me.MenuItem_match_add = New System.Windows.Forms.MenuItem
        Me.ListView_round = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu_round = New System.Windows.Forms.ContextMenu
        Me.MenuItem_move_up = New System.Windows.Forms.MenuItem
        Me.MenuItem_move_down = New System.Windows.Forms.MenuItem
        Me.MenuItem_edit_round = New System.Windows.Forms.MenuItem
        Me.MenuItem_remove_round = New System.Windows.Forms.MenuItem
        Me.Label_round = New System.Windows.Forms.Label
        Me.Label_match = New System.Windows.Forms.Label
        Me.ListView_match = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu_match = New System.Windows.Forms.ContextMenu
        Me.MenuItem_edit_match = New System.Windows.Forms.MenuItem
        Me.MenuItem_create_2nd = New System.Windows.Forms.MenuItem
        Me.MenuItem_reset_result = New System.Windows.Forms.MenuItem
        Me.MenuItem_remove_match = New System.Windows.Forms.MenuItem
        Me.Panel_add_round = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button_round_cancel = New System.Windows.Forms.Button
        Me.Button_round_ok = New System.Windows.Forms.Button
        Me.ComboBox_roundtype = New System.Windows.Forms.ComboBox
        Me.Label_roundtype = New System.Windows.Forms.Label
        Me.ComboBox_matchtype = New System.Windows.Forms.ComboBox
        Me.Label_matchtype = New System.Windows.Forms.Label
        Me.ComboBox_phase = New System.Windows.Forms.ComboBox
        Me.Label_phase = New System.Windows.Forms.Label
        Me.TextBox_name = New System.Windows.Forms.TextBox
        Me.Label_name = New System.Windows.Forms.Label
        Me.Label_add_round = New System.Windows.Forms.Label
        Me.Panel_add_match = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.labelPlaceHolder = New System.Windows.Forms.Label
        Me.TextBox_away = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Button_cancel_match = New System.Windows.Forms.Button
        Me.Button_ok_match = New System.Windows.Forms.Button
        Me.ComboBox_select_round = New System.Windows.Forms.ComboBox
        Me.Label_select_round = New System.Windows.Forms.Label
        Me.TextBox_home = New System.Windows.Forms.TextBox
        Me.Label_add_match = New System.Windows.Forms.Label
        Me.Label_season_extended = New System.Windows.Forms.Label
        Me.ComboBox_home = New System.Windows.Forms.ComboBox
        Me.ComboBox_away = New System.Windows.Forms.ComboBox
        '
        'Label_state
        '
        Me.Label_state.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_state.Location = New System.Drawing.Point(0, 2)
        Me.Label_state.Size = New System.Drawing.Size(240, 16)
        Me.Label_state.Text = "New season creating..."
        Me.Label_state.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Size = New System.Drawing.Size(240, 1)
        '
        'Label_season
        '
        Me.Label_season.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label_season.Location = New System.Drawing.Point(4, 30)
        Me.Label_season.Size = New System.Drawing.Size(60, 18)
        Me.Label_season.Text = "Season:"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_close)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_add)
        '
        'MenuItem_close
        '
        Me.MenuItem_close.Text = "Close"
        '
        'MenuItem_add
        '
        Me.MenuItem_add.MenuItems.Add(Me.MenuItem_round_add)
        Me.MenuItem_add.MenuItems.Add(Me.MenuItem_match_add)
        Me.MenuItem_add.Text = "Add"
        '
        'MenuItem_round_add
        '
        Me.MenuItem_round_add.Text = "Round"
        '
        'MenuItem_match_add
        '
        Me.MenuItem_match_add.Text = "Match"
        '
        'ListView_round
        '
        Me.ListView_round.Columns.Add(Me.ColumnHeader1)
        Me.ListView_round.Columns.Add(Me.ColumnHeader2)
        Me.ListView_round.Columns.Add(Me.ColumnHeader3)
        Me.ListView_round.Columns.Add(Me.ColumnHeader7)
        Me.ListView_round.ContextMenu = Me.ContextMenu_round
        Me.ListView_round.FullRowSelect = True
        Me.ListView_round.Location = New System.Drawing.Point(4, 72)
        Me.ListView_round.Size = New System.Drawing.Size(230, 80)
        Me.ListView_round.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 125
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Phase"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Match type"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Round type"
        Me.ColumnHeader7.Width = 70
        '
        'ContextMenu_round
        '
        Me.ContextMenu_round.MenuItems.Add(Me.MenuItem_move_up)
        Me.ContextMenu_round.MenuItems.Add(Me.MenuItem_move_down)
        Me.ContextMenu_round.MenuItems.Add(Me.MenuItem_edit_round)
        Me.ContextMenu_round.MenuItems.Add(Me.MenuItem_remove_round)
        '
        'MenuItem_move_up
        '
        Me.MenuItem_move_up.Text = "Move up"
        '
        'MenuItem_move_down
        '
        Me.MenuItem_move_down.Text = "Move down"
        '
        'MenuItem_edit_round
        '
        Me.MenuItem_edit_round.Text = "Edit Round..."
        '
        'MenuItem_remove_round
        '
        Me.MenuItem_remove_round.Text = "Remove Round"
        '
        'Label_round
        '
        Me.Label_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_round.Location = New System.Drawing.Point(4, 56)
        Me.Label_round.Size = New System.Drawing.Size(80, 16)
        Me.Label_round.Text = "Round:"
        '
        'Label_match
        '
        Me.Label_match.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_match.Location = New System.Drawing.Point(4, 160)
        Me.Label_match.Size = New System.Drawing.Size(80, 16)
        Me.Label_match.Text = "Matches:"
        '
        'ListView_match
        '
        Me.ListView_match.Columns.Add(Me.ColumnHeader4)
        Me.ListView_match.Columns.Add(Me.ColumnHeader5)
        Me.ListView_match.Columns.Add(Me.ColumnHeader9)
        Me.ListView_match.Columns.Add(Me.ColumnHeader6)
        Me.ListView_match.Columns.Add(Me.ColumnHeader10)
        Me.ListView_match.ContextMenu = Me.ContextMenu_match
        Me.ListView_match.FullRowSelect = True
        Me.ListView_match.Location = New System.Drawing.Point(4, 176)
        Me.ListView_match.Size = New System.Drawing.Size(230, 88)
        Me.ListView_match.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Date"
        Me.ColumnHeader4.Width = 60
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Home"
        Me.ColumnHeader5.Width = 55
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Res"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Away"
        Me.ColumnHeader6.Width = 55
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Match_id"
        Me.ColumnHeader10.Width = 0
        '
        'ContextMenu_match
        '
        Me.ContextMenu_match.MenuItems.Add(Me.MenuItem_edit_match)
        Me.ContextMenu_match.MenuItems.Add(Me.MenuItem_create_2nd)
        Me.ContextMenu_match.MenuItems.Add(Me.MenuItem_reset_result)
        Me.ContextMenu_match.MenuItems.Add(Me.MenuItem_remove_match)
        '
        'MenuItem_edit_match
        '
        Me.MenuItem_edit_match.Text = "Edit..."
        '
        'MenuItem_create_2nd
        '
        Me.MenuItem_create_2nd.Text = "Create 2-nd leg"
        '
        'MenuItem_reset_result
        '
        Me.MenuItem_reset_result.Text = "Reset result"
        '
        'MenuItem_remove_match
        '
        Me.MenuItem_remove_match.Text = "Remove Match"
        '
        'Panel_add_round
        '
        Me.Panel_add_round.Controls.Add(Me.Panel2)
        Me.Panel_add_round.Controls.Add(Me.Button_round_cancel)
        Me.Panel_add_round.Controls.Add(Me.Button_round_ok)
        Me.Panel_add_round.Controls.Add(Me.ComboBox_roundtype)
        Me.Panel_add_round.Controls.Add(Me.Label_roundtype)
        Me.Panel_add_round.Controls.Add(Me.ComboBox_matchtype)
        Me.Panel_add_round.Controls.Add(Me.Label_matchtype)
        Me.Panel_add_round.Controls.Add(Me.ComboBox_phase)
        Me.Panel_add_round.Controls.Add(Me.Label_phase)
        Me.Panel_add_round.Controls.Add(Me.TextBox_name)
        Me.Panel_add_round.Controls.Add(Me.Label_name)
        Me.Panel_add_round.Controls.Add(Me.Label_add_round)
        Me.Panel_add_round.Location = New System.Drawing.Point(0, 56)
        Me.Panel_add_round.Size = New System.Drawing.Size(240, 216)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(0, 4)
        Me.Panel2.Size = New System.Drawing.Size(240, 1)
        '
        'Button_round_cancel
        '
        Me.Button_round_cancel.Location = New System.Drawing.Point(88, 184)
        Me.Button_round_cancel.Text = "Cancel"
        '
        'Button_round_ok
        '
        Me.Button_round_ok.Location = New System.Drawing.Point(8, 184)
        Me.Button_round_ok.Text = "OK"
        '
        'ComboBox_roundtype
        '
        Me.ComboBox_roundtype.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_roundtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_roundtype.Location = New System.Drawing.Point(112, 148)
        Me.ComboBox_roundtype.Size = New System.Drawing.Size(120, 21)
        '
        'Label_roundtype
        '
        Me.Label_roundtype.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_roundtype.Location = New System.Drawing.Point(8, 152)
        Me.Label_roundtype.Size = New System.Drawing.Size(96, 16)
        Me.Label_roundtype.Text = "Round type:"
        '
        'ComboBox_matchtype
        '
        Me.ComboBox_matchtype.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_matchtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_matchtype.Location = New System.Drawing.Point(112, 110)
        Me.ComboBox_matchtype.Size = New System.Drawing.Size(120, 21)
        '
        'Label_matchtype
        '
        Me.Label_matchtype.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_matchtype.Location = New System.Drawing.Point(8, 114)
        Me.Label_matchtype.Size = New System.Drawing.Size(96, 16)
        Me.Label_matchtype.Text = "Match type:"
        '
        'ComboBox_phase
        '
        Me.ComboBox_phase.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_phase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_phase.Location = New System.Drawing.Point(80, 74)
        Me.ComboBox_phase.Size = New System.Drawing.Size(152, 21)
        '
        'Label_phase
        '
        Me.Label_phase.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_phase.Location = New System.Drawing.Point(8, 78)
        Me.Label_phase.Size = New System.Drawing.Size(64, 16)
        Me.Label_phase.Text = "Phase:"
        '
        'TextBox_name
        '
        Me.TextBox_name.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_name.Location = New System.Drawing.Point(80, 40)
        Me.TextBox_name.Size = New System.Drawing.Size(152, 20)
        Me.TextBox_name.Text = ""
        '
        'Label_name
        '
        Me.Label_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_name.Location = New System.Drawing.Point(8, 42)
        Me.Label_name.Size = New System.Drawing.Size(64, 16)
        Me.Label_name.Text = "Name:"
        '
        'Label_add_round
        '
        Me.Label_add_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_add_round.Location = New System.Drawing.Point(0, 12)
        Me.Label_add_round.Size = New System.Drawing.Size(240, 16)
        Me.Label_add_round.Text = "Add Round..."
        Me.Label_add_round.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_add_match
        '
        Me.Panel_add_match.Controls.Add(Me.ComboBox_away)
        Me.Panel_add_match.Controls.Add(Me.ComboBox_home)
        Me.Panel_add_match.Controls.Add(Me.PictureBox2)
        Me.Panel_add_match.Controls.Add(Me.labelPlaceHolder)
        Me.Panel_add_match.Controls.Add(Me.TextBox_away)
        Me.Panel_add_match.Controls.Add(Me.Panel4)
        Me.Panel_add_match.Controls.Add(Me.Button_cancel_match)
        Me.Panel_add_match.Controls.Add(Me.Button_ok_match)
        Me.Panel_add_match.Controls.Add(Me.ComboBox_select_round)
        Me.Panel_add_match.Controls.Add(Me.Label_select_round)
        Me.Panel_add_match.Controls.Add(Me.TextBox_home)
        Me.Panel_add_match.Controls.Add(Me.Label_add_match)
        Me.Panel_add_match.Location = New System.Drawing.Point(0, 56)
        Me.Panel_add_match.Size = New System.Drawing.Size(240, 216)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(8, 78)
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        '
        'labelPlaceHolder
        '
        Me.labelPlaceHolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.labelPlaceHolder.Location = New System.Drawing.Point(32, 78)
        Me.labelPlaceHolder.Size = New System.Drawing.Size(200, 16)
        Me.labelPlaceHolder.Text = "labelPlaceHolder"
        '
        'TextBox_away
        '
        Me.TextBox_away.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_away.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.TextBox_away.Location = New System.Drawing.Point(128, 40)
        Me.TextBox_away.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_away.Text = "Away"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(0, 4)
        Me.Panel4.Size = New System.Drawing.Size(240, 1)
        '
        'Button_cancel_match
        '
        Me.Button_cancel_match.Location = New System.Drawing.Point(88, 152)
        Me.Button_cancel_match.Text = "Cancel"
        '
        'Button_ok_match
        '
        Me.Button_ok_match.Location = New System.Drawing.Point(8, 152)
        Me.Button_ok_match.Text = "OK"
        '
        'ComboBox_select_round
        '
        Me.ComboBox_select_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_select_round.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_select_round.Location = New System.Drawing.Point(68, 110)
        Me.ComboBox_select_round.Size = New System.Drawing.Size(164, 21)
        '
        'Label_select_round
        '
        Me.Label_select_round.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_select_round.Location = New System.Drawing.Point(8, 112)
        Me.Label_select_round.Size = New System.Drawing.Size(56, 16)
        Me.Label_select_round.Text = "Round:"
        '
        'TextBox_home
        '
        Me.TextBox_home.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_home.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.TextBox_home.Location = New System.Drawing.Point(8, 40)
        Me.TextBox_home.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_home.Text = "Home"
        '
        'Label_add_match
        '
        Me.Label_add_match.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_add_match.Location = New System.Drawing.Point(0, 12)
        Me.Label_add_match.Size = New System.Drawing.Size(240, 16)
        Me.Label_add_match.Text = "Add Match..."
        Me.Label_add_match.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_season_extended
        '
        Me.Label_season_extended.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label_season_extended.ForeColor = System.Drawing.Color.Blue
        Me.Label_season_extended.Location = New System.Drawing.Point(66, 31)
        Me.Label_season_extended.Size = New System.Drawing.Size(170, 16)
        Me.Label_season_extended.Text = "Russia Cup 2006"
        '
        'ComboBox_home
        '
        Me.ComboBox_home.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_home.Location = New System.Drawing.Point(8, 40)
        Me.ComboBox_home.Size = New System.Drawing.Size(104, 21)
        '
        'ComboBox_away
        '
        Me.ComboBox_away.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_away.Location = New System.Drawing.Point(128, 40)
        Me.ComboBox_away.Size = New System.Drawing.Size(104, 21)
        '
        'frmCL_add
        '
        Me.Controls.Add(Me.Label_season_extended)
        Me.Controls.Add(Me.Panel_add_match)
        Me.Controls.Add(Me.Panel_add_round)
        Me.Controls.Add(Me.Label_match)
        Me.Controls.Add(Me.ListView_match)
        Me.Controls.Add(Me.Label_round)
        Me.Controls.Add(Me.ListView_round)
        Me.Controls.Add(Me.Label_season)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_state)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Menu = Me.MainMenu1
        Me.Text = "allSoccer"

    End Sub

End Class
