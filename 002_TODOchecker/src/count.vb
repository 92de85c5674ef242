Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Module count
Function CountN(ByRef objNo As Integer) As Integer
    todomain.CDB_connect()
    ' ByRef, so the caller's variable also ends up 14 higher.
    objNo = objNo + 14
    Csql = "select status_value from todo_status where status_id=" & objNo
    Ccm.CommandText = Csql

    Crs = Ccm.ExecuteReader

    Crs.Read()

    CountN = CInt(Crs.Item(0))
    New_nodeKey = "node" & Crs.Item(0)
    Csql2 = "update todo_status set status_value=" & Crs.Item(0) + 1 & " where status_id=" & objNo
    Ccm2.CommandText = Csql2
    Ccm2.ExecuteNonQuery()
    Crs.Close()
    Ccn.Close()

End Function
End Module
