Imports System.text
Imports System.io
Imports System.net
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.GZip

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows hockey data for five leagues, each held as three massiv tables for games, standings
    ''' and playoffs that are read from text files under dir and sezon. vid sets the current league
    ''' number vl, resets the lists and menu checks, and calls FileToScr, which loads whichever of
    ''' that league's files exist and passes each table to its display routine. obnov keeps the
    ''' tables already loaded for the current league, downloads and unpacks fresh files, and reloads
    ''' them through vid; delta then lists each team's points change and the game rows that changed.
    ''' The ComboBox handlers redraw from the tables chosen by vl, so vid must run before them.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Games, standings and playoff tables of the KHL, filled by FileToScr from games.txt, liga.txt
    ''' and ploff.txt; the other four leagues follow the same g, l, po pattern with the league code
    ''' appended to each file name.
    ''' </summary>
    Public gKHL As massiv
    Public lKHL As massiv
    Public poKHL As massiv

    Public gNHL As massiv
    Public lNHL As massiv
    Public poNHL As massiv

    Public gVRL As massiv
    Public lVRL As massiv
    Public poVRL As massiv

    Public gMHL As massiv
    Public lMHL As massiv
    Public poMHL As massiv

    Public gHSM As massiv
    Public lHSM As massiv
    Public poHSM As massiv

    ''' <summary>
    ''' Current league, 1 to 5 in the order KHL, NHL, VRL, MHL, HSM as set by vid; it also picks the
    ''' ImageList1 image and the tables used by the handlers and obnov.
    ''' </summary>
    Public vl As Integer
    ' Standings layout chosen by MenuItem21 (1) and MenuItem22 (2).
    Public vv As Integer = 1

    ''' <summary>
    ''' dir is the local root, sezon the season folder under both it and the server path, and Gsite
    ''' the server base address.
    ''' </summary>
    Public dir As String = Application.StartupPath
    Public Gsite As String
    Public sezon As String

    ''' <summary>
    ''' Each flag is True only while FtM reads the matching file in FileToScr; if FtM throws, that
    ''' flag stays True.
    ''' </summary>
    Public obnovlig As Boolean
    Public obnovgam As Boolean
    Public obnovpof As Boolean
    ''' <summary>
    ''' Label2 reads this right after igranadatu runs, so its value must be current by then.
    ''' </summary>
    Public tekdata As String
    ''' <summary>
    ''' Loads one league's files from dir/sezon and shows them; KHL uses file names without a
    ''' suffix. Each file is optional, and a missing one leaves its table and display untouched.
    ''' Exceptions from FtM or the display routines are not caught here and reach vid, which then
    ''' deletes the league's text files.
    ''' </summary>
    Public Sub FileToScr(ByVal lig As String)

        ' Reset so that no flag is left set from an earlier load that ended in an exception.
        obnovlig = False
        obnovgam = False
        obnovpof = False
 
        If lig = "KHL" Then


            If File.Exists(dir & "/" & sezon & "/games.txt") Then

                obnovgam = True
                gKHL = FtM(dir & "/" & sezon & "/games.txt")
                obnovgam = False
                ' Games are shown for today's date formatted dd.MM.yyyy, and the date picker is
                ' enabled only once a games file has loaded.
                igranadatu(gKHL, Format(Today.Date, "dd.MM.yyyy"))
                DateTimePicker1.Enabled = True
                Label2.Text = "состояние на " & tekdata
            End If

            If File.Exists(dir & "/" & sezon & "/liga.txt") Then

                obnovlig = True
                lKHL = FtM(dir & "/" & sezon & "/liga.txt")
                obnovlig = False
                ' Standings open with the Все filter, and ComboBox2 is given the same text.
                liga(lKHL, "Все")
                ComboBox2.Text = "Все"
            End If

            If File.Exists(dir & "/" & sezon & "/ploff.txt") Then
                obnovpof = True
                poKHL = FtM(dir & "/" & sezon & "/ploff.txt")
                obnovpof = False
                ' Playoffs are likewise shown with the Все filter.
                poff(poKHL, "Все")
            End If
        End If


        ' The NHL, VRL, MHL and HSM blocks repeat the KHL steps with the code appended to each
        ' file name, e.g. gamesNHL.txt.
        If lig = "NHL" Then


            If File.Exists(dir & "/" & sezon & "/gamesNHL.txt") Then

                obnovgam = True
                gNHL = FtM(dir & "/" & sezon & "/gamesNHL.txt")
                obnovgam = False
                igranadatu(gNHL, Format(Today.Date, "dd.MM.yyyy"))
                DateTimePicker1.Enabled = True
                Label2.Text = "состояние на " & tekdata
            End If

            If File.Exists(dir & "/" & sezon & "/ligaNHL.txt") Then

                obnovlig = True
                lNHL = FtM(dir & "/" & sezon & "/ligaNHL.txt")
                obnovlig = False
                liga(lNHL, "Все")
                ComboBox2.Text = "Все"
            End If

            If File.Exists(dir & "/" & sezon & "/ploffNHL.txt") Then
                obnovpof = True
                poNHL = FtM(dir & "/" & sezon & "/ploffNHL.txt")
                obnovpof = False
                poff(poNHL, "Все")
            End If
        End If

        If lig = "VRL" Then


            If File.Exists(dir & "/" & sezon & "/gamesVRL.txt") Then

                obnovgam = True
                gVRL = FtM(dir & "/" & sezon & "/gamesVRL.txt")
                obnovgam = False
                igranadatu(gVRL, Format(Today.Date, "dd.MM.yyyy"))
                DateTimePicker1.Enabled = True
                Label2.Text = "состояние на " & tekdata
            End If

            If File.Exists(dir & "/" & sezon & "/ligaVRL.txt") Then

                obnovlig = True
                lVRL = FtM(dir & "/" & sezon & "/ligaVRL.txt")
                obnovlig = False
                liga(lVRL, "Все")
                ComboBox2.Text = "Все"
            End If

            If File.Exists(dir & "/" & sezon & "/ploffVRL.txt") Then
                obnovpof = True
                poVRL = FtM(dir & "/" & sezon & "/ploffVRL.txt")
                obnovpof = False
                poff(poVRL, "Все")
            End If
        End If

        If lig = "MHL" Then


            If File.Exists(dir & "/" & sezon & "/gamesMHL.txt") Then

                obnovgam = True
                gMHL = FtM(dir & "/" & sezon & "/gamesMHL.txt")
                obnovgam = False
                igranadatu(gMHL, Format(Today.Date, "dd.MM.yyyy"))
                DateTimePicker1.Enabled = True
                Label2.Text = "состояние на " & tekdata
            End If

            If File.Exists(dir & "/" & sezon & "/ligaMHL.txt") Then

                obnovlig = True
                lMHL = FtM(dir & "/" & sezon & "/ligaMHL.txt")
                obnovlig = False
                liga(lMHL, "Все")
                ComboBox2.Text = "Все"
            End If

            If File.Exists(dir & "/" & sezon & "/ploffMHL.txt") Then
                obnovpof = True
                poMHL = FtM(dir & "/" & sezon & "/ploffMHL.txt")
                obnovpof = False
                poff(poMHL, "Все")
            End If
        End If

        If lig = "HSM" Then


            If File.Exists(dir & "/" & sezon & "/gamesHSM.txt") Then

                obnovgam = True
                gHSM = FtM(dir & "/" & sezon & "/gamesHSM.txt")
                obnovgam = False
                igranadatu(gHSM, Format(Today.Date, "dd.MM.yyyy"))
                DateTimePicker1.Enabled = True
                Label2.Text = "состояние на " & tekdata
            End If

            If File.Exists(dir & "/" & sezon & "/ligaHSM.txt") Then

                obnovlig = True
                lHSM = FtM(dir & "/" & sezon & "/ligaHSM.txt")
                obnovlig = False
                liga(lHSM, "Все")
                ComboBox2.Text = "Все"
            End If

            If File.Exists(dir & "/" & sezon & "/ploffHSM.txt") Then
                obnovpof = True
                poHSM = FtM(dir & "/" & sezon & "/ploffHSM.txt")
                obnovpof = False
                poff(poHSM, "Все")
            End If
        End If

         
    End Sub
    ''' <summary>
    ''' Sends one request to the service under Gsite and closes its response; any exception is
    ''' swallowed, and Abort runs in Finally either way. obnov calls this before any download.
    ''' </summary>
    Private Function rabLisite() As Boolean
        Dim wrq As HttpWebRequest
        wrq = DirectCast(WebRequest.Create(Gsite & "/pub/666.php?jopa=wt"), HttpWebRequest)
        Try
            wrq.GetResponse.Close()
        Catch err As Exception
        Finally
            wrq.Abort()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Redraws standings for the current league using the filter text in ComboBox1; nothing happens
    ''' if vl is outside 1 to 5.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If vl = 1 Then liga(lKHL, ComboBox1.Text)
        If vl = 2 Then liga(lNHL, ComboBox1.Text)
        If vl = 3 Then liga(lVRL, ComboBox1.Text)
        If vl = 4 Then liga(lMHL, ComboBox1.Text)
        If vl = 5 Then liga(lHSM, ComboBox1.Text)
    End Sub

    ''' <summary>
    ''' Redraws games for the current league using ComboBox2's text.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If vl = 1 Then games(gKHL, ComboBox2.Text)
        If vl = 2 Then games(gNHL, ComboBox2.Text)
        If vl = 3 Then games(gVRL, ComboBox2.Text)
        If vl = 4 Then games(gMHL, ComboBox2.Text)
        If vl = 5 Then games(gHSM, ComboBox2.Text)

    End Sub

    ''' <summary>
    ''' Lists what changed in an update: goMas and loMas are the games and standings held before it,
    ''' gnMas and lnMas the ones loaded after it. Game rows are matched by index, so both games
    ''' tables must list games in the same order, and gnMas needs at least as many rows as goMas. For
    ''' each team found in both standings by column 0, it adds the old and new column 2 values
    ''' marked оч, then every changed game that has the team in column 1 or 2.
    ''' </summary>
    Private Sub delta(ByVal goMas As massiv, ByVal gnMas As massiv, ByVal loMas As massiv, ByVal lnMas As massiv)

        Dim st As New statistica
        st.ListBox1.Items.Clear()

        Dim i, ii, iii As Integer
        ' Starts empty (UBound -1), so an update with no changed game still lists the standings.
        ' Each changed row adds one element. Example: changes in rows 4 and 9 give (0)=4, then a
        ' ReDim to 0..1 and (1)=9.
        Dim sostoyavshiesia(-1) As Integer
        For i = 0 To goMas.raz
            ' A game counts as changed when any of columns 3, 4 or 5 differs; Or evaluates all
            ' three comparisons.
            If goMas.mas(3, i) <> gnMas.mas(3, i) Or goMas.mas(4, i) <> gnMas.mas(4, i) Or goMas.mas(5, i) <> gnMas.mas(5, i) Then
                Try
                    ReDim Preserve sostoyavshiesia(UBound(sostoyavshiesia) + 1)
                Catch err As Exception
                    ReDim Preserve sostoyavshiesia(0)
                End Try

                sostoyavshiesia(UBound(sostoyavshiesia)) = i
            End If
        Next

        For i = 0 To loMas.raz
            For ii = 0 To lnMas.raz
                If loMas.mas(0, i) = lnMas.mas(0, ii) Then
                    st.ListBox1.Items.Add("    " & loMas.mas(0, i) & " " & loMas.mas(2, i) & "оч-" & lnMas.mas(2, ii) & "оч")
                    For iii = 0 To UBound(sostoyavshiesia)
                        If gnMas.mas(1, sostoyavshiesia(iii)) = loMas.mas(0, i) Or gnMas.mas(2, sostoyavshiesia(iii)) = loMas.mas(0, i) Then
                            st.ListBox1.Items.Add(gnMas.mas(1, sostoyavshiesia(iii)) & "-" & gnMas.mas(2, sostoyavshiesia(iii)) & " " & gnMas.mas(3, sostoyavshiesia(iii)) & "-" & gnMas.mas(4, sostoyavshiesia(iii)) & " " & gnMas.mas(5, sostoyavshiesia(iii)))
                        End If
                    Next
                    ' Stops at the first matching team in the new standings, so each old team is
                    ' printed at most once.
                    Exit For
                End If
            Next
        Next

        st.Text = "Состоявшиеся игры"
        st.MenuItem2.Enabled = False

        ' Font size 7 for the list; the face and style are kept.
        st.ListBox1.Font = New System.Drawing.Font(st.ListBox1.Font.Name, 7, st.ListBox1.Font.Style)


        ' The dialog opens only when at least one line was added.
        If st.ListBox1.Items.Count <> 0 Then st.ShowDialog()

    End Sub
    ''' <summary>
    ''' Updates the current league. It keeps references to the loaded games and standings, downloads
    ''' and unpacks the three season files, reloads them through vid, and then calls delta with the
    ''' kept and reloaded tables.
    ''' </summary>
    Private Sub obnov()

        Dim m As massiv
        Dim ml As massiv


        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
        Dim liga As String = ""

        ' vl 1 leaves liga empty, so the names become games.txt and liga.txt, which are the KHL
        ' names FileToScr uses; vl 2 gives gamesNHL.txt.
        If vl = 2 Then liga = "NHL"
        If vl = 3 Then liga = "VRL"
        If vl = 4 Then liga = "MHL"
        If vl = 5 Then liga = "HSM"

        Dim est As Boolean = False
        ' The comparison runs only when both the games and standings text files already exist; the
        ' playoff file is not required.
        If File.Exists(dir & "/" & sezon & "/games" & liga & ".txt") And File.Exists(dir & "/" & sezon & "/liga" & liga & ".txt") Then est = True

        If est = True Then
            ' These references are taken before vid reloads the fields, so m and ml carry the
            ' pre-update tables into delta.
            If vl = 1 Then
                m = gKHL
                ml = lKHL
            End If
            If vl = 2 Then
                m = gNHL
                ml = lNHL
            End If
            If vl = 3 Then
                m = gVRL
                ml = lVRL
            End If
            If vl = 4 Then
                m = gMHL
                ml = lMHL
            End If
            If vl = 5 Then
                m = gHSM
                ml = lHSM
            End If

        End If



        If rabLisite() Then
            ' And does not short-circuit, so all three downloads are tried even if one fails, and
            ' all three must succeed to go on. Each file from Gsite/wt/sezon is saved under the
            ' same name in dir/sezon.
            If DownloadFile(Gsite & "/wt/" & sezon & "/games" & liga & ".gz", dir & "/" & sezon & "/games" & liga & ".gz") And DownloadFile(Gsite & "/wt/" & sezon & "/liga" & liga & ".gz", dir & "/" & sezon & "/liga" & liga & ".gz") And DownloadFile(Gsite & "/wt/" & sezon & "/ploff" & liga & ".gz", dir & "/" & sezon & "/ploff" & liga & ".gz") Then


                ' The reload through vid happens only when all three archives unpack.
                If GZipDecompress(dir & "/" & sezon & "/games" & liga & ".gz") And GZipDecompress(dir & "/" & sezon & "/liga" & liga & ".gz") And GZipDecompress(dir & "/" & sezon & "/ploff" & liga & ".gz") Then
                    vid(vl)
                Else
                    MsgBox("Файлы обновления некорректы")
                End If

            Else
                MsgBox("Обновление не прошло")
            End If
        Else
            MsgBox("Сервис временно недоступен")

        End If

        ' delta runs whether or not the update succeeded; any exception it raises is swallowed by
        ' the bare Catch.
        If est = True Then
            Try
                If vl = 1 Then
                    delta(m, gKHL, ml, lKHL)
                End If
                If vl = 2 Then
                    delta(m, gNHL, ml, lNHL)
                End If
                If vl = 3 Then
                    delta(m, gVRL, ml, lVRL)
                End If
                If vl = 4 Then
                    delta(m, gMHL, ml, lMHL)
                End If
                If vl = 5 Then
                    delta(m, gHSM, ml, lHSM)
                End If

            Catch
            Finally
                ' The kept tables are shrunk to one cell once the comparison ends, whether or not
                ' it threw.
                ReDim m.mas(0, 0)
                ReDim ml.mas(0, 0)

            End Try
        End If
        Cursor.Current = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub imgtoscr()

        ' The image at index vl - 1 is shown, so vl 1 shows image 0; vl must be at least 1 and
        ' within the image count.
        PictureBox1.Image = ImageList1.Images(vl - 1)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Switches the display to league v: empties every list and combo, sets vl, the image and the
    ''' single checked menu item, and then loads that league's files. If loading throws, the
    ''' league's three text files are deleted and the user is told that an update is needed. The
    ''' next vid then finds no files, and the views stay empty until obnov runs.
    ''' </summary>
    Private Sub vid(ByVal v As Integer)
        ListView1.Items.Clear()
        ListBox1.Items.Clear()
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ' vl must be set before imgtoscr, which reads it for the image index.
        vl = v

        imgtoscr()


        'очистка меюшки
        MenuItem5.Checked = False
        MenuItem6.Checked = False
        MenuItem8.Checked = False
        MenuItem10.Checked = False
        MenuItem15.Checked = False

        Select Case v
            Case 1
                MenuItem5.Checked = True
            Case 2
                MenuItem6.Checked = True
            Case 3
                MenuItem8.Checked = True
            Case 4
                MenuItem10.Checked = True
            Case 5
                MenuItem15.Checked = True
        End Select

        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()


        If v = 1 Then
            Try
                FileToScr("KHL")
            Catch err As Exception
                ' File.Delete does not throw for a missing file, so all three deletes run even if
                ' some of the files never existed.
                File.Delete(dir & "/" & sezon & "/games.txt")
                File.Delete(dir & "/" & sezon & "/liga.txt")
                File.Delete(dir & "/" & sezon & "/ploff.txt")
                MsgBox("Требуется обновление")
            End Try
        End If

        If v = 2 Then
            Try
                FileToScr("NHL")
            Catch err As Exception
                File.Delete(dir & "/" & sezon & "/gamesNHL.txt")
                File.Delete(dir & "/" & sezon & "/ligaNHL.txt")
                File.Delete(dir & "/" & sezon & "/ploffNHL.txt")
                MsgBox("Требуется обновление")
            End Try
        End If

        If v = 3 Then
            Try
                FileToScr("VRL")
            Catch err As Exception
                File.Delete(dir & "/" & sezon & "/gamesVRL.txt")
                File.Delete(dir & "/" & sezon & "/ligaVRL.txt")
                File.Delete(dir & "/" & sezon & "/ploffVRL.txt")
                MsgBox("Требуется обновление")
            End Try
        End If

        If v = 4 Then
            Try
                FileToScr("MHL")
            Catch err As Exception
                File.Delete(dir & "/" & sezon & "/gamesMHL.txt")
                File.Delete(dir & "/" & sezon & "/ligaMHL.txt")
                File.Delete(dir & "/" & sezon & "/ploffMHL.txt")
                MsgBox("Требуется обновление")
            End Try
        End If

        If v = 5 Then
            Try
                FileToScr("HSM")
            Catch err As Exception
                File.Delete(dir & "/" & sezon & "/gamesHSM.txt")
                File.Delete(dir & "/" & sezon & "/ligaHSM.txt")
                File.Delete(dir & "/" & sezon & "/ploffHSM.txt")
                MsgBox("Требуется обновление")
            End Try
        End If

        Cursor.Current = Cursors.Default
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Shows league 1, KHL; MenuItem5 is the item that vid checks for v = 1.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        vid(1)
    End Sub

    ''' <summary>
    ''' Shows league 2, NHL, and checks MenuItem6.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        vid(2)
    End Sub


End Class
