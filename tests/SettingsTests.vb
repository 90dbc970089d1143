''' <summary>Round filter, playoff statistics, screen size, settings, column widths, season, view, exit.</summary>
Public Class SettingsTests

    ''' <summary>
    ''' ComboBox4 should hold "Все" and then each round of ploff.txt in file order. Picking "1/2"
    ''' keeps only the Ак Барс line "02.03.2011,1/2,Ак Барс,Салават Юлаев,0,1,,1,2": fields 5 and 6
    ''' give "0-1", the empty field 7 leaves two spaces, and fields 8 and 9 give "(1-2)".
    ''' </summary>
    <Fact> Public Sub RoundPickListsThatRoundsSeries()
        Using a As New App()
            a.League()
            Dim f = a.Start()
            Assert.Equal({"Все", "1/4", "1/2"}, f.ComboBox4.Items.Cast(Of String).ToArray())
            f.ComboBox4.SelectedItem = "1/2"
            Assert.Equal({"02.03.2011 Ак Барс - Салават Юлаев 0-1  (1-2)"}, a.Items(f.ListBox3))
        End Using
    End Sub

    ''' <summary>
    ''' With statistika "1", picking the first playoff game reads the file named by date and home
    ''' team, "01.03.2011СКА.txt". Its lines then reach the statistica dialog, whose text App
    ''' records in Said.
    ''' </summary>
    <Fact> Public Sub PlayoffGamePickShowsItsStatistics()
        Using a As New App("statistika", "1")
            a.League()
            a.Write("2010-2011/stat/01.03.2011СКА.txt", "Броски: 30-25")
            Dim f = a.Start()
            f.ListBox3.SelectedIndex = 0
            Assert.Equal({"Броски: 30-25"}, a.Said)
        End Using
    End Sub

    ''' <summary>
    ''' Index 2 of ComboBox5 should resize ListView1 to 480 by 402 and widen the team column to 184.
    ''' </summary>
    <Fact> Public Sub ScreenSizePickLaysOutAgain()
        Using a As New App()
            Dim f = a.Start()
            f.ComboBox5.SelectedIndex = 2
            Assert.Equal(New Drawing.Size(480, 402), f.ListView1.Size)
            Assert.Equal(184, f.ListView1.Columns(1).Width)
        End Using
    End Sub

    ''' <summary>
    ''' Checked CheckBox1 with "5" saves autoobnov 5, CheckBox3 saves statistika 1, and unchecked
    ''' CheckBox5 saves nhl 0. ComboBox3 index 3 is stored as liganazapusk 4, one above the index.
    ''' Button2's save dialog, accepted by App, sets TextBox2 to the chosen file's folder. After
    ''' Button3 the timer runs and the MHL files give four rows.
    ''' </summary>
    <Fact> Public Sub SaveWritesTheSettingsAndStartsAgainWithThem()
        Using a As New App()
            a.League(suffix:="MHL")
            Dim f = a.Start()
            f.TabControl1.SelectedTab = f.TabPage4
            f.CheckBox1.Checked = True : f.TextBox1.Text = "5"
            f.CheckBox3.Checked = True
            f.CheckBox5.Checked = False
            f.ComboBox3.SelectedIndex = 3
            f.SaveFileDialog1.FileName = Path.Combine(a.Dir, "x.txt")
            f.TextBox2.Text = ""
            f.Button2.PerformClick()
            Assert.Equal(a.Dir, f.TextBox2.Text)
            f.Button3.PerformClick()
            Assert.Equal({"5", "1", "0", "4"}, {"autoobnov", "statistika", "nhl", "liganazapusk"}.Select(Function(n) CStr(App.Key().GetValue(n))).ToArray())
            Assert.True(f.MenuItem10.Checked)
            Assert.False(f.MenuItem6.Enabled)
            Assert.True(f.Timer1.Enabled)
            Assert.Equal(4, f.ListView1.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Button4 stores each width as text with a leading space, so st1 becomes " 150". With shs on,
    ''' a later screen-size pick brings back 150 rather than the layout's own width.
    ''' </summary>
    <Fact> Public Sub RememberedColumnWidthsComeBackWithShsOn()
        Using a As New App("shs", "1")
            Dim f = a.Start()
            Assert.True(f.CheckBox10.Checked)
            f.TabControl1.SelectedTab = f.TabPage4
            f.ListView1.Columns(1).Width = 150
            f.Button4.PerformClick()
            Assert.Equal(" 150", App.Key().GetValue("st1"))
            f.ComboBox5.SelectedIndex = 1
            Assert.Equal(150, f.ListView1.Columns(1).Width)
        End Using
    End Sub

    ''' <summary>
    ''' MenuItem19 loads the 2009-2010 folder, whose single liga line gives one row. MenuItem20
    ''' returns to 2010-2011 and its four teams.
    ''' </summary>
    <Fact> Public Sub SeasonMenuReadsThatSeasonsFolder()
        Using a As New App()
            a.League()
            a.Write("2009-2010/liga.txt", "Локомотив,56,100,180,120,Тарасова,30,2,3,4,5,6")
            Dim f = a.Start()
            f.MenuItem19.PerformClick()
            Assert.True(f.MenuItem19.Checked And Not f.MenuItem20.Checked)
            Assert.Equal("Локомотив", f.ListView1.Items.Cast(Of ListViewItem).Single().SubItems(1).Text)
            f.MenuItem20.PerformClick()
            Assert.Equal(4, f.ListView1.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' MenuItem22 pairs columns: the top row, СКА,30,60,90,50,Боброва,20,5,3,2,0,0, shows 20/5, 3/2
    ''' and 0/0 under ов, от, б. MenuItem21 restores single columns, with "о" showing 60.
    ''' </summary>
    <Fact> Public Sub SecondViewShowsThePairs()
        Using a As New App()
            a.League()
            Dim f = a.Start()
            f.MenuItem22.PerformClick()
            Assert.Equal("ов от б 20/5 3/2 0/0", String.Join(" ", {f.ListView1.Columns(3).Text, f.ListView1.Columns(4).Text, f.ListView1.Columns(5).Text, _
                f.ListView1.Items(0).SubItems(3).Text, f.ListView1.Items(0).SubItems(4).Text, f.ListView1.Items(0).SubItems(5).Text}))
            f.MenuItem21.PerformClick()
            Assert.Equal("о 60", f.ListView1.Columns(3).Text & " " & f.ListView1.Items(0).SubItems(3).Text)
        End Using
    End Sub

    ''' <summary>
    ''' MenuItem17 should dispose the form, not merely hide it.
    ''' </summary>
    <Fact> Public Sub ExitClosesTheProgram()
        Using a As New App()
            Dim f = a.Start()
            f.MenuItem17.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
