' Tests whether a file can be opened: ChkFileName returns 1 if opening it to read or append fails
' with error 5 or 75, else 0.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Module file_hantei

Public Function ChkFileName(ByRef FileName As String) As Integer

    ' code=1 がシステムファイル /code=0 がユーザファイル
    ChkFileName = 0

    On Error GoTo ChkError1

    FileOpen(1, FileName, OpenMode.Input, OpenAccess.Read)
    FileClose(1)
    FileOpen(1, FileName, OpenMode.Append, OpenAccess.Write)

    On Error GoTo 0  'エラートラップを解除

' Success also falls through here with Err.Number 0, reaching the close below.
ChkError1:

    Select Case Err.Number
        Case 5, 75
            ChkFileName = 1  'システムファイル
            Exit Function
    End Select

    FileClose(1)

End Function
End Module
