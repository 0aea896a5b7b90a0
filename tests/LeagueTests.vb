Public Class LeagueTests
    Private main As Form1 = Ui.Main()
    Private ReadOnly leagues As String = main.path_main & "/data/leagues/"

    ''' <summary>Opens League > Italy, runs act on the league form, then closes it.</summary>
    Private Sub Italy(ByVal act As Action(Of frmLeague), Optional ByVal season As Integer = 1)
        Ui.Answer(Of frmLeague)(Sub(l)
                                    If season >= 0 Then l.ComboBox_season.SelectedIndex = season
                                    act(l)
                                    l.MenuItem7.PerformClick()
                                End Sub)
    End Sub

    Private Function Lines(ByVal file As String) As String()
        Return IO.File.ReadAllLines(leagues & file)
    End Function

    <Fact>
    Sub OpensOnItsCountryAndListsTheSeasonsOfEachLeague()
        Dim champ As String = "", seasons As String = "", flag As Boolean, other As String = ""
        Italy(Sub(l)
                  champ = l.ComboBox_champs.Text
                  seasons = String.Join(",", l.ComboBox_season.Items.Cast(Of String))
                  flag = l.PictureBox1.Image IsNot Nothing AndAlso l.PictureBox4.Image IsNot Nothing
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
                  For i As Integer = 0 To 3 : table.Add(Ui.Row(l.ListView1, i)) : Next
                  l.ComboBox_season.SelectedIndex = 0
                  For i As Integer = 0 To 3 : table.Add(Ui.Row(l.ListView1, i)) : Next
              End Sub)
        Ui.Run(Sub() main.MenuItem_italy_champ.PerformClick())
        ' Milan and Roma both have 4 points; Milan's goal difference is better. Unplayed matches
        ' do not count.
        Assert.Equal({"1 Inter 4 3 0 1 7-5 9", "2 Milan 3 1 1 1 3-3 4", "3 Roma 4 1 1 2 6-7 4", "4 Juventus 3 0 2 1 2-3 2",
                      "1 Inter 4 3 0 1 7-5 9", "2 Roma 4 1 1 2 6-7 6", "3 Milan 3 1 1 1 3-3 4", "4 Juventus 3 0 2 1 2-3 -1"}, table)
    End Sub
End Class
