Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.GZip


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parsed settings read from the registry in Form1_Load; the layout, league-visibility and
    ''' statistics code all branch on its fields.
    ''' </summary>
    Public c_op As opcii
    ''' <summary>
    ''' Team names containing a hyphen, which stattist matches whole because its name parsing stops
    ''' at the first "-".
    ''' </summary>
    Public isklNHL(6) As String

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    Private Sub scrOpr()
        Dim rsy As Integer = Screen.PrimaryScreen.WorkingArea.Height
        Dim rsx As Integer = Screen.PrimaryScreen.WorkingArea.Width

        ' The blocks below are independent Ifs, so several can run and the last matching one wins.
        ' For example, a working area matching the first block plus razmer = 2 applies the first
        ' layout and then overwrites it with the second. With razmer = 0 only an exact
        ' working-area match changes anything.
        If (rsy = 294 And rsx = 240) Or (c_op.razmer = 1) Then
            ListView1.Columns(1).Width = 92
            PictureBox1.Location = New System.Drawing.Point(70, 0)
            ImageList1.ImageSize = New System.Drawing.Size(100, 15)
            ListView1.Size = New System.Drawing.Size(240, 201)
            Label3.Location = New System.Drawing.Point(3, 226)
            ComboBox1.Location = New System.Drawing.Point(29, 222)
            Label2.Location = New System.Drawing.Point(143, 228)

            ListBox1.Size = New System.Drawing.Size(234, 184)   'Таблица
            ListBox2.Size = New System.Drawing.Size(234, 189)   'События
            ListBox3.Size = New System.Drawing.Size(234, 184)   'Расписание
        End If

        If (rsy = 588 And rsx = 480) Or (c_op.razmer = 2) Then
            ListView1.Columns(1).Width = 184
            PictureBox1.Location = New System.Drawing.Point(140, 0)
            ImageList1.ImageSize = New System.Drawing.Size(200, 30)
            ListView1.Size = New System.Drawing.Size(480, 402)
            Label3.Location = New System.Drawing.Point(6, 452)
            ComboBox1.Location = New System.Drawing.Point(58, 444)
            Label2.Location = New System.Drawing.Point(286, 456)

            ListBox1.Size = New System.Drawing.Size(468, 368)   'Таблица
            ListBox2.Size = New System.Drawing.Size(468, 378)   'События
            ListBox3.Size = New System.Drawing.Size(468, 368)   'Расписание
        End If

        If (rsy = 374 And rsx = 240) Or (c_op.razmer = 3) Then
            ListView1.Columns(1).Width = 92
            PictureBox1.Location = New System.Drawing.Point(70, 0)
            ImageList1.ImageSize = New System.Drawing.Size(100, 15)
            ListView1.Size = New System.Drawing.Size(240, 283)
            Label3.Location = New System.Drawing.Point(3, 308)
            ComboBox1.Location = New System.Drawing.Point(29, 304)
            Label2.Location = New System.Drawing.Point(143, 310)

            ListBox1.Size = New System.Drawing.Size(234, 262)   'Таблица
            ListBox2.Size = New System.Drawing.Size(234, 277)   'События
            ListBox3.Size = New System.Drawing.Size(234, 262)   'Расписание
        End If
        If (rsy = 748 And rsx = 480) Or (c_op.razmer = 4) Then
            ListView1.Columns(1).Width = 184
            PictureBox1.Location = New System.Drawing.Point(140, 0)
            ImageList1.ImageSize = New System.Drawing.Size(200, 30)
            ListView1.Size = New System.Drawing.Size(480, 566)
            Label3.Location = New System.Drawing.Point(6, 616)
            ComboBox1.Location = New System.Drawing.Point(58, 608)
            Label2.Location = New System.Drawing.Point(286, 620)

            ListBox1.Size = New System.Drawing.Size(468, 524)   'Таблица
            ListBox2.Size = New System.Drawing.Size(468, 554)   'События
            ListBox3.Size = New System.Drawing.Size(468, 524)   'Расписание
        End If

        '320*240
        If (rsy = 214 And rsx = 320) Or (c_op.razmer = 5) Then
            ' This layout leaves ImageList1.ImageSize unchanged, so it keeps whatever size the
            ' designer or an earlier block set.
            ListView1.Columns(1).Width = 170
            PictureBox1.Location = New System.Drawing.Point(110, 0)
            ListView1.Size = New System.Drawing.Size(320, 115)
            Label3.Location = New System.Drawing.Point(3, 140)
            ComboBox1.Location = New System.Drawing.Point(29, 136)
            Label2.Location = New System.Drawing.Point(143, 142)

            ListBox1.Size = New System.Drawing.Size(314, 106)
            ListBox2.Size = New System.Drawing.Size(314, 112)   'События
            ListBox3.Size = New System.Drawing.Size(314, 106)
        End If
        '320*480
        If (rsy = 428 And rsx = 640) Or (c_op.razmer = 6) Then
            ListView1.Columns(1).Width = 340
            ImageList1.ImageSize = New System.Drawing.Size(200, 30)
            PictureBox1.Location = New System.Drawing.Point(220, 0)
            ListView1.Size = New System.Drawing.Size(640, 230)
            Label3.Location = New System.Drawing.Point(6, 280)
            ComboBox1.Location = New System.Drawing.Point(59, 272)
            Label2.Location = New System.Drawing.Point(286, 284)

            ListBox1.Size = New System.Drawing.Size(628, 212)
            ListBox2.Size = New System.Drawing.Size(628, 224)   'События
            ListBox3.Size = New System.Drawing.Size(628, 212)
        End If
        '400*240
        If (rsy = 214 And rsx = 400) Or (c_op.razmer = 7) Then
            ListView1.Columns(1).Width = 212
            ImageList1.ImageSize = New System.Drawing.Size(100, 15)
            PictureBox1.Location = New System.Drawing.Point(150, 0)
            ListView1.Size = New System.Drawing.Size(400, 115)
            Label3.Location = New System.Drawing.Point(3, 140)
            ComboBox1.Location = New System.Drawing.Point(30, 136)
            Label2.Location = New System.Drawing.Point(143, 142)

            ListBox1.Size = New System.Drawing.Size(394, 106)
            ListBox2.Size = New System.Drawing.Size(394, 112)   'События
            ListBox3.Size = New System.Drawing.Size(394, 106)
        End If
        '800*480
        If (rsy = 428 And rsx = 800) Or (c_op.razmer = 8) Then
            ListView1.Columns(1).Width = 425
            ImageList1.ImageSize = New System.Drawing.Size(200, 30)
            PictureBox1.Location = New System.Drawing.Point(300, 0)
            ListView1.Size = New System.Drawing.Size(800, 230)
            Label3.Location = New System.Drawing.Point(6, 280)
            ComboBox1.Location = New System.Drawing.Point(59, 272)
            Label2.Location = New System.Drawing.Point(286, 284)

            ListBox1.Size = New System.Drawing.Size(788, 212)
            ListBox2.Size = New System.Drawing.Size(788, 224)   'События
            ListBox3.Size = New System.Drawing.Size(788, 212)
        End If

        ' Only shs = 1 restores saved column widths. Each default is the width just set above, so
        ' a missing value leaves that column as the layout chose. Str adds a leading space, which
        ' Val ignores when parsing back.
        If (c_op.shs = 1) Then
            Dim regkey As RegistryKey
            Dim skey As RegistryKey
            regkey = Registry.LocalMachine
            ' CreateSubKey on the writable Software key opens the subkey if it exists and creates
            ' it otherwise, so a first run starts with all defaults.
            skey = regkey.OpenSubKey("Software", True)
            skey = skey.CreateSubKey("symevio\wt")
            ListView1.Columns(0).Width = Val(skey.GetValue("st0", Str(ListView1.Columns(0).Width)))
            ListView1.Columns(1).Width = Val(skey.GetValue("st1", Str(ListView1.Columns(1).Width)))
            ListView1.Columns(2).Width = Val(skey.GetValue("st2", Str(ListView1.Columns(2).Width)))
            ListView1.Columns(3).Width = Val(skey.GetValue("st3", Str(ListView1.Columns(3).Width)))
            ListView1.Columns(4).Width = Val(skey.GetValue("st4", Str(ListView1.Columns(4).Width)))
            ListView1.Columns(5).Width = Val(skey.GetValue("st5", Str(ListView1.Columns(5).Width)))
        End If
    End Sub

    Private Sub smenaScr()
        ' Re-runs the whole layout pass, including the registry column-width restore when shs =
        ' 1.
        scrOpr()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim regkey As RegistryKey
        Dim skey As RegistryKey
        regkey = Registry.LocalMachine
        ' Settings are read from the application's key under HKLM\Software. Each value falls back
        ' to the given default when absent, and Val turns it into a number (a non-numeric string
        ' gives 0).
        skey = regkey.OpenSubKey("Software", True)
        skey = skey.CreateSubKey("symevio\wt")
        c_op.autoobnov = Val(skey.GetValue("autoobnov", "0"))
        c_op.vseligi = Val(skey.GetValue("vseligi", "0"))
        c_op.liganazapusk = Val(skey.GetValue("liganazapusk", "1"))
        c_op.statistika = Val(skey.GetValue("statistika", "0"))
        c_op.khl = Val(skey.GetValue("khl", "1"))
        c_op.nhl = Val(skey.GetValue("nhl", "1"))
        c_op.vrl = Val(skey.GetValue("vrl", "1"))
        c_op.mhl = Val(skey.GetValue("mhl", "1"))
        c_op.hsm = Val(skey.GetValue("hsm", "1"))
        c_op.wm5 = Val(skey.GetValue("wm5", "0"))
        c_op.shs = Val(skey.GetValue("shs", "0"))
        c_op.sezon = Val(skey.GetValue("sezon", "1"))
        c_op.razmer = Val(skey.GetValue("razmer", "0"))
        Gsite = skey.GetValue("gsite", "http://localhost:8080")
        ' The stored folder defaults to the current dir field and replaces it only if it exists on
        ' disk, so a stale path is ignored.
        c_op.dir = skey.GetValue("dir", dir)
        If System.IO.Directory.Exists(c_op.dir) Then
            dir = c_op.dir
        End If

        TextBox2.Text = dir
        ' Layout must run after razmer and shs are loaded, because scrOpr branches on both.
        scrOpr()
        ' The text of Label15 is written back as "version" on every start, and both keys are then
        ' flushed.
        skey.SetValue("version", Label15.Text)
        skey.Flush()
        regkey.Flush()
        ' Trim removes the leading space Str puts on positive numbers. With c_op.sezon = 1 this
        ' gives "2010-2011"; with 0 it gives "2009-2010".
        sezon = Trim(Str(2009 + c_op.sezon)) + "-" + Trim(Str(2010 + c_op.sezon))
        ' Both season folders are created on every start whatever the chosen season;
        ' CreateDirectory does nothing if they already exist.
        System.IO.Directory.CreateDirectory(dir + "/2009-2010")
        System.IO.Directory.CreateDirectory(dir + "/2010-2011")

        If (c_op.autoobnov = 0) Then
            CheckBox1.Checked = False : Timer1.Enabled = False
        Else
            CheckBox1.Checked = True : TextBox1.Text = Str(c_op.autoobnov)
            ' autoobnov is in minutes. For example, 5 gives an interval of 5 * 60000 = 300000 ms.
            Timer1.Enabled = True : Timer1.Interval = c_op.autoobnov * 60000
        End If

        ' A setting outside a combo's item range makes SelectedIndex throw. The Catch then shows
        ' league 1, and every step after the failing one in this block is skipped.
        Try
            If c_op.vseligi = 0 Then
                CheckBox2.Checked = False
            Else : CheckBox2.Checked = True
            End If
            ' liganazapusk is 1-based and the combo index is 0-based, so 1 selects the first
            ' entry.
            ComboBox3.SelectedIndex = c_op.liganazapusk - 1
            ComboBox5.SelectedIndex = c_op.razmer
            If c_op.statistika = 0 Then
                CheckBox3.Checked = False
            Else : CheckBox3.Checked = True
            End If

            ' Only an explicit 0 unchecks a league and disables its menu item; any other value
            ' leaves the control as it was.
            If (c_op.khl = 0) Then CheckBox4.Checked = False : MenuItem5.Enabled = False
            If (c_op.nhl = 0) Then CheckBox5.Checked = False : MenuItem6.Enabled = False
            If (c_op.vrl = 0) Then CheckBox6.Checked = False : MenuItem8.Enabled = False
            If (c_op.mhl = 0) Then CheckBox7.Checked = False : MenuItem10.Enabled = False
            If (c_op.hsm = 0) Then CheckBox8.Checked = False : MenuItem15.Enabled = False

            vid(c_op.liganazapusk)
            If c_op.wm5 = 1 Then CheckBox9.Checked = True
            If c_op.shs = 1 Then CheckBox10.Checked = True
            ' Only season 0 switches the menu check marks; for other values the menu is left as it
            ' was.
            If c_op.sezon = 0 Then
                MenuItem19.Checked = True : MenuItem20.Checked = False
            End If
        Catch
            vid(1)
        End Try


        ' Used by stattist only when vl = 2; entries are compared against the text starting right
        ' after the date and space.
        isklNHL(0) = "Лос-Анджелес Кингз"
        isklNHL(1) = "Нью-Джерси Дэвилз"
        isklNHL(2) = "Нью-Йорк Айлендерс"
        isklNHL(3) = "Нью-Йорк Рейнджерс"
        isklNHL(4) = "Сан-Хосе Шаркс"
        isklNHL(5) = "Сент-Луис Блюз"
        isklNHL(6) = "Тампа-Бэй Лайтнинг"

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' League numbers here match MenuItem3_Click: 3 is vrl and 4 is mhl.
        vid(3)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        vid(4)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        obnov()

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Refreshes every enabled league from 5 down to 1. Each pass sets vl before vid and obnov,
        ' so the last enabled league (the lowest number) stays selected and displayed.
        If c_op.hsm <> 0 Then vl = 5 : vid(5) : obnov()
        If c_op.mhl <> 0 Then vl = 4 : vid(4) : obnov()
        If c_op.vrl <> 0 Then vl = 3 : vid(3) : obnov()
        If c_op.nhl <> 0 Then vl = 2 : vid(2) : obnov()
        If c_op.khl <> 0 Then vl = 1 : vid(1) : obnov()
    End Sub

    ''' <summary>
    ''' vt must start with a 10-character date, then a space, then the team name followed by " - ".
    ''' It loads the matching statistics file, offers to download it if it is missing, and shows it
    ''' in a statistica dialog.
    ''' </summary>
    Private Sub stattist(ByVal vt As String)
        Dim ispst As String 'Исправленная строка
        ' DoEvents lets the wait cursor appear before the blocking file and network work.
        Cursor.Current = Cursors.WaitCursor : Application.DoEvents()
        Dim st As New statistica
        st.ListBox1.Items.Clear()
        Dim tdat As String
        Dim tnazv As String
        Dim tlen As Integer
        Dim razdel As String
        Dim filename As String
        tdat = Mid(vt, 1, 10)
        ' Dates use dots, so the first "-" is the match separator. For "01.02.2010 AB - CD", InStr
        ' gives 15, so tlen is 14 and Mid(vt, 12, 2) yields "AB", without the space before the
        ' dash.
        tlen = InStr(vt, "-") - 1
        tnazv = Mid(vt, 1 + 11, tlen - 12)
        tnazv = zam_nam(tnazv)

        filename = tdat + tnazv

        If vl = 2 Then
            ' A hyphenated NHL name would be cut at its own hyphen, so a whole-name match here
            ' replaces the file name. It also skips zam_nam for these teams.
            For tlen = 0 To UBound(isklNHL)
                If Mid(vt, 12, Len(isklNHL(tlen))) = isklNHL(tlen) Then
                    filename = Mid(vt, 1, 10) + isklNHL(tlen)
                End If
            Next
        End If
        ' Spaces become underscores, so the same name is used both on disk and in the download
        ' address.
        filename = Replace(filename, " ", "_")

        razdel = ""
        ' NHL files live in a "statNHL" folder; all other leagues use "stat".
        If vl = 2 Then razdel = "NHL"
        If Not File.Exists(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".txt") Then  'файла нету
            If MsgBox("Загрузить?", vbYesNo, "статистика отсутствует") = MsgBoxResult.Yes Then
                System.IO.Directory.CreateDirectory(dir + "/" + sezon + "/stat" + razdel)

                ' Fails if rabLisite returns False or the download or unpack fails. On failure,
                ' any partial .gz and .txt are removed so the next selection starts clean.
                If (Not rabLisite()) Or (Not DownloadFile(Gsite + "/wt/" + sezon + "/stat" + razdel + "/" + filename + ".gz", dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".gz")) Or (Not GZipDecompress(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".gz")) Then
                    MsgBox("Обновление не прошло, возможно этот матч еще не состоялся")
                    File.Delete(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".gz")
                    File.Delete(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".txt")
                    Cursor.Current = Cursors.Default : Application.DoEvents()
                End If

            End If
        End If

        If File.Exists(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".txt") Then
            Using sr As StreamReader = File.OpenText(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".txt")
                Dim s As String
                Do
                    s = sr.ReadLine()
                    ' Trim turns the final Nothing from ReadLine into an empty string, so the
                    ' end-of-file pass adds nothing and the loop then stops.
                    ispst = Trim(s)
                    If ispst <> "" Then
                        st.ListBox1.Items.Add(ispst)
                    End If
                Loop Until s Is Nothing
                Cursor.Current = Cursors.Default : Application.DoEvents()
            End Using
            st.Text = "Статистика"
            st.MenuItem2.Enabled = True
            st.ListBox1.Font = New System.Drawing.Font(st.ListBox1.Font.Name, 8, st.ListBox1.Font.Style)
            ' Cancelling the dialog deletes the cached file, so the next time this match is picked
            ' it asks to download again.
            If (st.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                File.Delete(dir + "/" + sezon + "/stat" + razdel + "/" + filename + ".txt")
                MsgBox("Файл статистики удален. Выберите матч заново")
            End If
        End If
        ' Restores the cursor on every path, including when the user declines the download and no
        ' file exists.
        Cursor.Current = Cursors.Default : Application.DoEvents()
    End Sub
#Region "Обработка даты"


    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Statistics open only for leagues 1 and 2, with the statistics option on and wm5 off.
        If (vl = 1 Or vl = 2) And c_op.statistika = 1 And c_op.wm5 = 0 Then
            ' ListBox2 entries are passed as they are, so they must already start with the
            ' dd.MM.yyyy date that stattist reads.
            stattist(ListBox2.Text)
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If (vl = 1 Or vl = 2) And c_op.statistika = 1 And c_op.wm5 = 0 Then
            ' ListBox1 entries lack a date, so the picker's date is prepended in the same
            ' 10-character dd.MM.yyyy form with one space, matching stattist's offsets.
            stattist(Format(DateTimePicker1.Value, "dd.MM.yyyy") + " " + ListBox1.Text)
        End If
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        If (vl = 1 Or vl = 2) And c_op.statistika = 1 And c_op.wm5 = 0 Then
            stattist(ListBox3.Text)
        End If
    End Sub

#End Region

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If vl = 1 Then poff(poKHL, ComboBox4.Text)
        If vl = 2 Then poff(poNHL, ComboBox4.Text)
        If vl = 3 Then poff(poVRL, ComboBox4.Text)
        If vl = 4 Then poff(poMHL, ComboBox4.Text)
        If vl = 5 Then poff(poHSM, ComboBox4.Text)
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        c_op.razmer = ComboBox5.SelectedIndex
        smenaScr()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A file picked in the wanted folder gives that folder.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then TextBox2.Text = Path.GetDirectoryName(SaveFileDialog1.FileName)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Writes the values that Form1_Load reads, then runs it again so that they apply.
        Dim skey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True).CreateSubKey("symevio\wt")
        Dim names() As String = {"vseligi", "statistika", "khl", "nhl", "vrl", "mhl", "hsm", "wm5", "shs"}
        Dim boxes() As CheckBox = {CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10}
        For i As Integer = 0 To UBound(names)
            skey.SetValue(names(i), IIf(boxes(i).Checked, "1", "0"))
        Next
        skey.SetValue("autoobnov", IIf(CheckBox1.Checked, Trim(Str(Val(TextBox1.Text))), "0"))
        skey.SetValue("liganazapusk", Trim(Str(ComboBox3.SelectedIndex + 1)))
        skey.SetValue("razmer", Trim(Str(c_op.razmer)))
        skey.SetValue("sezon", Trim(Str(c_op.sezon)))
        skey.SetValue("dir", TextBox2.Text)
        skey.Flush()
        Form1_Load(sender, e)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Column widths as scrOpr reads them back.
        Dim skey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True).CreateSubKey("symevio\wt")
        For i As Integer = 0 To 5
            skey.SetValue("st" & i, Str(ListView1.Columns(i).Width))
        Next
        skey.Flush()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Me.Close()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        c_op.sezon = 0 : sezon = "2009-2010"
        MenuItem19.Checked = True : MenuItem20.Checked = False
        vid(vl)
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        c_op.sezon = 1 : sezon = "2010-2011"
        MenuItem19.Checked = False : MenuItem20.Checked = True
        vid(vl)
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        vv = 1 : vid(vl)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        vv = 2 : vid(vl)
    End Sub
End Class
