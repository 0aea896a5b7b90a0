''' <summary>
''' Creates and edits league seasons through frmLeague and its editor frmLeague_add, then checks the
''' season file, its details file and what frmLeague lists and shows afterwards. A new season goes
''' through country, season text, team list and then the calendar, where Slot fills one match per
''' matchday slot and MenuItem1 saves. Each refused step yields one of the messages the tests assert
''' in order. Built-in leagues are written as country_season.txt under data/leagues. User leagues
''' get a dated name under users. Both get a details file of the same name.
''' </summary>
Public Class LeagueEditorTests
    Inherits ProgramTest
    ''' <summary>
    ''' Root for season files; details files sit in a details folder below it, and user leagues in
    ''' users.
    ''' </summary>
    Private ReadOnly leagues As String = main.path_main & "/data/leagues/"

    ''' <summary>Sets the slot of a matchday to a date and teams, as the Apply picture does.</summary>
    Private Shared Sub Slot(ByVal a As frmLeague_add, ByVal matchday As Integer, ByVal slot As Integer, ByVal day As Date, ByVal home As String, ByVal away As String)
        ' Matchdays count from 1 while the combo index starts at 0, so matchday 6 is index 5.
        a.ComboBox_matchday.SelectedIndex = matchday - 1
        a.ListBox1.SelectedIndex = slot
        ' The date picker shows only while a slot is being edited; clicking PictureBox2 applies
        ' the slot and hides it again.
        Assert.True(Ui.Find(Of DateTimePicker)(a).Visible)
        Ui.Find(Of DateTimePicker)(a).Value = day
        a.ComboBox_home.Text = home
        a.ComboBox_away.Text = away
        Ui.Click(a.PictureBox2)
        Assert.False(Ui.Find(Of DateTimePicker)(a).Visible)
    End Sub

    ''' <summary>Types a season of two teams (Inter, Lazio) and plays each once at home.</summary>
    Private Shared Sub TwoTeams(ByVal a As frmLeague_add)
        ' Button_add is pressed once per team. Two teams give two matchdays of one match each, one
        ' with each side at home.
        a.TextBox_select_season.Text = "2006-2007"
        a.Button_add.PerformClick()
        a.Button_add.PerformClick()
        a.Button_Next.PerformClick()
        Slot(a, 1, 0, #9/10/2006#, "Inter", "Lazio")
        Slot(a, 2, 0, #9/17/2006#, "Lazio", "Inter")
        ' MenuItem1 saves once both slots are filled.
        a.MenuItem1.PerformClick()
    End Sub

    <Fact>
    Sub NewSeasonOfABuiltInLeagueIsWrittenListedAndOpens()
        Dim seasons As String = "", table As String = ""
        Ui.Answer(Of frmLeague)(Sub(l)
                                    Ui.Answer(Of frmLeague_add)(Sub(a)
                                                                    ' Next with no country chosen gives "Please select a
                                                                    ' country."
                                                                    a.Button_Next.PerformClick()
                                                                    a.ComboBox_select_champ.SelectedIndex = a.ComboBox_select_champ.Items.IndexOf("Italy")
                                                                    a.Button_Next.PerformClick()
                                                                    a.TextBox_select_season.Text = "2005-2006"
                                                                    ' 2005-2006 already exists for Italy, hence "This
                                                                    ' season already exists."; the list later shows
                                                                    ' 2004-2005 and 2005-2006 before the new season.
                                                                    a.Button_Next.PerformClick()
                                                                    a.TextBox_select_season.Text = "2006-2007"
                                                                    a.Button_add.PerformClick()
                                                                    a.Button_add.PerformClick()
                                                                    a.Button_add.PerformClick()
                                                                    ' Three teams give "The number of teams must be even
                                                                    ' and at least 2."
                                                                    a.Button_Next.PerformClick()
                                                                    ' Index 2 is Parma, the third name added; after
                                                                    ' removing it, sorting turns Lazio, Inter into
                                                                    ' Inter, Lazio.
                                                                    a.ListBox_teams.SelectedIndex = 2
                                                                    a.Button_remove.PerformClick()
                                                                    a.Button_sort.PerformClick()
                                                                    Assert.Equal({"Inter", "Lazio"}, a.ListBox_teams.Items.Cast(Of String))
                                                                    a.Button_Next.PerformClick()
                                                                    ' Saving with an empty calendar gives "Please fill
                                                                    ' in all fields." before the two slots are set.
                                                                    a.MenuItem1.PerformClick()
                                                                    Slot(a, 1, 0, #9/10/2006#, "Inter", "Lazio")
                                                                    Slot(a, 2, 0, #9/17/2006#, "Lazio", "Inter")
                                                                    a.MenuItem1.PerformClick()
                                                                End Sub)
                                    For Each r As String In {"Please select a country.", "Please enter the season.", "This season already exists."}
                                        Ui.Reply(DialogResult.OK)
                                    Next
                                    For Each team As String In {"Lazio", "Inter", "Parma"}
                                        Ui.Reply(DialogResult.OK, team)
                                    Next
                                    Ui.Reply(DialogResult.OK)
                                    Ui.Reply(DialogResult.OK)
                                    Ui.Reply(DialogResult.OK)
                                    l.MenuItem2.PerformClick()
                                    seasons = String.Join(",", l.ComboBox_season.Items.Cast(Of String))
                                    ' Index 2 is the new 2006-2007 season. With no match played,
                                    ' each row reads position, team, zeros, 0-0 goals and 0
                                    ' points.
                                    l.ComboBox_season.SelectedIndex = 2
                                    table = Ui.Row(l.ListView1, 0) & "|" & Ui.Row(l.ListView1, 1)
                                    l.MenuItem7.PerformClick()
                                End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal({"Please select a country.", "Please enter the season.", "This season already exists.",
                      "The number of teams must be even and at least 2.", "Please fill in all fields.", "The new season has been saved."}, Ui.Messages)
        ' The header gives country, league, season and the points for win, draw and loss. Team
        ' lines carry start points. Calendar lines are id;matchday;date;home;away;score, with
        ' "..." for scores not played.
        Assert.Equal({"Italy;Serie A;2006-2007;w=3;d=1;l=0", "[Teams, start points]", "Inter;0", "Lazio;0", "[Calendar]",
                      "1;1;09/10/2006;Inter;Lazio;...;...", "2;2;09/17/2006;Lazio;Inter;...;..."}, File.ReadAllLines(leagues & "italy_2006-2007.txt"))
        Assert.Equal({"[Match Info]", "--1", "--2", "[END]"}, File.ReadAllLines(leagues & "details/italy_2006-2007.txt"))
        Assert.Equal("2004-2005,2005-2006,2006-2007", seasons)
        Assert.Equal("1 Inter 0 0 0 0 0-0 0|2 Lazio 0 0 0 0 0-0 0", table)
    End Sub

    <Fact>
    Sub NewUserLeagueSeasonGetsADatedFileAndOpens()
        Dim champs As String = "", table As String = ""
        Ui.Answer(Of frmLeague)(Sub(l)
                                    Ui.Answer(Of frmLeague_add)(Sub(a)
                                                                    ' Portugal with the typed name Liga is written under
                                                                    ' users with a dated name, not as
                                                                    ' portugal_2006-2007.txt.
                                                                    a.ComboBox_select_champ.SelectedIndex = a.ComboBox_select_champ.Items.IndexOf("Portugal")
                                                                    a.TextBox_champ_name.Text = "Liga"
                                                                    TwoTeams(a)
                                                                End Sub)
                                    Ui.Reply(DialogResult.OK, "Lazio")
                                    Ui.Reply(DialogResult.OK, "Inter")
                                    Ui.Reply(DialogResult.OK)
                                    l.MenuItem2.PerformClick()
                                    champs = String.Join(",", l.ComboBox_champs.Items.Cast(Of String))
                                    l.ComboBox_champs.SelectedIndex = 0
                                    l.ComboBox_season.SelectedIndex = 0
                                    table = Ui.Row(l.ListView1, 0)
                                    l.MenuItem7.PerformClick()
                                End Sub)
        Ui.Run(Sub() main.MenuItem_league_format.PerformClick())
        ' Single fails unless exactly one such file exists; the name is the league and season plus
        ' six numbers, the third of four digits.
        Dim written As String = Directory.GetFiles(leagues & "users", "portugal_2006-2007_*.txt").Single()
        Assert.Matches("portugal_2006-2007_\d+_\d+_\d{4}_\d+_\d+_\d+\.txt$", written)
        Assert.Equal("Portugal;Liga;2006-2007;w=3;d=1;l=0", File.ReadAllLines(written)(0))
        Assert.True(File.Exists(leagues & "users/details/" & Path.GetFileName(written)))
        ' The new Portugal - Liga entry comes before Ukraine - Vyshcha Liha, so index 0 selects
        ' it.
        Assert.Equal("Portugal - Liga,Ukraine - Vyshcha Liha", champs)
        Assert.Equal("1 Inter 0 0 0 0 0-0 0", table)
    End Sub

    <Fact>
    Sub EditedSeasonIsRewrittenWithItsPointsAndShown()
        Dim teams As Integer, shown As String = ""
        Ui.Answer(Of frmLeague)(Sub(l)
                                    l.ComboBox_season.SelectedIndex = 0
                                    Ui.Answer(Of frm_options)(Sub(o)
                                                                  o.TabControl1.SelectedIndex = 1
                                                                  o.ListView2.Items(0).Selected = True
                                                                  o.MenuItem_change1.PerformClick()
                                                                  o.MenuItem1.PerformClick()
                                                              End Sub)
                                    Ui.Reply(DialogResult.OK, "2")
                                    l.MenuItem_options.PerformClick()
                                    ' The season is selected again after the options window
                                    ' closes, before MenuItem3 opens the editor on it.
                                    l.ComboBox_season.SelectedIndex = 0
                                    Ui.Answer(Of frmLeague_add)(Sub(a)
                                                                    ' Four teams make 6 matchdays of 2 matches, 12 in
                                                                    ' all.
                                                                    teams = a.ListBox_teams.Items.Count
                                                                    Slot(a, 6, 1, #10/9/2005#, "Roma", "Milan")
                                                                    a.MenuItem1.PerformClick()
                                                                End Sub)
                                    Ui.Reply(DialogResult.OK)
                                    l.MenuItem3.PerformClick()
                                    ' Italy - Serie A is found by its text, so the check does not
                                    ' depend on its place in the list.
                                    l.ComboBox_champs.SelectedIndex = l.ComboBox_champs.Items.IndexOf("Italy - Serie A")
                                    l.ComboBox_season.SelectedIndex = 0
                                    l.TabControl1.SelectedIndex = 1
                                    ' Index 5 is matchday 6; row 1 is its second match, the slot
                                    ' just set, with "..." for both scores.
                                    l.ComboBox1.SelectedIndex = 5
                                    shown = Ui.Row(l.ListView2, 1)
                                    l.MenuItem7.PerformClick()
                                End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal({"The season has been saved."}, Ui.Messages)
        Assert.Equal(4, teams)
        Dim lines As String() = File.ReadAllLines(leagues & "italy_2004-2005.txt")
        ' The rewritten header reads w=2, and the start points keep their signs: Juventus -3 and
        ' Roma 2.
        Assert.Equal({"Italy;Serie A;2004-2005;w=2;d=1;l=0", "[Teams, start points]", "Inter;0", "Juventus;-3", "Milan;0", "Roma;2"}, lines.Take(6))
        ' Match 1 was played and keeps its 2005-09-04 date form and its 2-1 score, while the
        ' rewritten slot below is dated 10/09/2005.
        Assert.Equal("1;1;2005-09-04;Inter;Roma;2;1", lines(7))
        Assert.Equal("12;6;10/09/2005;Roma;Milan;...;...", lines(18))
        Assert.Equal("Roma ... - ... Milan", shown)
    End Sub
End Class
