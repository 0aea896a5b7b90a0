''' <summary>
''' Exercises the league window end to end. Each test queues a step, through Italy or Ui.Answer,
''' that acts on the frmLeague window and copies what it reads into local variables. It then opens
''' that window from the main menu with Ui.Run, which blocks until the step closes it, and the
''' asserts run afterwards. Steps must be queued before Ui.Run, because Run drops any steps left
''' unused and then fails. Every test works on the fresh data copy that ProgramTest makes, so tests
''' that rewrite or delete league files do not affect each other.
''' </summary>
Public Class LeagueTests
    Inherits ProgramTest
    ''' <summary>
    ''' Built from main, which the base class initializer sets before this derived initializer runs,
    ''' so the path points into this test's own copy of the data.
    ''' </summary>
    Private ReadOnly leagues As String = main.path_main & "/data/leagues/"

    ''' <summary>Opens League > Italy, runs act on the league form, then closes it.</summary>
    Private Sub Italy(ByVal act As Action(Of frmLeague), Optional ByVal season As Integer = 1)
        ' Only queues the step; the caller must still open the window with Ui.Run. A season of -1
        ' leaves the season list as the window opened it, 0 picks 2004-2005 and the default 1
        ' picks 2005-2006.
        Ui.Answer(Of frmLeague)(Sub(l)
                                    If season >= 0 Then l.ComboBox_season.SelectedIndex = season
                                    act(l)
                                    ' MenuItem7 closes the league window, ending its ShowDialog so
                                    ' Ui.Run can return; without it the timer finds no step for
                                    ' the window, cancels it and the run fails.
                                    l.MenuItem7.PerformClick()
                                End Sub)
    End Sub

    Private Function Lines(ByVal file As String) As String()
        ' Reads the copied data, so it sees whatever the form wrote during the step.
        Return IO.File.ReadAllLines(leagues & file)
    End Function

    <Fact>
    Sub OpensOnItsCountryAndListsTheSeasonsOfEachLeague()
        Dim champ As String = "", seasons As String = "", flag As Boolean, other As String = ""
        ' Season -1 keeps the window's own choice, so the checks see the league and seasons it
        ' opens on.
        Italy(Sub(l)
                  champ = l.ComboBox_champs.Text
                  seasons = String.Join(",", l.ComboBox_season.Items.Cast(Of String))
                  flag = l.PictureBox1.Image IsNot Nothing AndAlso l.PictureBox4.Image IsNot Nothing
                  ' Switching league reloads the season list, and England has only 2005-2006.
                  l.ComboBox_champs.SelectedIndex = l.ComboBox_champs.Items.IndexOf("England - Premier League")
                  other = String.Join(",", l.ComboBox_season.Items.Cast(Of String))
              End Sub, -1)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal("Italy - Serie A", champ)
        Assert.Equal("2004-2005,2005-2006", seasons)
        Assert.True(flag)
        Assert.Equal("2005-2006", other)
    End Sub

    <Fact>
    Sub TableCountsPointsStartPointsAndSortsTies()
        Dim table As New List(Of String)
        Italy(Sub(l)
                  ' Row columns: position, team, played, won, drawn, lost, goals for-against,
                  ' points; Inter's 3 wins and 1 loss give 9.
                  For i As Integer = 0 To 3 : table.Add(Ui.Row(l.ListView1, i)) : Next
                  ' The 2004-2005 rows have the same records but other totals: Roma's 6 is its 4
                  ' plus 2 start points and Juventus's -1 is 2 minus 3, which also lifts Roma
                  ' above Milan.
                  l.ComboBox_season.SelectedIndex = 0
                  For i As Integer = 0 To 3 : table.Add(Ui.Row(l.ListView1, i)) : Next
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        ' Milan and Roma both have 4 points; Milan's goal difference is better. Unplayed matches
        ' do not count.
        Assert.Equal({"1 Inter 4 3 0 1 7-5 9", "2 Milan 3 1 1 1 3-3 4", "3 Roma 4 1 1 2 6-7 4", "4 Juventus 3 0 2 1 2-3 2",
                      "1 Inter 4 3 0 1 7-5 9", "2 Roma 4 1 1 2 6-7 6", "3 Milan 3 1 1 1 3-3 4", "4 Juventus 3 0 2 1 2-3 -1"}, table)
    End Sub

    <Fact>
    Sub MatchdaysListTheirMatchesAndDates()
        Dim days As Integer, first As String = "", fourth As New List(Of String)
        Italy(Sub(l)
                  ' Tab 1 is the matchday view: ComboBox1 lists the matchdays, Label3 shows the
                  ' chosen day's date and ListView2 its matches as home, score, away.
                  l.TabControl1.SelectedIndex = 1
                  days = l.ComboBox1.Items.Count
                  first = l.Label3.Text & " " & Ui.Row(l.ListView2, 0)
                  ' Index 3 is the fourth matchday; an unplayed match shows ... in place of both
                  ' goals.
                  l.ComboBox1.SelectedIndex = 3
                  For i As Integer = 0 To l.ListView2.Items.Count - 1 : fourth.Add(Ui.Row(l.ListView2, i)) : Next
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        ' Four teams that each meet the other three home and away play 12 matches, two per
        ' matchday.
        Assert.Equal(6, days)
        Assert.Equal("2005-09-04 Inter 2 - 1 Roma", first)
        Assert.Equal({"Roma 3 - 1 Inter", "Juventus ... - ... Milan"}, fourth)
    End Sub

    <Fact>
    Sub ScoreIsSavedToTheFileCountedAndReset()
        Dim juventus As String = "", saved As String = "", reset As String = ""
        Italy(Sub(l)
                  l.TabControl1.SelectedIndex = 1
                  l.ComboBox1.SelectedIndex = 3
                  l.ListView2.Items(1).Selected = True
                  ' Goals go in as text, home side first; PictureBox2 saves the selected match.
                  l.NumericUpDown1.Text = "2"
                  l.NumericUpDown2.Text = "1"
                  Ui.Click(l.PictureBox2)
                  ' Only the two trailing fields change from ... to the goals; the rest of the
                  ' line stays as it was.
                  saved = Lines("italy_2005-2006.txt")(14)
                  l.TabControl1.SelectedIndex = 0
                  ' Juventus goes from 3 0 2 1 2-3 with 2 points to 4 1 2 1 4-4 with 5: one more
                  ' win, 2 goals for, 1 against, 3 points.
                  juventus = Ui.Row(l.ListView1, 1)
                  l.TabControl1.SelectedIndex = 1
                  ' The match is selected again after the tab switch before MenuItem8 resets it to
                  ' unplayed.
                  l.ComboBox1.SelectedIndex = 3
                  l.ListView2.Items(1).Selected = True
                  l.MenuItem8.PerformClick()
                  reset = Lines("italy_2005-2006.txt")(14)
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal("8;4;2005-09-25;Juventus;Milan;2;1", saved)
        Assert.Equal("2 Juventus 4 1 2 1 4-4 5", juventus)
        Assert.Equal("8;4;2005-09-25;Juventus;Milan;...;...", reset)
    End Sub

    <Fact>
    Sub TeamTabShowsFixturesAndStatisticsWithPosition()
        Dim fixtures As Integer, stats As String = ""
        Italy(Sub(l)
                  ' Tab 2 shows one team: ListView3 lists all its fixtures, played or not, and the
                  ' labels its statistics.
                  l.TabControl1.SelectedIndex = 2
                  l.ComboBox2.SelectedIndex = l.ComboBox2.Items.IndexOf("Roma")
                  fixtures = l.ListView3.Items.Count
                  l.ComboBox3.SelectedIndex = 1
                  ' Labels read as position with points, played, wins, draws, losses, goals for
                  ' and against; shares and averages are over Roma's 4 played matches, so 1 win is
                  ' 25% and 6 goals average 1.5.
                  stats = String.Join("|", l.Label19.Text, l.Label18.Text, l.Label17.Text, l.Label16.Text, l.Label15.Text, l.Label14.Text, l.Label13.Text)
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal(6, fixtures)
        Assert.Equal("3 (4 pts)|4|1 (25%)|1 (25%)|2 (50%)|6 (1.5)|7 (1.75)", stats)
    End Sub

    <Fact>
    Sub LeagueTabShowsTheShares()
        Dim stats As String = ""
        ' Rewritten in the copy before the window opens, so the form loads the changed score.
        File.WriteAllText(leagues & "italy_2005-2006.txt", File.ReadAllText(leagues & "italy_2005-2006.txt").Replace("Inter;Roma;2;1", "Inter;Roma;10;2"))
        Italy(Sub(l)
                  l.TabControl1.SelectedIndex = 3
                  ' Seven played matches: 3 home wins are 3/7 = 42.86%; goals rise from 18 to 27
                  ' with 8 more home goals and 1 more away, so 27/7 = 3.86, with 17 home and 10
                  ' away.
                  stats = String.Join("|", l.Label28.Text, l.Label29.Text, l.Label30.Text, l.Label31.Text, l.Label32.Text, l.Label33.Text, l.Label34.Text)
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        ' Ten goals to two is a home win.
        Assert.Equal("7|3 (42.86%)|2 (28.57%)|2 (28.57%)|27 (3.86)|17 (2.43)|10 (1.43)", stats)
    End Sub

    <Fact>
    Sub OptionsChangeStartPointsAndPointsPerResult()
        Dim teams As String(), header As String = "", top As String = "", stale As String = Nothing, offered As New List(Of Boolean)
        ' Extra text after the season data, which the rewrite done by the options must keep, as
        ' the Skip(19) check shows.
        File.AppendAllText(leagues & "italy_2005-2006.txt", vbCrLf & vbCrLf & "Note")
        Italy(Sub(l)
                  ' Queued inside the league step, so the options window and its input boxes are
                  ' answered in queue order while this step waits in MenuItem_options.
                  Ui.Answer(Of frm_options)(Sub(o)
                                                o.ListView1.Items(0).Selected = True
                                                o.ListView1.Items(0).Selected = False
                                                ' Offered runs the menu's Popup handler and reads
                                                ' whether Change is enabled with nothing selected.
                                                offered.Add(Ui.Offered(o.ContextMenu1, o.MenuItem_change))
                                                o.ListView1.Items(1).Selected = True
                                                ' The first input, none, leaves Juventus at 0 start
                                                ' points; the second click enters -3.
                                                o.MenuItem_change.PerformClick()
                                                teams = Lines("italy_2005-2006.txt")
                                                o.MenuItem_change.PerformClick()
                                                o.TabControl1.SelectedIndex = 1
                                                o.ListView2.Items(1).Selected = True
                                                o.ListView2.Items(1).Selected = False
                                                offered.Add(Ui.Offered(o.ContextMenu2, o.MenuItem_change1))
                                                o.ListView2.Items(0).Selected = True
                                                ' ListView2 item 0 is the points for a win: entering
                                                ' 2 writes w=2 into the header, keeping d=1 and l=0.
                                                o.MenuItem_change1.PerformClick()
                                                header = Lines("italy_2005-2006.txt")(0)
                                                o.MenuItem1.PerformClick()
                                            End Sub)
                  ' Consumed in this order: none and -3 by the two Change clicks on teams, 2 by
                  ' the points change.
                  Ui.Reply(DialogResult.OK, "none")
                  Ui.Reply(DialogResult.OK, "-3")
                  Ui.Reply(DialogResult.OK, "2")
                  l.MenuItem_options.PerformClick()
                  l.TabControl1.SelectedIndex = 2
                  l.TabControl1.SelectedIndex = 0
                  stale = l.ComboBox_season.Text & l.ListView1.Items.Count
                  ' Choosing the season again recomputes with the new settings: Inter's 3 wins
                  ' give 6, and Juventus's 2 draws give 2, minus 3 start points, making -1.
                  l.ComboBox_season.SelectedIndex = 1
                  top = Ui.Row(l.ListView1, 0) & "|" & Ui.Row(l.ListView1, 3)
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal("Juventus;0", teams(3))
        Assert.Equal("Juventus;-3", Lines("italy_2005-2006.txt")(3))
        Assert.Equal("Italy;Serie A;2005-2006;w=2;d=1;l=0", header)
        Assert.Equal({"", "Note"}, Lines("italy_2005-2006.txt").Skip(19))
        ' A cleared choice offers no Change....
        Assert.Equal({False, False}, offered)
        ' The lists are reloaded: no season is chosen, and the table of the old points is gone.
        Assert.Equal("0", stale)
        Assert.Equal("1 Inter 4 3 0 1 7-5 6|4 Juventus 3 0 2 1 2-3 -1", top)
    End Sub

    <Fact>
    Sub DetailsAddEditAndRemoveEventsOfAMatch()
        Dim shown As Integer, added, edited As String(), refused As String() = Nothing
        Dim details As String = leagues & "details/italy_2005-2006.txt"
        Italy(Sub(l)
                  l.TabControl1.SelectedIndex = 1
                  l.ListView2.Items(0).Selected = True
                  Ui.Answer(Of frmInfo)(Sub(d)
                                            shown = d.ListView_details.Items.Count
                                            ' OK after Add with empty fields raises the only
                                            ' message box of the run and writes nothing, so the
                                            ' file keeps its 20 lines.
                                            d.MenuItem_add.PerformClick()
                                            d.Button_ok.PerformClick()
                                            refused = File.ReadAllLines(details)
                                            d.TextBox_minute.Text = "50"
                                            d.TextBox_player.Text = "New Player"
                                            ' Team index 1 is written as 2 and event index 1 as
                                            ' yc, and the line lands among the first seven lines,
                                            ' not at the end of the file.
                                            d.ComboBox_team.SelectedIndex = 1
                                            d.ComboBox_event.SelectedIndex = 1
                                            d.Button_ok.PerformClick()
                                            added = File.ReadAllLines(details)
                                            d.ListView_details.Items(0).Selected = True
                                            d.MenuItem_edit.PerformClick()
                                            d.TextBox_player.Text = "Other Player"
                                            d.Button_ok.PerformClick()
                                            edited = File.ReadAllLines(details)
                                            ' Line count runs 20, 21 after the add, 21 after the
                                            ' edit, 20 after this remove and 21 after the last
                                            ' add.
                                            d.ListView_details.Items(1).Selected = True
                                            d.MenuItem_remove.PerformClick()
                                            d.ListView_details.Items(0).Selected = True
                                            d.ListView_details.Items(0).Selected = False
                                            d.MenuItem_remove.PerformClick()
                                            d.ListView_details.Items(0).Selected = True
                                            d.MenuItem_edit.PerformClick()
                                            d.Button_cancel.PerformClick()
                                            d.MenuItem_add.PerformClick()
                                            d.TextBox_minute.Text = "60"
                                            d.TextBox_player.Text = "Late Player"
                                            d.ComboBox_team.SelectedIndex = 0
                                            d.Button_ok.PerformClick()
                                            d.MenuItem_close.PerformClick()
                                        End Sub)
                  ' Answers the message box raised inside the frmInfo step; being queued after
                  ' that Answer, it is the next step when the box appears.
                  Ui.Reply(DialogResult.OK)
                  l.MenuItem_details.PerformClick()
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal(4, shown)
        Assert.Equal("Please fill in all fields.", Ui.Messages.Single())
        Assert.Equal(20, refused.Length)
        Assert.Contains("2;50;New Player;yc", added.Take(7))
        Assert.Equal("1;12;Other Player;g", edited(2))
        ' Remove with the selection cleared removes nothing; Add after a cancelled Edit adds.
        Dim final As String() = File.ReadAllLines(details)
        Assert.Equal(21, final.Length)
        Assert.DoesNotContain("2;30;Away Player B;yc", final)
        Assert.Equal({"1;12;Other Player;g", "1;60;Late Player;g"}, {final(2), final(6)})
    End Sub

    <Fact>
    Sub DeleteRemovesTheSeasonAndItsDetails()
        Dim seasons As Integer = -1
        Italy(Sub(l)
                  ' Yes confirms the deletion and OK dismisses the notice that follows, in that
                  ' order.
                  Ui.Reply(DialogResult.Yes)
                  Ui.Reply(DialogResult.OK)
                  l.MenuItem4.PerformClick()
                  ' Choosing the league again reloads its season list from the files, which now
                  ' counts one season.
                  l.ComboBox_champs.SelectedIndex = l.ComboBox_champs.Items.IndexOf("Italy - Serie A")
                  seasons = l.ComboBox_season.Items.Count
              End Sub, 0)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        Assert.Equal({"Do you really want to delete this season?", "The season has been deleted."}, Ui.Messages)
        Assert.False(File.Exists(leagues & "italy_2004-2005.txt"))
        Assert.False(File.Exists(leagues & "details/italy_2004-2005.txt"))
        Assert.True(File.Exists(leagues & "italy_2005-2006.txt"))
        Assert.Equal(1, seasons)
    End Sub

    <Fact>
    Sub UserLeagueOpensLikeABuiltInOne()
        Dim champ As String = "", top As String = ""
        ' Opened from another menu item, so the step is queued directly rather than through Italy.
        Ui.Answer(Of frmLeague)(Sub(l)
                                    l.ComboBox_champs.SelectedIndex = 0
                                    champ = l.ComboBox_champs.Text
                                    l.ComboBox_season.SelectedIndex = 0
                                    top = Ui.Row(l.ListView1, 0)
                                    l.MenuItem7.PerformClick()
                                End Sub)
        Ui.Run(Sub() main.MenuItem_league_format.PerformClick())
        Assert.Equal("Ukraine - Vyshcha Liha", champ)
        ' Dynamo's 3 wins and 1 loss give 6 here where the same record gives Inter 9, so this
        ' table is scored from this league's own data.
        Assert.Equal("1 Dynamo 4 3 0 1 7-5 6", top)
    End Sub
End Class
