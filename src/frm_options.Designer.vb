Partial Public Class frm_options
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_champ_name As System.Windows.Forms.Label
    Friend WithEvents Label_country As System.Windows.Forms.Label
    Friend WithEvents PictureBox_ico As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem_change As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_ico1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_champ_name1 As System.Windows.Forms.Label
    Friend WithEvents Label_country1 As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem_change1 As System.Windows.Forms.MenuItem

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PictureBox_ico = New System.Windows.Forms.PictureBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem_change = New System.Windows.Forms.MenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label_champ_name = New System.Windows.Forms.Label
        Me.Label_country = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.PictureBox_ico1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label_champ_name1 = New System.Windows.Forms.Label
        Me.Label_country1 = New System.Windows.Forms.Label
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem_change1 = New System.Windows.Forms.MenuItem
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabPage1.Controls.Add(Me.PictureBox_ico)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Label_champ_name)
        Me.TabPage1.Controls.Add(Me.Label_country)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(232, 242)
        Me.TabPage1.Text = "Start points"
        Me.PictureBox_ico.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox_ico.Size = New System.Drawing.Size(32, 32)
        Me.ListView1.Columns.Add(Me.ColumnHeader1)
        Me.ListView1.Columns.Add(Me.ColumnHeader2)
        Me.ListView1.Columns.Add(Me.ColumnHeader3)
        Me.ListView1.ContextMenu = Me.ContextMenu1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(8, 60)
        Me.ListView1.Size = New System.Drawing.Size(222, 172)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        Me.ColumnHeader2.Text = "Team"
        Me.ColumnHeader2.Width = 80
        Me.ColumnHeader3.Text = "Start points"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 80
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem_change)
        Me.MenuItem_change.Text = "Change..."
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(0, 48)
        Me.Panel2.Size = New System.Drawing.Size(240, 1)
        Me.Label_champ_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_champ_name.ForeColor = System.Drawing.Color.Gray
        Me.Label_champ_name.Location = New System.Drawing.Point(0, 26)
        Me.Label_champ_name.Size = New System.Drawing.Size(240, 16)
        Me.Label_champ_name.Text = "Serie A"
        Me.Label_champ_name.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label_country.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_country.Location = New System.Drawing.Point(0, 8)
        Me.Label_country.Size = New System.Drawing.Size(240, 16)
        Me.Label_country.Text = "Italy 2004-2005"
        Me.Label_country.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Controls.Add(Me.PictureBox_ico1)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.Label_champ_name1)
        Me.TabPage2.Controls.Add(Me.Label_country1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(232, 242)
        Me.TabPage2.Text = "League's points"
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MenuItem1.Text = "Close"
        Me.PictureBox_ico1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox_ico1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 48)
        Me.Panel1.Size = New System.Drawing.Size(240, 1)
        Me.Label_champ_name1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_champ_name1.ForeColor = System.Drawing.Color.Gray
        Me.Label_champ_name1.Location = New System.Drawing.Point(0, 26)
        Me.Label_champ_name1.Size = New System.Drawing.Size(240, 16)
        Me.Label_champ_name1.Text = "Serie A"
        Me.Label_champ_name1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label_country1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_country1.Location = New System.Drawing.Point(0, 8)
        Me.Label_country1.Size = New System.Drawing.Size(240, 16)
        Me.Label_country1.Text = "Italy 2004-2005"
        Me.Label_country1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ListView2.Columns.Add(Me.ColumnHeader5)
        Me.ListView2.Columns.Add(Me.ColumnHeader6)
        Me.ListView2.ContextMenu = Me.ContextMenu2
        Me.ListView2.FullRowSelect = True
        Me.ListView2.Location = New System.Drawing.Point(8, 60)
        Me.ListView2.Size = New System.Drawing.Size(222, 172)
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 100
        Me.ColumnHeader6.Text = "League's points"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 80
        Me.ContextMenu2.MenuItems.Add(Me.MenuItem_change1)
        Me.MenuItem_change1.Text = "Change..."
        Me.Controls.Add(Me.TabControl1)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Menu = Me.MainMenu1
        Me.Text = "allSoccer"

    End Sub

End Class
