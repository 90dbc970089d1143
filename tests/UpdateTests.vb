''' <summary>Against the stand-in server: update a league, update all, game statistics.</summary>
Public Class UpdateTests

    ''' <summary>
    ''' The first update matches the local files, so nothing is said. After the server's ЦСКА score
    ''' goes from 3 to 5, one message lists each team's points before and after. Under both СКА and
    ''' ЦСКА it adds the changed game "ЦСКА-СКА 5-2 ОТ", and ListBox2 then shows the new score.
    ''' </summary>
    <Fact> Public Sub UpdateDownloadsShowsAndListsTheChanges()
        Using a As New App()
            a.League("srv/2010-2011")
            a.Serve()
            Dim f = a.Start()
            f.MenuItem2.PerformClick()
            Assert.Equal(4, f.ListView1.Items.Count)
            Assert.Empty(a.Said)
            a.League("srv/2010-2011", cska:="5")
            f.MenuItem2.PerformClick()
            Assert.Equal("    СКА 60оч-60оч" & vbLf & "ЦСКА-СКА 5-2 ОТ" & vbLf & "    ЦСКА 55оч-55оч" & vbLf & "ЦСКА-СКА 5-2 ОТ" & vbLf & _
                         "    Ак Барс 50оч-50оч" & vbLf & "    Салават Юлаев 45оч-45оч", a.Said.Single())
            f.ComboBox2.SelectedItem = "ЦСКА"
            Assert.Equal("14.12.2026 ЦСКА - СКА 5 - 2 ОТ", a.Items(f.ListBox2)(0))
        End Using
    End Sub

    ''' <summary>
    ''' With nhl, vrl and hsm off, MenuItem3 runs with only KHL and MHL files on the server and
    ''' reports nothing. It ends with the KHL item checked, ligaMHL.txt written and no ligaNHL.txt.
    ''' </summary>
    <Fact> Public Sub UpdateAllFetchesEveryEnabledLeagueAndEndsOnTheKhl()
        Using a As New App("nhl", "0", "vrl", "0", "hsm", "0", "liganazapusk", "4")
            a.League("srv/2010-2011")
            a.League("srv/2010-2011", "MHL")
            a.Serve()
            Dim f = a.Start()
            f.MenuItem3.PerformClick()
            Assert.Empty(a.Said)
            Assert.True(f.MenuItem5.Checked)
            Assert.True(File.Exists(Path.Combine(a.Dir, "2010-2011/ligaMHL.txt")))
            Assert.False(File.Exists(Path.Combine(a.Dir, "2010-2011/ligaNHL.txt")))
        End Using
    End Sub

    ''' <summary>
    ''' The deleted ploff.txt makes the server answer 404, and the whole update reports "Обновление
    ''' не прошло".
    ''' </summary>
    <Fact> Public Sub UpdateWithAFileMissingOnTheServerFails()
        Using a As New App()
            a.League("srv/2010-2011")
            File.Delete(Path.Combine(a.Dir, "srv/2010-2011/ploff.txt"))
            a.Serve()
            a.Start().MenuItem2.PerformClick()
            Assert.Equal({"Обновление не прошло"}, a.Said)
        End Using
    End Sub

    ''' <summary>
    ''' 3000 identical lines pack well past 20 to 1, yet all must reach ListBox3. A liga.gz holding
    ''' plain text is served as it is and gives "Файлы обновления некорректы".
    ''' </summary>
    <Fact> Public Sub UpdateUnpacksFilesPackedPastTwentyToOneAndFailsOnOnesThatDoNotUnpack()
        Using a As New App()
            a.League("srv/2010-2011")
            a.Write("srv/2010-2011/ploff.txt", Enumerable.Repeat("01.03.2011,1/4,СКА,ЦСКА,2,1,,3,2", 3000).ToArray())
            a.Serve()
            Dim f = a.Start()
            f.MenuItem2.PerformClick()
            Assert.Empty(a.Said)
            Assert.Equal(3000, f.ListBox3.Items.Count)
            a.Write("srv/2010-2011/liga.gz", "not gzip")
            f.MenuItem2.PerformClick()
            Assert.Equal("Файлы обновления некорректы", a.Said(0))
        End Using
    End Sub

    ''' <summary>
    ''' Picking a game asks "Загрузить?" first, then shows the downloaded lines trimmed. Answering
    ''' Cancel, the "Удалить" item, deletes the local file and says so.
    ''' </summary>
    <Fact> Public Sub PickedGameDownloadsShowsAndDeletesItsStatistics()
        Using a As New App("statistika", "1")
            a.League()
            a.Write("srv/2010-2011/stat/14.12.2026ЦСКА.txt", "Голы:", " 12:30 Иванов ")
            a.Serve()
            Dim f = a.Start()
            f.DateTimePicker1.Value = New Date(2026, 12, 14)
            a.StatAnswer = DialogResult.Cancel
            f.ListBox1.SelectedIndex = 0
            Assert.Equal({"Загрузить?", "Голы:" & vbLf & "12:30 Иванов", "Файл статистики удален. Выберите матч заново"}, a.Said)
            Assert.False(File.Exists(Path.Combine(a.Dir, "2010-2011/stat/14.12.2026ЦСКА.txt")))
        End Using
    End Sub

    ''' <summary>
    ''' Without the file on the server, the 404 gives the not-yet-played message and leaves the stat
    ''' folder empty.
    ''' </summary>
    <Fact> Public Sub StatisticsTheServerLacksAreReportedAndLeaveNoFile()
        Using a As New App("statistika", "1")
            a.League()
            a.Serve()
            Dim f = a.Start()
            f.ComboBox2.SelectedItem = "ЦСКА"
            f.ListBox2.SelectedIndex = 0
            Assert.Equal({"Загрузить?", "Обновление не прошло, возможно этот матч еще не состоялся"}, a.Said)
            Assert.Empty(Directory.GetFiles(Path.Combine(a.Dir, "2010-2011/stat")))
        End Using
    End Sub
End Class
