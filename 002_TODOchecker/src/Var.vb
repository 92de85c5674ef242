''' <summary>
''' The version dialog: the donation or home page text and its button, the version information,
''' and the introduction mail to a friend. The licence controls stay hidden (todomain_Load).
''' </summary>
Public Class Var

    Private Sub Var_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        If Japan_flg Then
            ListView1.Items.Add("ソフトウェア名").SubItems.Add(MSG.Title)
            ListView1.Items.Add("バージョン").SubItems.Add(My.Application.Info.Version.ToString)
            ListView1.Items.Add("更新日").SubItems.Add(MSG.Update_Day)
            ListView1.Items.Add("作者").SubItems.Add(MSG.Auther)
            ListView1.Items.Add("連絡先").SubItems.Add(MSG.MailtoAdress)
        Else
            ListView1.Items.Add("Software").SubItems.Add(MSG.Title)
            ListView1.Items.Add("Version").SubItems.Add(My.Application.Info.Version.ToString)
            ListView1.Items.Add("Updated date").SubItems.Add(MSG.Update_Day)
            ListView1.Items.Add("Author").SubItems.Add(MSG.Auther)
            ListView1.Items.Add("Contact").SubItems.Add(MSG.MailtoAdress)
        End If
    End Sub

    'ホームページ・寄付
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Process.Start(MSG.URL_donation)
    End Sub

    '紹介メールの送信
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Sbaloon.Send_mail(TextBox4.Text, User_N & MSG.VMSG7, TextBox3.Text & MSG.VMSG8) Then
            MsgBox(MSG.VMSG5, MsgBoxStyle.Information, MSG.Info)
        End If
    End Sub

End Class
