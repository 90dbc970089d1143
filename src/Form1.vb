Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem


#Region " Обновление программы "

    ''' <summary>
    ''' Unpacks a gzip file next to itself and always deletes the source afterwards, whether or not
    ''' decompression succeeded, so a failed update leaves neither file; returns True only if every
    ''' step in the Try block completed.
    ''' </summary>
    Public Function GZipDecompress(ByVal filename As String) As Boolean
        Dim stream As IO.FileStream
        Dim FileOpen As IO.FileStream
        Try

            Dim bytInput As Byte()

            'read bytes for Dezipping.
            Dim zipStream As New IO.MemoryStream()
            ' The whole compressed file is copied into memory first so the file handle can be
            ' closed before decompression starts.
            stream = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.Read)
            ReDim bytInput(CInt(stream.Length - 1))
            stream.Read(bytInput, 0, bytInput.Length)
            zipStream.Write(bytInput, 0, bytInput.Length)
            stream.Close()
            zipStream.Position = 0

            'Create Gzip Object & read zipped Bytes.
            Dim offset As Integer
            Dim Gzstream As New IO.Compression.GZipStream(zipStream, IO.Compression.CompressionMode.Decompress)
            ' The output buffer starts at twenty times the compressed length plus one byte and doubles
            ' whenever the next read might not fit; the whole decompressed result is held here
            ' before being written.
            Dim tmpByte(bytInput.Length * 20) As Byte

            'open file to write the decompressed data
            FileOpen = New IO.FileStream(Mid(filename, 1, Len(filename) - 2) & "txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
            'Writing the decompressed Byte in the file
            offset = 0
            Do
                ' Reads up to 100 bytes per pass, appending at offset, until the stream reports
                ' zero bytes, which marks the end of the data.
                If offset + 100 > tmpByte.Length Then ReDim Preserve tmpByte(tmpByte.Length * 2)
                Dim bytesRead As Integer = Gzstream.Read(tmpByte, offset, 100)
                If bytesRead = 0 Then
                    Exit Do
                End If
                offset += bytesRead
            Loop

            FileOpen.Write(tmpByte, 0, offset)
            Gzstream.Close()
            FileOpen.Close()
            zipStream.Close()
            GZipDecompress = True
        Catch ex As Exception
            If FileOpen IsNot Nothing Then FileOpen.Close()
            GZipDecompress = False
        End Try
        IO.File.Delete(filename)
    End Function

    'MY API/Windows CE-APIs start

    Public Function DownloadFile(ByVal FromPathName As String, ByVal ToPathName As String)
        ' The Windows URLDownloadToFile call returns zero on success, so any other result is
        ' reported as False.
        If URLDownloadToFile(0, FromPathName, ToPathName, 0, 0) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Windows CE has no urlmon: an HTTP download to the file, 0 on success, 1 on any failure.
    Private Function URLDownloadToFile(ByVal pCaller As Integer, ByVal szURL As String, ByVal szFileName As String, ByVal dwReserved As Integer, ByVal lpfnCB As Integer) As Integer
        Try
            Using wc As New System.Net.WebClient()
                wc.DownloadFile(szURL, szFileName)
            End Using
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function
    'MY API/Windows CE-APIs Ende

#End Region

    ''' <summary>
    ''' Returns True only when d1 is strictly later than d2; both are expected as "dd.MM.yyyy" and
    ''' compared year, then month, then day, e.g. "05.03.2014" against "28.02.2014" gives equal
    ''' years, month 3 &gt; 2, so True; equal dates give False.
    ''' </summary>
    Private Function srdate(ByVal d1 As String, ByVal d2 As String) As Boolean
        Dim dd1, dd2, mm1, mm2, gg1, gg2 As Integer

        dd1 = Val(Mid(d1, 1, 2))
        dd2 = Val(Mid(d2, 1, 2))

        mm1 = Val(Mid(d1, 4, 2))
        mm2 = Val(Mid(d2, 4, 2))

        gg1 = Val(Mid(d1, 7, 4))
        gg2 = Val(Mid(d2, 7, 4))

        Dim sravn As Boolean = False
        If gg1 > gg2 Then sravn = True
        If (gg1 = gg2) And (mm1 > mm2) Then sravn = True
        If (gg1 = gg2) And (mm1 = mm2) And (dd1 > dd2) Then sravn = True

        Return sravn

    End Function

    ''' <summary>
    ''' Fills ListBox1 with the games on date gd and, in the same pass, sets tekdata to the latest
    ''' date that has a non-zero score, starting from the first row's date.
    ''' </summary>
    Private Sub igranadatu(ByVal gamM As massiv, ByVal gd As String)
        tekdata = gamM.mas(0, 0)
        ListBox1.Items.Clear()
        Dim s As Integer
        Dim st, scet As String

        For s = 0 To gamM.raz
            ' A score of 0 and 0 is treated as a game not yet played, so such rows never advance
            ' tekdata.
            If srdate(gamM.mas(0, s), tekdata) And ((gamM.mas(3, s) <> "0") Or (gamM.mas(4, s) <> "0")) Then tekdata = gamM.mas(0, s)


            If gamM.mas(0, s) = (gd) Then
                scet = gamM.mas(3, s) & " - " & gamM.mas(4, s)

                ' Unplayed games show no score instead of "0 - 0".
                If (gamM.mas(3, s) = "0") And (gamM.mas(4, s) = "0") Then scet = ""
                st = gamM.mas(1, s) & " - " & gamM.mas(2, s) & " " & scet & " " & gamM.mas(5, s)


                ListBox1.Items.Add(st)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows standings filtered by conference or division; only the "Все" call rebuilds both filter
    ''' combos, so it must run before any filtered call.
    ''' </summary>
    Private Sub liga(ByVal gamM As massiv, ByVal diviz As String)
        If diviz = "Все" Then
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("Все")
            If (vl = 1) Or (vl = 2) Then
                ComboBox1.Items.Add("Восточная")
                ComboBox1.Items.Add("Западная")
            End If
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("Все")
        End If
        ListView1.Items.Clear()

        Dim s, k As Integer
        Dim IsAdd As Boolean

        ListView1.View = View.Details
        Dim lvi As ListViewItem

        ' For leagues 1 and 2 a conference name is mapped to its division names joined together,
        ' so the InStr test below matches any row whose division (column 5) is a substring of that
        ' joined text.
        If (vl = 1) And (diviz = "Восточная") Then diviz = "ХарламоваЧернышева"
        If (vl = 1) And (diviz = "Западная") Then diviz = "БоброваТарасова"
        If (vl = 2) And (diviz = "Восточная") Then diviz = "АтлантическийСеверо-ВосточныйЮго-Восточный"
        If (vl = 2) And (diviz = "Западная") Then diviz = "Северо-ЗападныйТихоокеанскийЦентральный"

        Dim j As Integer = 0
        For s = 0 To gamM.raz
            If (InStr(diviz, gamM.mas(5, s)) <> 0) Or (diviz = "Все") Then

                ' vv chooses the layout: 1 shows columns 0 to 4 as plain values, 2 shows pairs
                ' 6/7, 8/9 and 10/11 and relabels headers 3 to 5.
                If vv = 1 Then
                    ListView1.Columns(3).Text = "о"
                    ListView1.Columns(4).Text = "з"
                    ListView1.Columns(5).Text = "п"
                    ' j counts only matching rows, so the first column is the rank within the
                    ' filter; Str adds a leading space for positive numbers.
                    lvi = New ListViewItem(Str(j + 1))
                    lvi.SubItems.Add(gamM.mas(0, s))
                    lvi.SubItems.Add(gamM.mas(1, s))
                    lvi.SubItems.Add(gamM.mas(2, s))
                    lvi.SubItems.Add(gamM.mas(3, s))
                    lvi.SubItems.Add(gamM.mas(4, s))
                    ListView1.Items.Add(lvi)
                End If
                If vv = 2 Then
                    ListView1.Columns(3).Text = "ов"
                    ListView1.Columns(4).Text = "от"
                    ListView1.Columns(5).Text = "б"

                    lvi = New ListViewItem(Str(j + 1))
                    lvi.SubItems.Add(gamM.mas(0, s))
                    lvi.SubItems.Add(gamM.mas(1, s))
                    lvi.SubItems.Add(gamM.mas(6, s) + "/" + gamM.mas(7, s))
                    lvi.SubItems.Add(gamM.mas(8, s) + "/" + gamM.mas(9, s))

                    lvi.SubItems.Add(gamM.mas(10, s) + "/" + gamM.mas(11, s))

                    ListView1.Items.Add(lvi)

                End If
                j = j + 1
            End If

            If diviz = "Все" Then
                IsAdd = True
                ' Every team name goes into ComboBox2, while ComboBox1 receives each division only
                ' once, checked against all entries already present.
                ComboBox2.Items.Add(gamM.mas(0, s))
                For k = 0 To ComboBox1.Items.Count - 1
                    If ComboBox1.Items.Item(k) = gamM.mas(5, s) Then IsAdd = False
                Next
                If IsAdd = True Then
                    ComboBox1.Items.Add(gamM.mas(5, s))
                End If
            End If
        Next
        ComboBox1.Enabled = True
        ComboBox2.Enabled = True
    End Sub

    ''' <summary>
    ''' Lists every game where kom is the home team (column 1) or the away team (column 2), or all
    ''' games for "Все", with the date prefixed to each line.
    ''' </summary>
    Private Sub games(ByVal gameM As massiv, ByVal kom As String)
        ListBox2.Items.Clear()
        Dim s As Integer
        Dim st, scet As String


        For s = 0 To gameM.raz
            If (gameM.mas(1, s) = kom) Or (gameM.mas(2, s) = kom) Or (kom = "Все") Then
                scet = gameM.mas(3, s) & " - " & gameM.mas(4, s)
                If (gameM.mas(3, s) = "0") And (gameM.mas(4, s) = "0") Then scet = ""
                st = gameM.mas(0, s) & " " & gameM.mas(1, s) & " - " & gameM.mas(2, s) & " " & scet & " " & gameM.mas(5, s)

                ListBox2.Items.Add(st)
            End If

        Next
    End Sub


    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Dim ds As String
        ' The date is formatted as "dd.MM.yyyy" so it compares as plain text with column 0 of the
        ' game data.
        ds = Format(DateTimePicker1.Value, "dd.MM.yyyy")

        ' vl selects which league's game data is shown; values outside 1 to 5 leave the list
        ' unchanged.
        If vl = 1 Then igranadatu(gKHL, ds)
        If vl = 2 Then igranadatu(gNHL, ds)
        If vl = 3 Then igranadatu(gVRL, ds)
        If vl = 4 Then igranadatu(gMHL, ds)
        If vl = 5 Then igranadatu(gHSM, ds)
    End Sub

    ''' <summary>
    ''' Reads a comma-separated file into a massiv whose first index is the column and second is the
    ''' row; the column count is fixed by the commas in the first line.
    ''' </summary>
    Public Function FtM(ByVal FName As String) As massiv

        Using sr As System.IO.StreamReader = _
 System.IO.File.OpenText(FName)

            Dim iii As Integer
            Dim s As String = sr.ReadLine
            Dim i, ij As Integer
            Dim ia As Integer = -1
            Dim stok As Integer = 0
            For iii = 0 To Len(s) - 1
                If s(iii) = "," Then stok = stok + 1
            Next
            Do
                i = 0
                ia = ia + 1
                ij = 1
                ' ReDim Preserve can only grow the last dimension, which is why rows are the
                ' second index and the array grows one row per line.
                ReDim Preserve FtM.mas(stok, ia)
                For iii = 0 To Len(s) - 1
                    If s(iii) = "," Then
                        ' A field runs from ij up to the comma, e.g. in "A,B,3" the comma at index
                        ' 3 with ij = 3 gives Mid(s, 3, 1) = "B" and ij becomes 5.
                        FtM.mas(i, ia) = Trim(Mid(s, ij, iii - ij + 1))
                        ' And binds tighter than Or, so a field is renamed when it is column 0
                        ' under obnovlig, column 1 or 2 under obnovgam, or column 2 or 3 under
                        ' obnovpof; only fields followed by a comma reach this test.
                        If (i = 0) And (obnovlig) Or (obnovgam) And ((i = 1) Or (i = 2)) Or (obnovpof) And ((i = 2) Or (i = 3)) Then
                            FtM.mas(i, ia) = zam_nam(FtM.mas(i, ia))
                        End If
                        i = i + 1
                        ij = iii + 2
                    End If

                Next
                ' After the For loop iii equals Len(s), so for "A,B,3" this takes Mid(s, 5, 2),
                ' which Mid clamps to "3".
                FtM.mas(i, ia) = Trim(Mid(s, ij, iii - ij + 2))
                s = sr.ReadLine
            Loop Until s Is Nothing
            ' raz holds the last row index, so callers loop from 0 to raz inclusive.
            FtM.raz = ia
        End Using

    End Function

    ''' <summary>
    ''' Looks up a value named after the team under the Software key of the local machine and
    ''' returns it as the new name, or the original name when no such value or key exists; the
    ''' key is opened read-only and closed again.
    ''' </summary>
    Public Function zam_nam(ByVal kname As String) As String
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim regKey1 As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.LocalMachine
        regKey1 = regKey.OpenSubKey("Software\symevio\wt")
        If regKey1 Is Nothing Then Return kname
        zam_nam = regKey1.GetValue(kname, kname)
        regKey1.Flush()
        regKey.Flush()
        regKey1.Close()
    End Function

    ''' <summary>
    ''' Lists playoff series, all or for one round (column 1), and adds each newly seen round to
    ''' ComboBox4 without clearing it, so rounds from earlier calls stay listed.
    ''' </summary>
    Public Function poff(ByVal mass As massiv, ByVal raund As String)
        ListBox3.Items.Clear()
        If ComboBox4.Items.Count = 0 Then ComboBox4.Items.Add("Все")
        Dim IsAdd As Boolean
        Dim i, j As Integer
        Dim st As String
        For i = 0 To mass.raz
            IsAdd = True
            For j = 0 To ComboBox4.Items.Count - 1
                If ComboBox4.Items.Item(j) = mass.mas(1, i) Then IsAdd = False
            Next
            If IsAdd = True Then ComboBox4.Items.Add(mass.mas(1, i))
            If raund = "Все" Then

                ' Each line shows column 0, the two teams from columns 2 and 3, the score from
                ' columns 4 and 5, column 6, and columns 7 and 8 in brackets.
                st = mass.mas(0, i) & " " & mass.mas(2, i) & " - " & mass.mas(3, i) & " " & mass.mas(4, i) & "-" & mass.mas(5, i) & " " & mass.mas(6, i) & " (" & mass.mas(7, i) & "-" & mass.mas(8, i) & ")"
                ListBox3.Items.Add(st)

            Else
                If mass.mas(1, i) = raund Then
                    st = mass.mas(0, i) & " " & mass.mas(2, i) & " - " & mass.mas(3, i) & " " & mass.mas(4, i) & "-" & mass.mas(5, i) & " " & mass.mas(6, i) & " (" & mass.mas(7, i) & "-" & mass.mas(8, i) & ")"
                    ListBox3.Items.Add(st)
                End If

            End If
        Next
    End Function

End Class
