Imports System.Reflection

''' <summary>
''' Starts Form1 as the program does, on a registry key and a data folder made for the test, and
''' answers what it opens: a message box with Yes (its text goes to Said), a statistica dialog
''' with StatAnswer (its lines go to Said), a file dialog with its accept button.
''' </summary>
Public Class App
    Implements IDisposable

    Public Shared ReadOnly Day As String = Format(Today, "dd.MM.yyyy")
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "wt-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Said As New List(Of String)
    Public StatAnswer As DialogResult = DialogResult.OK
    Public Form As Form1
    Private WithEvents Closer As New Timer With {.Interval = 30}

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "wt-registry"))
    End Sub

    Public Shared Function Key() As RegistryKey
        Return Registry.LocalMachine.CreateSubKey("Software\symevio\wt")
    End Function

    ''' <summary>Name, value pairs of settings; dir is the test's folder.</summary>
    Public Sub New(ParamArray settings() As String)
        Registry.LocalMachine.CreateSubKey("Software").DeleteSubKeyTree("symevio", False)
        Key().SetValue("dir", Dir)
        For i = 0 To settings.Length - 1 Step 2
            Key().SetValue(settings(i), settings(i + 1))
        Next
        Directory.CreateDirectory(Path.Combine(Dir, "2010-2011"))
    End Sub

    ''' <summary>Writes a data file under Dir, e.g. "2010-2011/games.txt".</summary>
    Public Sub Write(ByVal name As String, ByVal ParamArray lines() As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Dir, name)))
        File.WriteAllLines(Path.Combine(Dir, name), lines)
    End Sub

    ''' <summary>A league's three files in folder (suffix "" is the KHL): two games today (one not played), one earlier.</summary>
    Public Sub League(Optional ByVal folder As String = "2010-2011", Optional ByVal suffix As String = "", Optional ByVal cska As String = "3")
        Write(folder & "/games" & suffix & ".txt", "14.12.2026,ЦСКА,СКА," & cska & ",2,ОТ", Day & ",Ак Барс,Салават Юлаев,0,0,", Day & ",СКА,Ак Барс,1,4,")
        Write(folder & "/liga" & suffix & ".txt", "СКА,30,60,90,50,Боброва,20,5,3,2,0,0", "ЦСКА,30,55,80,60,Тарасова,18,4,4,3,1,0", _
              "Ак Барс,30,50,85,70,Харламова,16,5,5,2,2,0", "Салават Юлаев,30,45,70,70,Чернышева,15,3,3,6,3,0")
        Write(folder & "/ploff" & suffix & ".txt", "01.03.2011,1/4,СКА,ЦСКА,2,1,,3,2", "02.03.2011,1/2,Ак Барс,Салават Юлаев,0,1,,1,2")
    End Sub

    ''' <summary>Starts the stand-in server on a free port, serving Dir/srv, and points gsite at it.</summary>
    Public Sub Serve()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim t As New Threading.Thread(Sub() Stubs.Server.Main({CStr(port), Path.Combine(Dir, "srv")})) With {.IsBackground = True}
        t.Start()
        Key().SetValue("gsite", "http://127.0.0.1:" & port)
        For i = 1 To 100
            Try
                Using w As New Net.WebClient()
                    w.DownloadString("http://127.0.0.1:" & port & "/pub/666.php")
                End Using
                Exit For
            Catch ex As Net.WebException
                Threading.Thread.Sleep(50)
            End Try
        Next
    End Sub

    Public Function Start() As Form1
        Form = New Form1
        Closer.Start()
        Form.Show()
        Return Form
    End Function

    Public Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
    End Function

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Visible Then Continue For
            If TypeOf f Is statistica Then
                Dim st = DirectCast(f, statistica)
                Said.Add(String.Join(vbLf, Items(st.ListBox1)))
                If StatAnswer = DialogResult.OK Then st.MenuItem1.PerformClick() Else st.MenuItem2.PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Said.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = DialogResult.Yes
            ElseIf f.Modal Then
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Dispose()
        If Form IsNot Nothing Then Form.Dispose()
        Directory.Delete(Dir, True)
    End Sub
End Class
