''' <summary>
''' A table read by FtM: mas(column, row), with raz the last row index.
''' </summary>
Public Structure massiv
    Public mas(,) As String
    Public raz As Integer
End Structure

''' <summary>
''' The settings that Form1_Load reads from HKLM\Software\symevio\wt.
''' </summary>
Public Structure opcii
    Public autoobnov As Integer
    Public vseligi As Integer
    Public liganazapusk As Integer
    Public statistika As Integer
    Public khl As Integer
    Public nhl As Integer
    Public vrl As Integer
    Public mhl As Integer
    Public hsm As Integer
    Public wm5 As Integer
    Public shs As Integer
    Public sezon As Integer
    Public razmer As Integer
    Public dir As String
End Structure
