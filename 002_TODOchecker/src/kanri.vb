Public Class kanri
    '初期設定
    Private Sub kanri_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Colors are kept as OLE color integers, so FromOle turns them into Color values; TextBox1
        ' is the sample for the main background and text colors.
        TextBox1.BackColor = ColorTranslator.FromOle(CInt(B_color))
        TextBox1.ForeColor = ColorTranslator.FromOle(CInt(F_color))
        CheckBox0.Checked = Help_flg
        CheckBox1.Checked = Baloon1_flg
        CheckBox2.Checked = Baloon2_flg
        CheckBox3.Checked = Baloon3_flg
        CheckBox4.Checked = Baloon4_flg
        CheckBox5.Checked = Baloon5_flg
        CheckBox6.Checked = Baloon6_flg
        CheckBox14.Checked = Baloon8_flg

        If TextBox9.Text = "" Or TextBox10.Text = "" Then
            CheckBox12.Enabled = False
            CheckBox13.Enabled = False
            Label6.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False
        End If
        ' Setting these raises CheckBox12_CheckedChanged, so a stored mail option that is on loads
        ' with the five mail text boxes locked.
        CheckBox12.Checked = Mail_flg
        CheckBox13.Checked = Mail2_flg
        TextBox9.Text = Mail_adress
        TextBox10.Text = Mail_smtp
        TextBox5.Text = Mail_port
        TextBox6.Text = Mail_user
        TextBox7.Text = Mail_password

        CheckBox15.Checked = Fusen_flg
        CheckBox16.Checked = Fusen2_flg


        CheckBox8.Checked = Baloon7_flg
        CheckBox9.Checked = Start_sflg
        CheckBox20.Checked = Finish_mflg

        '文字色
        TextBox2.BackColor = ColorTranslator.FromOle(TB_color)
        TextBox2.ForeColor = ColorTranslator.FromOle(TF_color)
        TextBox3.BackColor = ColorTranslator.FromOle(Limit_color)
        ' TextBox3 and TextBox4 take the same F_color text color as TextBox1, the same three boxes
        ' Button2 updates together.
        TextBox3.ForeColor = ColorTranslator.FromOle(CInt(F_color))
        TextBox4.BackColor = ColorTranslator.FromOle(SLimit_color)
        TextBox4.ForeColor = ColorTranslator.FromOle(CInt(F_color))

        CheckBox17.Checked = DDD1_flg
        CheckBox18.Checked = DDD2_flg
        CheckBox19.Checked = DDD3_flg
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if Font_Size lies outside the
        ' control's Minimum to Maximum range.
        NumericUpDown1.Value = Font_Size
        CheckBox7.Checked = Lang_Auto
        ' ComboBox2 holds a language code, and Button3 maps only the exact texts "JP" and "EN"
        ' back to Japan_flg.
        If Japan_flg = True Then
            ComboBox2.Text = "JP"
        Else
            ComboBox2.Text = "EN"
        End If

    End Sub

    '背景色
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        ' Only the sample box changes here; B_color is written in Button3. Cancel in the dialog
        ' keeps the current color.
        Dim ColorDialogResult As DialogResult = ColorDialog1.ShowDialog()
        If ColorDialogResult = System.Windows.Forms.DialogResult.OK Then
            TextBox1.BackColor = ColorDialog1.Color
        End If
    End Sub

    '文字色
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        Dim ColorDialogResult As DialogResult = ColorDialog1.ShowDialog()
        If ColorDialogResult = System.Windows.Forms.DialogResult.OK Then
            ' One text color is shared by the main sample and both limit samples, matching how the
            ' load handler fills them from F_color.
            TextBox1.ForeColor = ColorDialog1.Color
            TextBox3.ForeColor = ColorDialog1.Color
            TextBox4.ForeColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click
        Dim ColorDialogResult As DialogResult = ColorDialog1.ShowDialog()
        If ColorDialogResult = System.Windows.Forms.DialogResult.OK Then
            ' Background of the TextBox2 sample, stored as TB_color on register.
            TextBox2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button10.Click
        Dim ColorDialogResult As DialogResult = ColorDialog1.ShowDialog()
        If ColorDialogResult = System.Windows.Forms.DialogResult.OK Then
            ' Text color of the TextBox2 sample, stored as TF_color on register.
            TextBox2.ForeColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button11.Click
        Dim ColorDialogResult As DialogResult = ColorDialog1.ShowDialog()
        If ColorDialogResult = System.Windows.Forms.DialogResult.OK Then
            ' Background of the TextBox3 sample, stored as Limit_color on register.
            TextBox3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button12.Click
        Dim ColorDialogResult As DialogResult = ColorDialog1.ShowDialog()
        If ColorDialogResult = System.Windows.Forms.DialogResult.OK Then
            ' Background of the TextBox4 sample, stored as SLimit_color on register.
            TextBox4.BackColor = ColorDialog1.Color
        End If
    End Sub

    '登録
    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        Dim ret As Integer
        ' Cancel leaves every setting and the form unchanged.
        ret = MsgBox(MSG.KMSG1, MsgBoxStyle.OkCancel, MSG.Info)
        If ret = MsgBoxResult.Ok Then
            '文字色
            B_color = ColorTranslator.ToOle(TextBox1.BackColor)
            F_color = ColorTranslator.ToOle(TextBox1.ForeColor)
            Help_flg = CheckBox0.Checked

            Baloon1_flg = CheckBox1.Checked
            Baloon2_flg = CheckBox2.Checked
            Baloon3_flg = CheckBox3.Checked
            Baloon4_flg = CheckBox4.Checked
            Baloon5_flg = CheckBox5.Checked
            Baloon6_flg = CheckBox6.Checked
            Baloon8_flg = CheckBox14.Checked
            Baloon7_flg = CheckBox8.Checked
            Start_sflg = CheckBox9.Checked
            Finish_mflg = CheckBox20.Checked

            Mail_adress = TextBox9.Text
            Mail_smtp = TextBox10.Text
            Mail_flg = CheckBox12.Checked
            Mail2_flg = CheckBox13.Checked
            Mail_port = TextBox5.Text
            Mail_user = TextBox6.Text
            Mail_password = TextBox7.Text

            Fusen_flg = CheckBox15.Checked
            Fusen2_flg = CheckBox16.Checked

            ' The CStr and CInt round trip yields the same integer ToOle returned, for example
            ' &HFF8000 becomes "16744448" and then 16744448 again.
            TB_color = CInt(CStr(ColorTranslator.ToOle(TextBox2.BackColor)))
            TF_color = CInt(CStr(ColorTranslator.ToOle(TextBox2.ForeColor)))
            Limit_color = CInt(CStr(ColorTranslator.ToOle(TextBox3.BackColor)))
            SLimit_color = CInt(CStr(ColorTranslator.ToOle(TextBox4.BackColor)))

            DDD1_flg = CheckBox17.Checked
            DDD2_flg = CheckBox18.Checked
            DDD3_flg = CheckBox19.Checked
            Font_Size = NumericUpDown1.Value
            Lang_Auto = CheckBox7.Checked
            ' If ComboBox2 holds any other text, Japan_flg keeps its previous value.
            If ComboBox2.Text = "JP" Then
                Japan_flg = True
            ElseIf ComboBox2.Text = "EN" Then
                Japan_flg = False
            End If

            ' The form closes only after every value above has been assigned, so a partial save
            ' cannot leave the form open.
            Me.Close()

        End If

    End Sub

    '初期設定に戻す
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' The reset changes only the controls and stores nothing until Button3 is confirmed.
        ' ComboBox2's language is not reset.
        TextBox1.BackColor = ColorTranslator.FromOle(-2147483643)
        TextBox1.ForeColor = ColorTranslator.FromOle(-2147483640)
        TextBox2.BackColor = ColorTranslator.FromOle(&HFF8000)
        TextBox2.ForeColor = ColorTranslator.FromOle(&HC0FFFF)
        TextBox3.BackColor = Color.Tomato
        TextBox3.ForeColor = Color.Black
        TextBox4.BackColor = Color.SkyBlue
        TextBox4.ForeColor = Color.Black
        CheckBox0.Checked = False
        CheckBox1.Checked = True
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox9.Checked = False
        ' Unchecking both mail options raises CheckBox12_CheckedChanged, which unlocks the mail
        ' text boxes before they are cleared below.
        CheckBox12.Checked = False
        CheckBox13.Checked = False
        Label6.Enabled = False
        Label7.Enabled = False
        Label8.Enabled = False
        CheckBox14.Checked = True

        ' Clearing the address raises TextBox_TextChanged, which disables the mail options again
        ' because a required field is now empty.
        TextBox9.Text = ""
        TextBox10.Text = ""
        ' "587" passes the numeric port check, but the options stay disabled while the address,
        ' server, user and password are empty.
        TextBox5.Text = "587"
        TextBox6.Text = ""
        TextBox7.Text = ""

        CheckBox8.Checked = True
        CheckBox6.Checked = False

        CheckBox15.Checked = True
        CheckBox16.Checked = True

        CheckBox17.Checked = True
        CheckBox18.Checked = True
        CheckBox19.Checked = False
        CheckBox20.Checked = False

        NumericUpDown1.Value = 10
        CheckBox7.Checked = True
    End Sub

    'アプリケーション起動設定
    Public Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' If starting the program fails, for example because the file is missing, the error is
        ' ignored and nothing is shown.
        On Error Resume Next
        Process.Start(My.Application.Info.DirectoryPath & "\todoadmin.exe", """" & File_path & """")
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' One handler serves all five mail fields, so any edit re-runs both the port check and the
    ''' enabling check below.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged, TextBox6.TextChanged, TextBox5.TextChanged, TextBox10.TextChanged, TextBox9.TextChanged
        ' An empty port is allowed while typing; non-numeric text brings a warning and restores
        ' the stored Mail_port, and that assignment raises this handler once more.
        If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
            MsgBox(MSG.MSG13, MsgBoxStyle.Exclamation, MSG.Warning)
            TextBox5.Text = Mail_port
        End If

        ' The mail options and their labels are enabled only when address, server, port, user and
        ' password are all non-empty.
        If TextBox9.Text = "" Or TextBox10.Text = "" Or TextBox5.Text = "" Or TextBox6.Text = "" Or TextBox7.Text = "" Then
            CheckBox12.Enabled = False
            CheckBox13.Enabled = False
            Label6.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False
        Else
            CheckBox13.Enabled = True
            Label8.Enabled = True
            CheckBox12.Enabled = True
            Label6.Enabled = True
            Label7.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' While either mail option is checked, the mail fields cannot be edited; unchecking both
    ''' unlocks them.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox13.CheckedChanged, CheckBox12.CheckedChanged
        If CheckBox12.Checked = True Or CheckBox13.Checked = True Then
            TextBox9.Enabled = False
            TextBox10.Enabled = False
            TextBox5.Enabled = False
            TextBox6.Enabled = False
            TextBox7.Enabled = False
        Else
            TextBox9.Enabled = True
            TextBox10.Enabled = True
            TextBox5.Enabled = True
            TextBox6.Enabled = True
            TextBox7.Enabled = True

        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Each case matches the combo text against a message string, so item texts must equal
        ' MSG.KMSG2 to KMSG9 exactly; any other text changes nothing. TextBox3 and TextBox4 keep
        ' Tomato and SkyBlue backgrounds in every theme, and only their text color changes.
        Select Case ComboBox1.Text
            Case MSG.KMSG2
                TextBox1.BackColor = Color.White
                TextBox1.ForeColor = Color.Black
                TextBox2.BackColor = ColorTranslator.FromOle(&HFF8000)
                TextBox2.ForeColor = ColorTranslator.FromOle(&HC0FFFF)
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.Black
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.Black
            Case MSG.KMSG3
                TextBox1.BackColor = Color.LightGoldenrodYellow
                TextBox1.ForeColor = Color.Black
                TextBox2.BackColor = Color.DarkSlateBlue
                TextBox2.ForeColor = Color.White
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.Black
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.Black
            Case MSG.KMSG4
                TextBox1.BackColor = Color.LightGoldenrodYellow
                TextBox1.ForeColor = Color.Black
                TextBox2.BackColor = Color.SaddleBrown
                TextBox2.ForeColor = Color.White
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.Black
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.Black
            Case MSG.KMSG5
                TextBox1.BackColor = Color.White
                TextBox1.ForeColor = Color.Black
                ' The same &H313131 OLE value serves as a dark background or text color in several
                ' themes below.
                TextBox2.BackColor = ColorTranslator.FromOle(&H313131)
                TextBox2.ForeColor = Color.White
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.Black
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.Black
            Case MSG.KMSG6
                TextBox1.BackColor = ColorTranslator.FromOle(&H313131)
                TextBox1.ForeColor = Color.White
                TextBox2.BackColor = ColorTranslator.FromOle(&H313131)
                TextBox2.ForeColor = Color.White
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.White
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.White
            Case MSG.KMSG7
                TextBox1.BackColor = ColorTranslator.FromOle(&H313131)
                TextBox1.ForeColor = Color.White
                TextBox2.BackColor = Color.Orange
                TextBox2.ForeColor = ColorTranslator.FromOle(&H313131)
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.White
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.White
            Case MSG.KMSG8
                TextBox1.BackColor = ColorTranslator.FromOle(&H313131)
                TextBox1.ForeColor = Color.White
                TextBox2.BackColor = Color.DarkSlateBlue
                TextBox2.ForeColor = Color.LightGoldenrodYellow
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.White
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.White
            Case MSG.KMSG9
                TextBox1.BackColor = ColorTranslator.FromOle(&H313131)
                TextBox1.ForeColor = Color.White
                TextBox2.BackColor = Color.SaddleBrown
                TextBox2.ForeColor = Color.LightGoldenrodYellow
                TextBox3.BackColor = Color.Tomato
                TextBox3.ForeColor = Color.White
                TextBox4.BackColor = Color.SkyBlue
                TextBox4.ForeColor = Color.White
        End Select

    End Sub

    ''' <summary>
    ''' Unlike the other settings, this acts on the database at once after confirmation and does not
    ''' wait for Button3 or for closing the form.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim ret As Integer

        ret = MsgBox(MSG.KMSG10, MsgBoxStyle.OkCancel, MSG.Info)
        If ret = MsgBoxResult.Ok Then
            sql = "delete from todo_status where status_id=20 and user_nam <> " & Cheng(User_N)
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
            ' Refreshes the main form's user data so that the deleted rows disappear from it.
            todomain.User_refresh()
        End If
    End Sub

    ''' <summary>
    ''' Empty handler: the font size is read from NumericUpDown1 only when Button3 saves.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged

    End Sub
End Class
