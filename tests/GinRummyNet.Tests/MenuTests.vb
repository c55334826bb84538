''' <summary>
''' The menus and dialogs, used through the table as the program makes it; each dialog is answered
''' by the test itself.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' This is the program's own settings object, so Table sees each value a test changes. A test
    ''' that changes settings puts them back and saves them in its Finally block.
    ''' </summary>
    Shared ReadOnly Settings As Gin_Rummy_Net.My.MySettings = Gin_Rummy_Net.My.Settings

    <Fact>
    Public Sub OptionsSaveNamesSoundAnimationAndSpeedAndCancelDropsChanges()
        ' The slow choice saves a new speed, so the old speed is kept here and restored
        ' afterwards.
        Dim Speed = Settings.Speed
        ' The dialog actions fill these while Run is going, and they are checked once it returns.
        Dim Opened As New List(Of String), Saved As String() = Nothing
        Try
            Ui.Run(Sub()
                       Dim Game = Ui.NewTable()
                       ' Answers are used in order: this action drives the Options dialog, then
                       ' "Right" answers the message that follows its OK.
                       Ui.Answers.AddRange({New Action(Of Form)(Sub(Dialog)
                                                                     Dim Options = CType(Dialog, OptionsForm)
                                                                     ' Records what the dialog shows on opening. The
                                                                     ' expected "South,North,True,True" means default
                                                                     ' names, with the sound-off and animation-off
                                                                     ' buttons checked.
                                                                     Opened.Add(Options.PlayerNameTxtBox.Text & "," & Options.PartnerNameTxtBox.Text & "," & Options.RBSoundOff.Checked & "," & Options.RBAniOff.Checked)
                                                                     Options.PlayerNameTxtBox.Text = "Ann"
                                                                     Options.PartnerNameTxtBox.Text = "Bob"
                                                                     Options.RBSoundON.Checked = True
                                                                     Options.RBAniOn.Checked = True
                                                                     ' Slow is stored as a Speed of 450, as the Saved
                                                                     ' check shows.
                                                                     Options.RBSlow.Checked = True
                                                                     Options.OptionsOK.PerformClick()
                                                                 End Sub), "Right"})
                       ' After OK the new names reach the table's name labels straight away.
                       Game.ShowOptionsToolStripMenuItem.PerformClick()
                       Assert.Equal({"Ann", "Bob"}, {Game.LblNameS.Text, Game.LblNameN.Text})
                       ' The Options item itself opens the dialog too; Cancel drops what was changed.
                       Ui.Answers.Add(New Action(Of Form)(Sub(Dialog)
                                                              Dim Options = CType(Dialog, OptionsForm)
                                                              ' On the second opening the dialog shows Ann, Bob
                                                              ' and slow, so what OK saved is loaded back in.
                                                              Opened.Add(Options.PlayerNameTxtBox.Text & "," & Options.PartnerNameTxtBox.Text & "," & Options.RBSlow.Checked)
                                                              Options.PlayerNameTxtBox.Text = "Zed"
                                                              Options.RBSoundOff.Checked = True
                                                              Options.RBFast.Checked = True
                                                              ' Zed, sound off and fast are all dropped by Cancel;
                                                              ' Saved still holds Ann, Bob, True, True and 450.
                                                              Options.OptionsCancel.PerformClick()
                                                          End Sub))
                       Game.OptionsToolStripMenuItem.PerformClick()
                       ' Cancel read back what was saved, as a restart does.
                       Saved = {Settings.Sname, Settings.Nname, Settings.SoundOn.ToString(), Settings.AnimOn.ToString(), Settings.Speed.ToString()}
                   End Sub)
            Assert.Equal({"South,North,True,True", "Ann,Bob,True"}, Opened)
            Assert.Contains("your game will now pay at slowly", Ui.Seen(2))
            Assert.Equal({"Ann", "Bob", "True", "True", "450"}, Saved)
        Finally
            ' Only Speed is put back here.
            Settings.Speed = Speed
            Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub CardsPauseAndSoundsPlayOnlyWhenSwitchedOn()
        ' The test takes a file appearing at this path, named through GIN_RUMMY_SOUND_FILE, as its
        ' sign that a sound was played. A fresh GUID keeps separate runs from sharing a file.
        Dim SoundFile = IO.Path.Combine(IO.Path.GetTempPath(), "gin-rummy-sound-" & Guid.NewGuid().ToString())
        Environment.SetEnvironmentVariable("GIN_RUMMY_SOUND_FILE", SoundFile)
        Dim Speed = Settings.Speed
        Dim Took As New List(Of Long), Played As New List(Of Boolean)
        Try
            Ui.Run(Sub()
                       Dim Game = Ui.NewTable()
                       ' A fixed speed lets the timing bound below be worked out.
                       Settings.Speed = 450
                       ' One deal runs with animation and sound both on, then one with both off.
                       For Each SwitchedOn In {True, False}
                           Settings.AnimOn = SwitchedOn
                           Settings.SoundOn = SwitchedOn
                           ' Deleting the file before each deal means its presence reflects only
                           ' that deal.
                           IO.File.Delete(SoundFile)
                           Dim Watch = Diagnostics.Stopwatch.StartNew()
                           ' Twenty cards dealt at 100 ms each, then the upcard at the speed.
                           If Ui.Field(Game, "GameStarted") Then Ui.Answers.AddRange({"Yes", "Not Wanted"})
                           Game.NewGameToolStripMenuItem.PerformClick()
                           ' The elapsed time covers the whole deal, pauses included.
                           Took.Add(Watch.ElapsedMilliseconds)
                           Played.Add(IO.File.Exists(SoundFile))
                       Next
                   End Sub, Quick:=False)
        Finally
            ' The variable is cleared and the file removed so later tests start without them.
            Environment.SetEnvironmentVariable("GIN_RUMMY_SOUND_FILE", Nothing)
            IO.File.Delete(SoundFile)
            Settings.Speed = Speed
            Settings.Save()
        End Try
        ' Twenty cards at 100 ms each plus the upcard at 450 ms gives 20 × 100 + 450 = 2450 ms at
        ' the least.
        Assert.InRange(Took(0), 2450, 60000)
        ' With both switches off, the deal must not wait, so it finishes well under a second.
        Assert.InRange(Took(1), 0, 1000)
        Assert.Equal({True, False}, Played)
    End Sub

    <Fact>
    Public Sub StatisticsShowGamesWonAndClearOnlyWhenConfirmed()
        ' The stored won counts are kept so they can be restored afterwards.
        Dim Kept = {Settings.GWS, Settings.GWN}
        Dim Counts As New List(Of String)
        Try
            ' Known counts give the statistics message a fixed text to compare.
            Settings.GWS = 3
            Settings.GWN = 4
            Ui.Run(Sub()
                       Dim Game = Ui.NewTable()
                       ' "O.K" closes the statistics message, and "Ooops No" declines the clear,
                       ' so the counts stay at 3 and 4.
                       Ui.Answers.AddRange({"O.K", "Ooops No"})
                       Game.ViewStatisticsToolStripMenuItem.PerformClick()
                       Game.ClearStatisticsToolStripMenuItem.PerformClick()
                       Counts.Add(Settings.GWS & "," & Settings.GWN)
                       Ui.Answers.Add("Yes Please")
                       Game.ClearStatisticsToolStripMenuItem.PerformClick()
                   End Sub)
            ' Reload reads the stored settings back, so "0,0" proves the clear was saved and not
            ' only changed in memory.
            Settings.Reload()
            Counts.Add(Settings.GWS & "," & Settings.GWN)
        Finally
            Settings.GWS = Kept(0)
            Settings.GWN = Kept(1)
            Settings.Save()
        End Try
        Assert.Equal("Statistics of games won.: South you have won 3 games and North has won 4 games", Ui.Seen(1))
        Assert.Equal({"3,4", "0,0"}, Counts)
    End Sub

    <Fact>
    Public Sub HelpShowsTheRulesReadOnly()
        ' These are set inside the dialog action and checked after Run returns.
        Dim Shown As Help1 = Nothing, Rules As String = Nothing
        Ui.Run(Sub()
                   Dim Game = Ui.NewTable()
                   Ui.Answers.Add(New Action(Of Form)(Sub(Dialog)
                                                          Shown = Dialog
                                                          Rules = Shown.RulesTxt.Text
                                                          ' The rules box must be read-only with a vertical
                                                          ' scroll bar.
                                                          Assert.True(Shown.RulesTxt.ReadOnly)
                                                          Assert.Equal(ScrollBars.Vertical, Shown.RulesTxt.ScrollBars)
                                                          Shown.OKButton.PerformClick()
                                                      End Sub))
                   Game.HelpToolStripMenuItem.PerformClick()
               End Sub)
        ' The rules shown are exactly the text in the resources.
        Assert.Equal(Gin_Rummy_Net.My.Resources.Paget__rules, Rules)
        Assert.Contains("knock", Rules)
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndDescription()
        Dim Lines As String() = Nothing
        Ui.Run(Sub()
                   Dim Game = Ui.NewTable()
                   Ui.Answers.Add(New Action(Of Form)(Sub(Dialog)
                                                          Dim About = CType(Dialog, AboutBox1)
                                                          Lines = {About.Text, About.LblTitle.Text, About.LblVersion.Text, About.LblDescription.Text}
                                                          About.OKButton.PerformClick()
                                                      End Sub))
                   Game.AboutToolStripMenuItem.PerformClick()
               End Sub)
        ' The caption is "About " followed by the title, as AboutBox1_Load builds it.
        Assert.Equal({"About Gin Rummy", "Gin Rummy", "Version 1.0.0.0", "Gin Rummy for one player: you (South) against the computer (North)."}, Lines)
    End Sub

    <Fact>
    Public Sub ExitAsksDuringAGameAndCtrlXClosesTheProgram()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt()
                   ' "No" refuses to abandon the game, so the window stays open and the game stays
                   ' started.
                   Ui.Answers.Add("No")
                   Game.ExitToolStripMenuItem.PerformClick()
                   Assert.True(Game.Visible)
                   Assert.True(Ui.Field(Game, "GameStarted"))
               End Sub)
        ' The prompt text is checked with its spelling exactly as shown.
        Assert.StartsWith("Abandone current game?", Ui.Seen(1))
        ' The program itself, started as the README starts it: OK on Register, then Ctrl+X.
        Using Game = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GinRummyNet.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            Try
                ' Return presses OK on the Register window, and then Ctrl+X goes to the main
                ' window, found by its title.
                Keys("--name ^Register$ windowfocus --sync key Return")
                Keys("--name ""Gin Rummy Unregistered copy."" windowfocus --sync key ctrl+x")
                ' The program gets 20 seconds to close and must exit with code 0.
                Assert.True(Game.WaitForExit(20000), Game.StandardError.ReadToEnd())
                Assert.Equal(0, Game.ExitCode)
            Finally
                ' The process is killed if it is still running, so a failure leaves no window
                ' open.
                If Not Game.HasExited Then Game.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Waits for the window xdotool's search names, then sends it keys as a player would.</summary>
    Private Shared Sub Keys(ByVal Search As String)
        ' With --sync, search waits until a visible window matches the name. The rest of Search
        ' focuses that window and sends the key, and the process must finish within 20 seconds.
        Using Xdotool = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", "search --sync --onlyvisible " & Search) With {.UseShellExecute = False, .RedirectStandardError = True})
            Assert.True(Xdotool.WaitForExit(20000))
        End Using
    End Sub

End Class
