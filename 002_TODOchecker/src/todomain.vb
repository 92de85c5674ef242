' Declares a Windows Forms form class whose fields are shared state for its other partial parts,
' since Dim fields inside a class are private to the class, not to this file.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing until assigned, since no initializer appears here.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Dim New_File_Path As String '保存するファイル名(フルパス)を入れる
    Dim New_Directory_Path As String
    Dim NodX As TreeNode
    Dim LItem As ListViewItem
    Dim DGItem As DataGridViewRow
    Dim DGCell As DataGridViewCell
    Dim Close_flg As Boolean
    Dim Sort_flg As Boolean
    Dim SelectDay As Date
    Dim NowT As Integer
    Dim Select_B As Integer
    Dim Select_BK As String
    Dim draggedNode As TreeNode
    Dim Move_itemcode As Integer
    Dim Move_beforeday As Date
    Dim Move_etc As String
    Dim ty As Integer
    Dim tx As Integer
    Dim Select_D As Integer
    Dim H_wide As Integer
End Class
