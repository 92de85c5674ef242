' Converts strings and dates for SQL text and display: apostrophe quoting, newline and comma
' replacement, and yyyymmdd integer dates.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Module text_cheng
Public Function Cheng(ByRef data As String) As String

    If data = "" Then
        Return "''"
    Else
        ' ByRef, so the caller's string is changed too.
        data = ApsCheng(data)
        Return "'" & data & "'"
    End If

End Function


Public Function VbCrLfCheng(ByRef data As String) As String
    data = Replace(data, vbCrLf, "  ")
    VbCrLfCheng = Replace(data, ",", ";")
End Function

Public Function VbCrLfChengb(ByRef data As String) As String
    VbCrLfChengb = Replace(data, vbCrLf, vbCrLf & "  ")
End Function

Public Function ApsCheng(ByRef data As String) As String
    ApsCheng = Replace(data, "'", "''")
End Function

Public Function IChengS(ByVal Changdate As Integer) As String
    ' Expects eight digits; for example 12345678 gives "1234/56/78".
    IChengS = Left(Changdate, 4) & "/" & Mid(Changdate, 5, 2) & "/" & Right(Changdate, 2)
End Function

Public Function DChengI(ByVal Changstring As DateTime) As Integer
    ' Month and day are zero-padded, so the integer always reads as yyyymmdd.
    DChengI = CInt(Changstring.Year & Format(Changstring.Month, "00") & Format(Changstring.Day, "00"))
End Function
End Module
