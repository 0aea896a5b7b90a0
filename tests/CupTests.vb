''' <summary>
''' Opens each cup form from its main menu entry on the first season and checks what the form shows
''' and what it writes back to the season file. Cup wraps the open, act, close sequence, so each
''' test gives only its actions. The score tests first append a blank line and an extra match to the
''' Champions League 2005-2006 file. They then check that saving a score rewrites its own line and
''' keeps those trailing lines. Other tests cover the group table, knock-out lists, flags,
''' statistics, the details window frmInfo and deleting the only user season.
''' </summary>
Public Class CupTests
    Inherits ProgramTest
    ''' <summary>
    ''' Same cups root as the editor tests; the Champions League 2005-2006 season is
    ''' cl/cl_2005-2006.txt.
    ''' </summary>
    Private ReadOnly cups As String = main.path_main & "/data/cups/"

    ''' <summary>Runs act on the cup form that a menu entry opens, on its first season, then closes it.</summary>
    Private Sub Cup(ByVal menu As MenuItem, ByVal act As Action(Of frmCL))
        Ui.Answer(Of frmCL)(Sub(c)
                                ' Index 0 is the first season: 2005-2006 for the club cups, 2006
                                ' for the World Cup and 2004 for the Euro Cup.
                                c.ComboBox_season.SelectedIndex = 0
                                act(c)
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Run(AddressOf menu.PerformClick)
    End Sub

    ''' <summary>Puts a blank line and one more match line at the end of the Champions League season.</summary>
    Private Sub BlankLineAtTheEnd()
        ' The first line break ends the file's last line, the second leaves an empty line, then
        ' comes match 16. The file had 20 lines before, so these become indices 20 and 21, which
        ' the score tests check after saving.
        File.AppendAllText(cups & "cl/cl_2005-2006.txt", vbCrLf & vbCrLf & "16;2006-05-24;Milan;Porto;...;...")
    End Sub

    Private Shared Function Rows(ByVal lv As ListView) As String()
        Return Enumerable.Range(0, lv.Items.Count).Select(Function(i) Ui.Row(lv, i)).ToArray()
    End Function

    <Fact>
    Sub EveryCupMenuListsItsCupAndSeasons()
        Dim seen As New List(Of String)
        ' All five cups share the same round names, so only the cup name and season differ between
        ' entries.
        For Each m As MenuItem In {main.MenuItem_cl_champ, main.MenuItem_uc_champ, main.MenuItem_world, main.MenuItem_euro, main.MenuItem_cup_format}
            Cup(m, Sub(c) seen.Add(c.ComboBox_name.Text & " " & c.ComboBox_season.Text & " " & String.Join(",", c.ComboBox_round.Items.Cast(Of Object))))
        Next
        Assert.Equal({"Champions League 2005-2006 Qualifying round,Group A,Group B,Final", "UEFA Cup 2005-2006 Qualifying round,Group A,Group B,Final",
                      "World Cup 2006 Qualifying round,Group A,Group B,Final", "Euro Cup 2004 Qualifying round,Group A,Group B,Final",
                      "Russia Cup 2005-2006 Qualifying round,Group A,Group B,Final"}, seen)
    End Sub

    <Fact>
    Sub GroupRoundShowsItsTableAndSavesAScore()
        Dim table As String() = Nothing, matches As Integer, after As String() = Nothing
        BlankLineAtTheEnd()
        Cup(main.MenuItem_cl_champ, Sub(c)
                                        ' Round index 1 is Group A; its table is read before and
                                        ' after the score is saved.
                                        c.ComboBox_round.SelectedIndex = 1
                                        table = Rows(c.ListView_group)
                                        matches = c.ComboBox_match.Items.Count
                                        ' Entry 4 of the six listed matches is id 7, Rapid Wien -
                                        ' Bayern on 2005-09-25, on file index 9.
                                        c.ComboBox_match.SelectedIndex = 4
                                        c.NumericUpDown1.Text = "1"
                                        c.NumericUpDown2.Text = "1"
                                        ' Saving 1-1 gives Bayern one more game and a draw. The
                                        ' columns are played, won, drawn, lost, goals and points,
                                        ' with 3 for a win and 1 for a draw. So 2 1 0 1 3-3 3
                                        ' becomes 3 1 1 1 4-4 4.
                                        Ui.Click(c.PictureBox1)
                                        after = Rows(c.ListView_group)
                                    End Sub)
        ' Bayern and Club Brugge have the same points and goal difference: Club Brugge scored more.
        Assert.Equal({"Juventus 2 2 0 0 3-1 6", "Club Brugge 2 1 0 1 4-4 3", "Bayern 2 1 0 1 3-3 3", "Rapid Wien 2 0 0 2 2-4 0"}, table)
        Assert.Equal(6, matches)
        Assert.Equal("7;2005-09-25;Rapid Wien;Bayern;1;1", File.ReadAllLines(cups & "cl/cl_2005-2006.txt")(9))
        Assert.Equal("Bayern 3 1 1 1 4-4 4", after(1))
        ' The appended blank line and match 16 are still the last two lines after the rewrite.
        Assert.Equal({"", "16;2006-05-24;Milan;Porto;...;..."}, File.ReadAllLines(cups & "cl/cl_2005-2006.txt").Skip(20))
    End Sub

    <Fact>
    Sub KnockOutRoundListsItsMatchesAndSavesAScore()
        Dim qualifying As String() = Nothing
        BlankLineAtTheEnd()
        Cup(main.MenuItem_cl_champ, Sub(c)
                                        ' Round 0 is the Qualifying round. Each row reads date,
                                        ' home, score, away, and a last number equal to the id on
                                        ' that match's file line (1 and 2).
                                        c.ComboBox_round.SelectedIndex = 0
                                        qualifying = Rows(c.ListView_playoff)
                                        ' Item 1 is match 2, Villarreal-Everton; its 2-1 is
                                        ' replaced by 3-0 on file index 3.
                                        c.ListView_playoff.Items(1).Selected = True
                                        c.NumericUpDown3.Text = "3"
                                        c.NumericUpDown4.Text = "0"
                                        Ui.Click(c.PictureBox3)
                                        ' Round 3 is the Final, whose match 15 gets 2-1 on file
                                        ' index 19, just before the appended blank line.
                                        c.ComboBox_round.SelectedIndex = 3
                                        c.ListView_playoff.Items(0).Selected = True
                                        c.NumericUpDown3.Text = "2"
                                        c.NumericUpDown4.Text = "1"
                                        Ui.Click(c.PictureBox3)
                                    End Sub)
        Assert.Equal({"2005-08-09 Everton 1-2 Villarreal 1", "2005-08-24 Villarreal 2-1 Everton 2"}, qualifying)
        Dim lines As String() = File.ReadAllLines(cups & "cl/cl_2005-2006.txt")
        Assert.Equal("2;2005-08-24;Villarreal;Everton;3;0", lines(3))
        Assert.Equal({"15;2006-05-17;Barcelona;Arsenal;2;1", "", "16;2006-05-24;Milan;Porto;...;..."}, lines.Skip(19))
    End Sub

    <Fact>
    Sub NationalTeamsShowTheirFlagsAndNames()
        Dim flags As Integer, home As String = ""
        Cup(main.MenuItem_world, Sub(c)
                                     c.ComboBox_round.SelectedIndex = 1
                                     ' The flag count is taken with Group A shown, before
                                     ' switching to the Qualifying round.
                                     flags = c.ImageList_flags.Images.Count
                                     c.ComboBox_round.SelectedIndex = 0
                                     c.ListView_playoff.Items(1).Selected = True
                                     ' Item 1 of the Qualifying round has Netherlands as its home
                                     ' side.
                                     home = c.Label_home_playoff.Text
                                 End Sub)
        Assert.Equal(4, flags)
        Assert.Equal("Netherlands", home)
    End Sub

    <Fact>
    Sub StatisticsCountOnlyTheFinalPhase()
        Dim league As String = "", team As String = ""
        Cup(main.MenuItem_cl_champ, Sub(c)
                                        c.TabControl1.SelectedIndex = 2
                                        ' 4 of 8 matches gives the 50% shares, and 24 goals over 8
                                        ' matches gives the 3 in brackets.
                                        league = String.Join("|", c.Label28.Text, c.Label29.Text, c.Label30.Text, c.Label31.Text, c.Label32.Text)
                                        c.TabControl1.SelectedIndex = 1
                                        c.ComboBox_team.SelectedIndex = c.ComboBox_team.Items.IndexOf("Club Brugge")
                                        ' These agree with Club Brugge's Group A row, 2 1 0 1 4-4:
                                        ' 2 played, 1 win, no draw, 1 loss, and 4 goals each way,
                                        ' 2 per match.
                                        team = String.Join("|", c.Label18.Text, c.Label17.Text, c.Label16.Text, c.Label15.Text, c.Label14.Text, c.Label13.Text)
                                    End Sub)
        Assert.Equal("8|4 (50%)|0 (0%)|4 (50%)|24 (3)", league)
        Assert.Equal("2|1 (50%)|0 (0%)|1 (50%)|4 (2)|4 (2)", team)
    End Sub

    <Fact>
    Sub DetailsFindTheMatchIdInALaterRoundAndEditItsEvents()
        Dim shown As Integer, added As String() = Nothing
        Dim details As String = cups & "cl/details/cl_2005-2006.txt"
        Cup(main.MenuItem_cl_champ, Sub(c)
                                        ' Round 3 is the Final, whose match id is 15; its events
                                        ' sit under --15 at the end of the details file, after the
                                        ' entries for earlier rounds.
                                        c.ComboBox_round.SelectedIndex = 3
                                        c.ListView_playoff.Items(0).Selected = True
                                        Ui.Answer(Of frmInfo)(Sub(d)
                                                                  shown = d.ListView_details.Items.Count
                                                                  d.MenuItem_add.PerformClick()
                                                                  ' OK with the fields still empty gives the only
                                                                  ' message and leaves the entry open for the values
                                                                  ' typed next.
                                                                  d.Button_ok.PerformClick()
                                                                  d.TextBox_minute.Text = "90+2"
                                                                  d.TextBox_player.Text = "Winner"
                                                                  ' Team choice 0 is written as 1 and event choice 0
                                                                  ' as g, giving 1;90+2;Winner;g after the existing
                                                                  ' 1;44;Player D;yc.
                                                                  d.ComboBox_team.SelectedIndex = 0
                                                                  d.ComboBox_event.SelectedIndex = 0
                                                                  d.Button_ok.PerformClick()
                                                                  ' Read right after the add. added.Length - 4 is the
                                                                  ' index of --15 here and in the final file too,
                                                                  ' which only loses a line after that marker.
                                                                  added = File.ReadAllLines(details)
                                                                  d.ListView_details.Items(0).Selected = True
                                                                  ' Item 0 is the Player D event, whose minute becomes
                                                                  ' 45; item 1, the added goal, is removed next.
                                                                  d.MenuItem_edit.PerformClick()
                                                                  d.TextBox_minute.Text = "45"
                                                                  d.Button_ok.PerformClick()
                                                                  d.ListView_details.Items(1).Selected = True
                                                                  d.MenuItem_remove.PerformClick()
                                                                  d.MenuItem_close.PerformClick()
                                                              End Sub)
                                        Ui.Reply(DialogResult.OK)
                                        c.MenuItem_details.PerformClick()
                                    End Sub)
        Assert.Equal(1, shown)
        Assert.Equal({"Please fill in all fields."}, Ui.Messages)
        Assert.Equal({"--15", "1;44;Player D;yc", "1;90+2;Winner;g", "[END]"}, added.Skip(added.Length - 4))
        Assert.Equal({"--15", "1;45;Player D;yc", "[END]"}, File.ReadAllLines(details).Skip(added.Length - 4))
    End Sub

    <Fact>
    Sub DeleteRemovesTheSeasonAndItsDetails()
        Dim seasons As Integer = -1, season As String = Nothing, edit As Boolean = True
        ' The user cup list holds one season, Russia Cup 2005-2006. Deleting it leaves the season
        ' list, the users folder and users/details without any season.
        Cup(main.MenuItem_cup_format, Sub(c)
                                          Ui.Reply(DialogResult.Yes)
                                          Ui.Reply(DialogResult.OK)
                                          c.MenuItem6.PerformClick()
                                          seasons = c.ComboBox_season.Items.Count
                                          season = c.ComboBox_season.Text
                                          ' MenuItem5 opens the editor in the editor tests; with
                                          ' no season left it must not be offered.
                                          edit = Ui.Offered(c.MenuItem3, c.MenuItem5)
                                      End Sub)
        Assert.Equal({"Do you really want to delete this season?", "The season has been deleted."}, Ui.Messages)
        Assert.Empty(Directory.GetFiles(cups & "users", "*.txt"))
        Assert.Empty(Directory.GetFiles(cups & "users/details", "*.txt"))
        Assert.Equal(0, seasons)
        Assert.Equal("", season)
        Assert.False(edit)
    End Sub
End Class
