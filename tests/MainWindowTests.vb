''' <summary>
''' Checks the main window's menus, language switching, About box and exit. Each test builds its own
''' Form1 through Ui.Main and disposes it through Ui.Sync on the thread that owns the windows,
''' instead of inheriting ProgramTest. The language test writes to the settings.ini beside the test
''' assembly rather than to the data copy, so it restores that file afterwards.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' The file a language change rewrites, shared by every test run.
    ''' </summary>
    Private ReadOnly settings As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "settings.ini")

    <Fact>
    Sub StartsWithTheMenusOfItsLanguageFile()
        Dim f As Form1 = Ui.Main()
        Assert.Equal("File", f.MenuItem_file.Text)
        Assert.Equal("Update results from internet", f.MenuItem_update.Text)
        Assert.Equal("Russia - Premier League", f.MenuItem_rus_champ.Text)
        Assert.Equal("Cup format", f.MenuItem_cup_format.Text)
        Assert.True(f.MenuItem_eng.Checked)
        Ui.Sync(AddressOf f.Dispose)
    End Sub

    <Fact>
    Sub ChangingTheLanguageRelabelsTheMenusAndKeepsTheHost()
        ' Kept as bytes so the Finally block restores the file exactly, even when an assert fails.
        Dim saved As Byte() = File.ReadAllBytes(settings)
        Dim f As Form1 = Ui.Main()
        Try
            Ui.Sync(AddressOf f.MenuItem_ger.PerformClick)
            Assert.Equal("Datei", f.MenuItem_file.Text)
            Assert.Equal("Pokalformat", f.MenuItem_cup_format.Text)
            Assert.True(f.MenuItem_ger.Checked AndAlso Not f.MenuItem_eng.Checked)
            ' Only the lang line changes; the host line is written back as it was.
            Assert.Equal({"lang=german", "host=http://127.0.0.1:8080/"}, File.ReadAllLines(settings))
            Ui.Sync(AddressOf f.MenuItem_rus.PerformClick)
            Assert.Equal("Файл", f.MenuItem_file.Text)
            Assert.True(f.MenuItem_rus.Checked AndAlso Not f.MenuItem_ger.Checked)
            Assert.Equal({"lang=russian", "host=http://127.0.0.1:8080/"}, File.ReadAllLines(settings))
        Finally
            File.WriteAllBytes(settings, saved)
            Ui.Sync(AddressOf f.Dispose)
        End Try
    End Sub

    <Fact>
    Sub AboutShowsItsHeadingAndCloses()
        Dim f As Form1 = Ui.Main()
        Dim heading As String = Nothing
        Ui.Answer(Of frmAbout)(Sub(a)
                                   heading = a.Label7.Text
                                   a.MenuItem1.PerformClick()
                               End Sub)
        Ui.Run(Sub() f.MenuItem_about.PerformClick())
        Assert.Equal("About...", heading)
        Ui.Sync(AddressOf f.Dispose)
    End Sub

    <Fact>
    Sub ExitEndsTheProgram()
        Dim f As Form1 = Ui.Main()
        Ui.Sync(AddressOf f.MenuItem_exit.PerformClick)
        Assert.False(f.Visible)
        ' A second window is needed because Exit closed the first; Close leaves it hidden just the
        ' same.
        f = Ui.Main()
        Ui.Sync(AddressOf f.Close)
        Assert.False(f.Visible)
        ' Each DoEvents takes one of the quit messages that Exit and Close leave for the next
        ' dialog's message loop.
        Ui.Sync(Sub()
                    For i As Integer = 1 To 10
                        Application.DoEvents()
                    Next
                End Sub)
    End Sub
End Class
