''' <summary>
''' Drives the cup season editor through the program's own menus and checks what it writes to disk.
''' Each test opens frmCL from a main menu entry and creates or selects a season. Inside it,
''' frmCL_add adds, edits, moves and removes rounds and matches. After the run the test compares the
''' season file under data/cups, its details file, the messages shown and the lists frmCL rebuilds.
''' Handlers for a form are set before the click that opens that form, so the nesting follows the
''' order in which the windows appear. AddRound, AddMatch, Pick and NewSeason are the click
''' sequences the tests share.
''' </summary>
Public Class CupEditorTests
    Inherits ProgramTest
    ''' <summary>
    ''' Expected paths are built on this root: a cup's season file is its folder, prefix and season,
    ''' for example uc/uc_2006-2007.txt, and its details file has the same name in a details
    ''' subfolder.
    ''' </summary>
    Private ReadOnly cups As String = main.path_main & "/data/cups/"

    ''' <summary>
    ''' The indices map to the round header fields asserted in the rounds test. Phase 1 gives
    ''' "final". Legs 0 and 1 give "1-leg match" and "2-legs match". Kind 0 and 1 give "group" and
    ''' "playoff".
    ''' </summary>
    Private Shared Sub AddRound(ByVal a As frmCL_add, ByVal name As String, ByVal phase As Integer, ByVal legs As Integer, ByVal kind As Integer)
        a.MenuItem_round_add.PerformClick()
        a.TextBox_name.Text = name
        a.ComboBox_phase.SelectedIndex = phase
        a.ComboBox_matchtype.SelectedIndex = legs
        a.ComboBox_roundtype.SelectedIndex = kind
        a.Button_round_ok.PerformClick()
    End Sub

    Private Shared Sub AddMatch(ByVal a As frmCL_add, ByVal round As String, ByVal day As Date, ByVal home As String, ByVal away As String)
        a.MenuItem_match_add.PerformClick()
        ' The round is found by its text; IndexOf returns -1 for a name not in the list, and
        ' setting -1 leaves no round selected.
        a.ComboBox_select_round.SelectedIndex = a.ComboBox_select_round.Items.IndexOf(round)
        Ui.Find(Of DateTimePicker)(a).Value = day
        a.TextBox_home.Text = home
        a.TextBox_away.Text = away
        a.Button_ok_match.PerformClick()
    End Sub

    ''' <summary>Selects a round and, when given, one of its matches.</summary>
    Private Shared Sub Pick(ByVal a As frmCL_add, ByVal round As Integer, Optional ByVal match As Integer = -1)
        ' Clearing first means only this round ends up selected, whatever an earlier call picked.
        a.ListView_round.SelectedItems.Clear()
        a.ListView_round.Items(round).Selected = True
        ' The default of -1 selects no match; the match index counts within the matches listed for
        ' the chosen round.
        If match >= 0 Then a.ListView_match.Items(match).Selected = True
    End Sub

    ''' <summary>Season > New... with a name and season, then OK.</summary>
    Private Shared Sub NewSeason(ByVal c As frmCL, ByVal name As String, ByVal season As String)
        c.MenuItem4.PerformClick()
        c.TextBox_cup_name.Text = name
        c.TextBox_season.Text = season
        c.Button_ok.PerformClick()
    End Sub

    <Fact>
    Sub NewSeasonRefusesGapsAndExistingSeasonsAndWritesItsFile()
        Dim created As String() = Nothing, seasons As String = ""
        Ui.Answer(Of frmCL)(Sub(c)
                                ' Empty name and season give the first expected message, "Please
                                ' fill in all fields."
                                NewSeason(c, "", "")
                                ' 2005-2006 already exists for the UEFA Cup, giving the second
                                ' message; neither refused attempt opens frmCL_add, so its handler
                                ' is set only after them.
                                NewSeason(c, "UEFA Cup", "2005-2006")
                                Ui.Answer(Of frmCL_add)(Sub(a)
                                                            ' Read while frmCL_add is still open, so it shows
                                                            ' the file already holds its header line of name,
                                                            ' season and "clubs" before any round exists.
                                                            created = File.ReadAllLines(cups & "uc/uc_2006-2007.txt")
                                                            a.MenuItem_close.PerformClick()
                                                        End Sub)
                                NewSeason(c, "UEFA Cup", "2006-2007")
                                ' Taken after the new season was saved, so the list shows it after
                                ' the existing 2005-2006.
                                seasons = String.Join(",", c.ComboBox_season.Items.Cast(Of String))
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Reply(DialogResult.OK)
        Ui.Reply(DialogResult.OK)
        Ui.Run(AddressOf main.MenuItem_uc_champ.PerformClick)
        Assert.Equal({"Please fill in all fields.", "This season already exists."}, Ui.Messages)
        Assert.Equal({"UEFA Cup;2006-2007;clubs"}, created)
        Assert.Equal("2005-2006,2006-2007", seasons)
    End Sub

    <Fact>
    Sub UserCupSeasonGetsADatedFileAndItsType()
        Ui.Answer(Of frmCL)(Sub(c)
                                c.MenuItem4.PerformClick()
                                c.TextBox_cup_name.Text = "Nations Cup"
                                c.TextBox_season.Text = "2007"
                                ' Type index 1 writes "international" as the third header field,
                                ' where the UEFA Cup season above got "clubs".
                                c.ComboBox_cup_type_name.SelectedIndex = 1
                                Ui.Answer(Of frmCL_add)(AddressOf MenuItemClose)
                                c.Button_ok.PerformClick()
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Run(AddressOf main.MenuItem_cup_format.PerformClick)
        ' The users folder already holds usr_1_10_2005_18_30_5.txt; leaving it out, Single fails
        ' unless the save wrote exactly one new file.
        Dim written As String = Directory.GetFiles(cups & "users", "usr_*.txt").Single(Function(f) Not f.EndsWith("usr_1_10_2005_18_30_5.txt"))
        ' Six numbers with a four-digit third group, laid out like the existing 1_10_2005_18_30_5.
        Assert.Matches("usr_\d+_\d+_\d{4}_\d+_\d+_\d+\.txt$", written)
        Assert.Equal({"Nations Cup;2007;international"}, File.ReadAllLines(written))
    End Sub

    Private Shared Sub MenuItemClose(ByVal a As frmCL_add)
        a.MenuItem_close.PerformClick()
    End Sub

    <Fact>
    Sub RoundsAndMatchesAreWrittenWithTheirDetails()
        Dim rounds As String = "", groupTable As Integer
        Ui.Answer(Of frmCL)(Sub(c)
                                Ui.Answer(Of frmCL_add)(Sub(a)
                                                            AddRound(a, "Group A", 1, 0, 0)
                                                            AddRound(a, "Semi-finals", 1, 1, 1)
                                                            AddRound(a, "Qualifying", 0, 0, 1)
                                                            ' Round order traced: Group A, Semi-finals,
                                                            ' Qualifying. Index 2 is renamed Preliminary. Moving
                                                            ' index 2 up gives Group A, Preliminary,
                                                            ' Semi-finals. Moving index 0 down gives
                                                            ' Preliminary, Group A, Semi-finals.
                                                            Pick(a, 2)
                                                            a.MenuItem_edit_round.PerformClick()
                                                            a.TextBox_name.Text = "Preliminary"
                                                            a.Button_round_ok.PerformClick()
                                                            Pick(a, 2)
                                                            a.MenuItem_move_up.PerformClick()
                                                            Pick(a, 0)
                                                            a.MenuItem_move_down.PerformClick()
                                                            ' Matches take ids in the order they are added:
                                                            ' Milan-Liverpool 1, Ajax-Inter 2, Inter-Porto 3.
                                                            ' The season file lines and the --n entries of the
                                                            ' details file keep these ids.
                                                            AddMatch(a, "Semi-finals", #4/18/2007#, "Milan", "Liverpool")
                                                            AddMatch(a, "Group A", #9/12/2006#, "Ajax", "Inter")
                                                            AddMatch(a, "Group A", #9/26/2006#, "Inter", "Porto")
                                                            ' With the order above, round index 2 is
                                                            ' Semi-finals, so match 0 is Milan-Liverpool, whose
                                                            ' away side becomes Chelsea.
                                                            Pick(a, 2, 0)
                                                            a.MenuItem_edit_match.PerformClick()
                                                            a.TextBox_away.Text = "Chelsea"
                                                            a.ComboBox_select_round.SelectedIndex = 1
                                                            a.Button_ok_match.PerformClick()
                                                            Pick(a, 2, 0)
                                                            ' The second leg swaps the sides and is dated two
                                                            ' weeks later. 04/18/2007 plus 14 days is
                                                            ' 05/02/2007, and it takes the next id, 4.
                                                            a.MenuItem_create_2nd.PerformClick()
                                                            ' Round index 1 is Group A, whose first match
                                                            ' Ajax-Inter (id 2) is removed, so id 2 appears in
                                                            ' neither file.
                                                            Pick(a, 1, 0)
                                                            a.MenuItem_remove_match.PerformClick()
                                                            ' Index 0 is the empty Preliminary round, so the
                                                            ' written file holds only Group A and Semi-finals.
                                                            Pick(a, 0)
                                                            a.MenuItem_remove_round.PerformClick()
                                                            a.MenuItem_close.PerformClick()
                                                        End Sub)
                                Ui.Reply(DialogResult.Yes)
                                NewSeason(c, "Champions League", "2006-2007")
                                ' Index 1 selects the season just written, listed after 2005-2006.
                                c.ComboBox_season.SelectedIndex = 1
                                rounds = String.Join(",", c.ComboBox_round.Items.Cast(Of Object))
                                c.ComboBox_round.SelectedIndex = 0
                                ' Only Inter-Porto is left in Group A, so the table has two rows;
                                ' Ajax dropped out with its removed match.
                                groupTable = c.ListView_group.Items.Count
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Run(AddressOf main.MenuItem_cl_champ.PerformClick)
        ' Round headers follow the list order. Each match line is id;date;home;away;home
        ' goals;away goals, with "..." for a score not yet played. Dates are written here as
        ' 09/26/2006.
        Assert.Equal({"Champions League;2006-2007;clubs", "[Group A;group;1-leg match;final]", "3;09/26/2006;Inter;Porto;...;...",
                      "[Semi-finals;playoff;2-legs match;final]", "1;04/18/2007;Milan;Chelsea;...;...", "4;05/02/2007;Chelsea;Milan;...;..."},
                     File.ReadAllLines(cups & "cl/cl_2006-2007.txt"))
        ' The details file holds one --id marker for each remaining match, between [Match Info]
        ' and [END].
        Assert.Equal({"[Match Info]", "--1", "--3", "--4", "[END]"}, File.ReadAllLines(cups & "cl/details/cl_2006-2007.txt"))
        Assert.Equal("Group A,Semi-finals", rounds)
        Assert.Equal(2, groupTable)
    End Sub

    <Fact>
    Sub RoundOfASeasonWithoutDetailsIsRemovedFromTheList()
        Dim rounds As String = ""
        Ui.Answer(Of frmCL)(Sub(c)
                                Ui.Answer(Of frmCL_add)(Sub(a)
                                                            AddRound(a, "Group A", 1, 0, 0)
                                                            AddRound(a, "Final", 1, 0, 1)
                                                            Pick(a, 0)
                                                            a.MenuItem_remove_round.PerformClick()
                                                            ' Read while the editor is still open: after
                                                            ' removing index 0 only Final is left.
                                                            rounds = String.Join(",", a.ListView_round.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
                                                            a.MenuItem_close.PerformClick()
                                                        End Sub)
                                Ui.Reply(DialogResult.Yes)
                                NewSeason(c, "Champions League", "2006-2007")
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Run(AddressOf main.MenuItem_cl_champ.PerformClick)
        Assert.Equal("Final", rounds)
        ' Only the remaining round's header is written; no match was added, so no match lines
        ' follow.
        Assert.Equal({"Champions League;2006-2007;clubs", "[Final;playoff;1-leg match;final]"}, File.ReadAllLines(cups & "cl/cl_2006-2007.txt"))
    End Sub

    <Fact>
    Sub SecondMatchNeedsItsRoundPickedAgain()
        Ui.Answer(Of frmCL)(Sub(c)
                                ' Season 0 is the existing Champions League 2005-2006, which
                                ' already has a Final round to add the match to.
                                c.ComboBox_season.SelectedIndex = 0
                                Ui.Answer(Of frmCL_add)(Sub(a)
                                                            AddMatch(a, "Final", #5/20/2006#, "Milan", "Porto")
                                                            ' The second match is entered without picking its
                                                            ' round, so OK gives the only message. Cancel then
                                                            ' drops the entry, which is why Valencia never
                                                            ' reaches the file.
                                                            a.MenuItem_match_add.PerformClick()
                                                            a.TextBox_home.Text = "Valencia"
                                                            a.TextBox_away.Text = "Benfica"
                                                            a.Button_ok_match.PerformClick()
                                                            a.Button_cancel_match.PerformClick()
                                                            a.MenuItem_close.PerformClick()
                                                        End Sub)
                                Ui.Reply(DialogResult.OK)
                                ' MenuItem5 opens frmCL_add on the selected season, which the
                                ' handler above then drives.
                                c.MenuItem5.PerformClick()
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Run(AddressOf main.MenuItem_cl_champ.PerformClick)
        Assert.Equal({"Please fill in all fields."}, Ui.Messages)
        Dim lines As String() = File.ReadAllLines(cups & "cl/cl_2005-2006.txt")
        ' The new match is written after the Final's existing lines, so the file's last line ends
        ' with it; its id and date are not checked.
        Assert.Contains(";Milan;Porto;...;...", lines.Last())
        Assert.DoesNotContain(lines, Function(x) x.Contains("Valencia"))
    End Sub

    <Fact>
    Sub EditedSeasonResetsAResult()
        Dim rounds As Integer, offered As New List(Of Boolean)
        Ui.Answer(Of frmCL)(Sub(c)
                                c.ComboBox_season.SelectedIndex = 0
                                Ui.Answer(Of frmCL_add)(Sub(a)
                                                            ' The 2005-2006 season has four rounds: Qualifying
                                                            ' round, Group A, Group B and Final.
                                                            rounds = a.ListView_round.Items.Count
                                                            ' Match 5 of round 1 is chosen, then round 3 is
                                                            ' picked, which must leave no match chosen for the
                                                            ' reset entry.
                                                            Pick(a, 1, 5)
                                                            Pick(a, 3)
                                                            offered.Add(Ui.Offered(a.ContextMenu_match, a.MenuItem_reset_result))
                                                            Pick(a, 0, 0)
                                                            a.ListView_match.Items(0).Selected = False
                                                            offered.Add(Ui.Offered(a.ContextMenu_match, a.MenuItem_reset_result))
                                                            Pick(a, 0, 0)
                                                            a.MenuItem_reset_result.PerformClick()
                                                            a.MenuItem_close.PerformClick()
                                                        End Sub)
                                c.MenuItem5.PerformClick()
                                c.MenuItem_close.PerformClick()
                            End Sub)
        Ui.Run(AddressOf main.MenuItem_cl_champ.PerformClick)
        Assert.Equal(4, rounds)
        ' No match is chosen after another round is picked, or after the choice is cleared.
        Assert.Equal({False, False}, offered)
        Assert.Equal("1;2005-08-09;Everton;Villarreal;...;...", File.ReadAllLines(cups & "cl/cl_2005-2006.txt")(2))
    End Sub
End Class
