Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem_eng As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_ger As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_rus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_file As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_lang As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_update As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_about As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_exit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_league As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_italy_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_england_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_spain_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_germany_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_france_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_holland_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_rus_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_users As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_international As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_uc_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_cl_champ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_euro As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_world As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_cup_format As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_league_format As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem_file = New System.Windows.Forms.MenuItem
        Me.MenuItem_lang = New System.Windows.Forms.MenuItem
        Me.MenuItem_eng = New System.Windows.Forms.MenuItem
        Me.MenuItem_ger = New System.Windows.Forms.MenuItem
        Me.MenuItem_rus = New System.Windows.Forms.MenuItem
        Me.MenuItem_update = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem_about = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem_exit = New System.Windows.Forms.MenuItem
        Me.MenuItem_league = New System.Windows.Forms.MenuItem
        Me.MenuItem_cl_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_uc_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem_italy_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_england_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_spain_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_germany_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_france_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_holland_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem_rus_champ = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem_users = New System.Windows.Forms.MenuItem
        Me.MenuItem_league_format = New System.Windows.Forms.MenuItem
        Me.MenuItem_cup_format = New System.Windows.Forms.MenuItem
        Me.MenuItem_international = New System.Windows.Forms.MenuItem
        Me.MenuItem_world = New System.Windows.Forms.MenuItem
        Me.MenuItem_euro = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_file)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_league)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem_international)
        '
        'MenuItem_file
        '
        Me.MenuItem_file.MenuItems.Add(Me.MenuItem_lang)
        Me.MenuItem_file.MenuItems.Add(Me.MenuItem_update)
        Me.MenuItem_file.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem_file.MenuItems.Add(Me.MenuItem_about)
        Me.MenuItem_file.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem_file.MenuItems.Add(Me.MenuItem_exit)
        Me.MenuItem_file.Text = "File"
        '
        'MenuItem_lang
        '
        Me.MenuItem_lang.MenuItems.Add(Me.MenuItem_eng)
        Me.MenuItem_lang.MenuItems.Add(Me.MenuItem_ger)
        Me.MenuItem_lang.MenuItems.Add(Me.MenuItem_rus)
        Me.MenuItem_lang.Text = "Language"
        '
        'MenuItem_eng
        '
        Me.MenuItem_eng.Checked = True
        Me.MenuItem_eng.Text = "English"
        '
        'MenuItem_ger
        '
        Me.MenuItem_ger.Text = "German"
        '
        'MenuItem_rus
        '
        Me.MenuItem_rus.Text = "Russian"
        '
        'MenuItem_update
        '
        Me.MenuItem_update.Text = "Update results from internet"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "-"
        '
        'MenuItem_about
        '
        Me.MenuItem_about.Text = "About..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'MenuItem_exit
        '
        Me.MenuItem_exit.Text = "Exit"
        '
        'MenuItem_league
        '
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_cl_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_uc_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem15)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_italy_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_england_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_spain_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_germany_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_france_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_holland_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_rus_champ)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem_league.MenuItems.Add(Me.MenuItem_users)
        Me.MenuItem_league.Text = "League"
        '
        'MenuItem_cl_champ
        '
        Me.MenuItem_cl_champ.Text = "Champions League"
        '
        'MenuItem_uc_champ
        '
        Me.MenuItem_uc_champ.Text = "UEFA Cup"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "-"
        '
        'MenuItem_italy_champ
        '
        Me.MenuItem_italy_champ.Text = "Italy - Serie A"
        '
        'MenuItem_england_champ
        '
        Me.MenuItem_england_champ.Text = "England - Premier League"
        '
        'MenuItem_spain_champ
        '
        Me.MenuItem_spain_champ.Text = "Spain - Primera Division"
        '
        'MenuItem_germany_champ
        '
        Me.MenuItem_germany_champ.Text = "Germany - Bundesliga"
        '
        'MenuItem_france_champ
        '
        Me.MenuItem_france_champ.Text = "France - Ligue 1"
        '
        'MenuItem_holland_champ
        '
        Me.MenuItem_holland_champ.Text = "Holland - Eredivisie"
        '
        'MenuItem_rus_champ
        '
        Me.MenuItem_rus_champ.Text = "Russia - Premier League"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'MenuItem_users
        '
        Me.MenuItem_users.MenuItems.Add(Me.MenuItem_league_format)
        Me.MenuItem_users.MenuItems.Add(Me.MenuItem_cup_format)
        Me.MenuItem_users.Text = "Users champs"
        '
        'MenuItem_league_format
        '
        Me.MenuItem_league_format.Text = "League format"
        '
        'MenuItem_cup_format
        '
        Me.MenuItem_cup_format.Text = "Cup format"
        '
        'MenuItem_international
        '
        Me.MenuItem_international.MenuItems.Add(Me.MenuItem_world)
        Me.MenuItem_international.MenuItems.Add(Me.MenuItem_euro)
        Me.MenuItem_international.Text = "International"
        '
        'MenuItem_world
        '
        Me.MenuItem_world.Text = "World Cups"
        '
        'MenuItem_euro
        '
        Me.MenuItem_euro.Text = "Euro Cups"
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'Form1
        '
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "allSoccer"

    End Sub

End Class
