' Holds the program's shared global state: four prefixed sets of OleDb connection, command, reader
' and SQL-string fields, plus mail, sticky-note, colour, balloon and help settings, and a row
' comparer for DataGridView sorting. Each set is used by its prefix; CountN, for instance, works
' only through Ccn, Ccm, Ccm2, Crs, Csql and Csql2, so each set can keep its own reader open. The
' user name, today's date and the screen size are captured once, when the module is first
' initialised.
Imports System.Globalization
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Module define
    Public OSMV As Integer
    Public Test_flg As Boolean = True
    Public Dac_flg As Boolean = False
    Public Win32LCheck_flg As Boolean = False
    Public StoreLcheck_flg As Boolean = False
    Public cn As New OleDbConnection
    Public cm As New OleDbCommand
    Public cm2 As New OleDbCommand
    Public rs As OleDbDataReader
    Public rs2 As OleDbDataReader
    Public sql As String
    Public sql2 As String
    Public Limit_test As Integer = 365
    Public _Store_Testrange_in_Days As Integer = 365
    Public Ncn As New OleDbConnection
    Public Ncm As New OleDbCommand
    Public Ncm2 As New OleDbCommand
    Public Nrs As OleDbDataReader
    Public Nrs2 As OleDbDataReader
    Public Nsql As String
    Public Nsql2 As String
    ''' <summary>
    ''' Set used by CountN, which reads through Ccm and writes through Ccm2 while Crs is still open,
    ''' then closes Ccn at the end.
    ''' </summary>
    Public Ccn As New OleDbConnection
    Public Ccm As New OleDbCommand
    Public Ccm2 As New OleDbCommand
    Public Crs As OleDbDataReader
    Public Crs2 As OleDbDataReader
    Public Csql As String
    Public Csql2 As String
    ''' <summary>
    ''' This set has commands and readers but no connection field of its own in this module.
    ''' </summary>
    Public Bcm As New OleDbCommand
    Public Bcm2 As New OleDbCommand
    Public Brs As OleDbDataReader
    Public Brs2 As OleDbDataReader
    Public Bsql As String
    Public Bsql2 As String
    Public Version As Integer
    Public TempS As String
    Public TempS2 As String
    ''' <summary>
    ''' Evaluated once when the module initialises, like TodayDay and Xp/Yp below; these
    ''' initialisers do not run again.
    ''' </summary>
    Public User_N As String = SystemInformation.UserName
    Public TodayDay As Date = Today
    Public F_color As String
    Public B_color As String
    Public TB_color As Integer
    Public TF_color As Integer
    Public Limit_color As Integer
    Public SLimit_color As Integer
    Public expT As Integer
    Public expTK As String
    Public expTT As String
    ''' <summary>
    ''' Set by CountN to "node" followed by the counter value it read.
    ''' </summary>
    Public New_nodeKey As String
    Public File_path As String
    Public Directory_path As String
    Public Temp_Directory_path As String
    Public Mail_timeout As Integer = 5000
    Public Help_flg As Boolean
    Public Baloon1_flg As Boolean
    Public Baloon2_flg As Boolean
    Public Baloon3_flg As Boolean
    Public Baloon4_flg As Boolean
    Public Baloon5_flg As Boolean
    Public Baloon6_flg As Boolean
    Public Baloon7_flg As Boolean
    Public Baloon8_flg As Boolean
    Public Fusen_vflg As Boolean
    Public Start_sflg As Boolean
    Public Finish_mflg As Boolean
    Public Fusen_tflg As Boolean
    Public B1 As Integer
    Public B2 As Integer
    Public B3 As Integer
    Public B4 As Integer
    Public B5 As Integer
    Public B6 As Integer
    Public Inverse As Integer = 0
    Public Sday As Integer
    Public erflg3 As Boolean
    Public Mail_smtp As String
    Public Mail_adress As String
    Public Mail_flg As Boolean
    Public Mail2_flg As Boolean
    Public Mail_port As String
    Public Mail_user As String
    Public Mail_password As String
    Public Fusen_flg As Boolean
    Public Fusen2_flg As Boolean
    Public Fusen3_flg As Integer
    Public Start_F As Boolean
    Public Lang_Auto As Boolean = True
    Public DDD1_flg As Boolean
    Public DDD2_flg As Boolean
    Public DDD3_flg As Boolean
    Public Japan_flg As Boolean
    Public CultureS As String
    ''' <summary>
    ''' Width and height of the primary screen's working area, which excludes the taskbar.
    ''' </summary>
    Public Xp As Integer = Screen.PrimaryScreen.WorkingArea.Width
    Public Yp As Integer = Screen.PrimaryScreen.WorkingArea.Height
    Public Fusen_visible As Integer = 100
    Public Rep_flg As Boolean
    Public Fusen_Dheight As Integer = 80
    Public Fusen_Dwidth As Integer = 270
    Public Font_Size As Integer = 9
    Public Empty_flg As Boolean
    Public Click_flg As Boolean
    Public S1 As Integer
    Public S2 As Integer
    Public S3 As Integer
    Public S4 As Integer
    Public S5 As Integer
    Public S6 As Integer
    Public S7 As Integer
    Public S8 As Integer
    Public S9 As Integer
    Public S10 As Integer
    Public AdminBtn_flg As Boolean = True
    Public SPlabelJ As String = "TODOChecker4"
    Public SPlabelE As String = "TODOChecker4"
    Public Help_Text As String
    Public Help_Text2 As String
    Public Help_Text3 As String
    Public Help_Text4 As String
    Public Help_Text5 As String
    Public Help_Text6 As String
    Public Help_TextA1 As String
    Public Help_TextA2 As String
    Public Help_TextA3 As String
    ''ソートのルールを定義するクラス
    Public Class CustomComparer
        Implements System.Collections.IComparer
        ''' <summary>
        ''' 1 for ascending, -1 for descending; multiplying the result by it flips the order.
        ''' </summary>
        Dim sOrder As Integer
        Dim comparer As System.Collections.Comparer
        Public Sub New(ByVal order As System.Windows.Forms.SortOrder)
            ' Any order other than Descending, including None, sorts ascending.
            sOrder = CType(IIf(order = SortOrder.Descending, -1, 1),
                           Integer)
            ' Culture-aware comparison, so string cells follow the current culture's ordering
            ' rules.
            comparer =
                New System.Collections.Comparer(
                    System.Globalization.CultureInfo.CurrentCulture)
        End Sub
        ''' <summary>
        ''' Orders rows by cell 2, then cell 3, then cell 6 on ties. Example: two rows equal in cell
        ''' 2 with cell 3 values 1 and 2 give -1, or 1 when descending. Arguments that are not
        ''' DataGridViewRow throw InvalidCastException.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) _
            As Integer _
            Implements System.Collections.IComparer.Compare
            Dim result As Integer = 0
            Dim i As System.Windows.Forms.DataGridViewRow =
                DirectCast(x, System.Windows.Forms.DataGridViewRow)
            Dim o As System.Windows.Forms.DataGridViewRow =
                DirectCast(y, System.Windows.Forms.DataGridViewRow)
            Dim j As Integer
            ' Runs exactly once; the loop only gives Exit For a way to stop at the first differing
            ' key.
            For j = 0 To 0

                '全体で換算
                result =
                    comparer.Compare(i.Cells(2).Value,
                                     o.Cells(2).Value)
                If result <> 0 Then Exit For
                result =
                    comparer.Compare(i.Cells(3).Value,
                                     o.Cells(3).Value)
                If result <> 0 Then Exit For
                result =
                    comparer.Compare(i.Cells(6).Value,
                                     o.Cells(6).Value)
                If result <> 0 Then Exit For

            Next
            ' Zero when all three keys are equal.
            Return result * sOrder
        End Function
    End Class
End Module
