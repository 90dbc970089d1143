''' <summary>Start, league view, games of a date, division filter, a team's games.</summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
''' <summary>
''' Each test builds its own App in a Using block, so it is disposed even when an assertion fails.
''' The assembly attribute runs the tests one at a time, and App.Key() is read without going through
''' any App instance.
''' </summary>
Public Class ViewTests

    <Fact> Public Sub StartReadsTheSettingsAndShowsTheStartLeague()
        Using a As New App("liganazapusk", "2")
            ' Only the row dated App.Day should reach ListBox1, and its 0,0 score shows as blanks.
            ' Label2 takes its date from the 10.12.2026 row, which has a score.
            a.Write("2010-2011/gamesNHL.txt", "10.12.2026,Монреаль,Бостон,2,5,", App.Day & ",Бостон,Монреаль,0,0,")
            a.Write("2010-2011/ligaNHL.txt", "Бостон,2,4,8,4,Северо-Восточный,1,1,0,0,0,0")
            a.Write("2010-2011/ploffNHL.txt", "01.04.2011,1/8,Бостон,Монреаль,4,3,,4,3")
            Dim f = a.Start()
            Assert.True(f.MenuItem6.Checked)
            Assert.Equal({"Бостон - Монреаль  "}, a.Items(f.ListBox1))
            Assert.Equal("состояние на 10.12.2026", f.Label2.Text)
            Assert.Equal("Бостон", f.ListView1.Items(0).SubItems(1).Text)
            ' A playoff row renders as date, teams and score, followed by its last two fields in
            ' parentheses.
            Assert.Equal({"01.04.2011 Бостон - Монреаль 4-3  (4-3)"}, a.Items(f.ListBox3))
            Assert.Equal("1.0", App.Key().GetValue("version"))
            ' Only 2010-2011 files were written, yet Start is expected to create the 2009-2010
            ' folder as well.
            Assert.True(Directory.Exists(Path.Combine(a.Dir, "2009-2010")))
        End Using
    End Sub

    <Fact> Public Sub LeagueMenuSwitchesLeaguesAndRenamesTeams()
        ' The second argument replaces ЦСКА with ЦСКА Москва in the standings.
        Using a As New App("ЦСКА", "ЦСКА Москва")
            a.League()
            a.Write("2010-2011/ligaVRL.txt", "Торпедо,1,2,3,1,Запад,0,0,0,0,0,0")
            Dim f = a.Start()
            Assert.Equal("ЦСКА Москва", f.ListView1.Items(1).SubItems(1).Text)
            f.MenuItem8.PerformClick()
            ' MenuItem8 sets vl to 3 and moves the check mark, so ListView1 shows only the single
            ' ligaVRL team.
            Assert.Equal(3, f.vl)
            Assert.True(f.MenuItem8.Checked And Not f.MenuItem5.Checked)
            Assert.Equal("Торпедо", f.ListView1.Items.Cast(Of ListViewItem).Single().SubItems(1).Text)
            f.MenuItem5.PerformClick()
            Assert.Equal(4, f.ListView1.Items.Count)
        End Using
    End Sub

    <Fact> Public Sub DatePickerListsThatDaysGames()
        Using a As New App()
            a.League()
            Dim f = a.Start()
            Assert.Equal({"Ак Барс - Салават Юлаев  ", "СКА - Ак Барс 1 - 4 "}, a.Items(f.ListBox1))
            f.DateTimePicker1.Value = New Date(2026, 12, 14)
            ' Changing the picker reloads ListBox1 for the new day, and an overtime win gets the
            ' ОТ suffix.
            Assert.Equal({"ЦСКА - СКА 3 - 2 ОТ"}, a.Items(f.ListBox1))
        End Using
    End Sub

    <Fact> Public Sub ConferenceFilterRanksItsTeams()
        Using a As New App()
            a.League()
            Dim f = a.Start()
            Assert.Equal({"Все", "Восточная", "Западная", "Боброва", "Тарасова", "Харламова", "Чернышева"}, f.ComboBox1.Items.Cast(Of String).ToArray())
            f.ComboBox1.SelectedIndex = 1
            ' Ranks are padded to two characters and restart from 1 inside the chosen conference.
            Assert.Equal({" 1 Ак Барс", " 2 Салават Юлаев"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray())
            f.ComboBox1.SelectedItem = "Боброва"
            Assert.Equal("СКА", f.ListView1.Items.Cast(Of ListViewItem).Single().SubItems(1).Text)
        End Using
    End Sub

    <Fact> Public Sub TeamPickListsItsGames()
        Using a As New App()
            a.League()
            Dim f = a.Start()
            f.ComboBox2.SelectedItem = "ЦСКА"
            ' Rows for a chosen team carry the date prefix that the per-day list leaves out.
            Assert.Equal({"14.12.2026 ЦСКА - СКА 3 - 2 ОТ"}, a.Items(f.ListBox2))
        End Using
    End Sub
End Class
