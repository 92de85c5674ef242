''' <summary>
''' The silent twins of start's Baloon_Help routines: each leaves in S1 to S10 the count that its
''' twin leaves in B1 to B6 (or CheckS, MCheckS, CheckT and MCheckT in S7 to S10), and shows no
''' balloon, makes no sticky note and touches no control, so that BackgroundWorker1 can run them.
''' They read through Bcm and Bcm2, so that the worker does not share cm and rs with the window.
''' </summary>
Module Sbaloon

    ''' <summary>
    ''' Counts the named items of one task type (tree1_code) whose item_limit passes Due and that
    ''' have no closed record for the period key rec_day. Schedule items are also filtered by etc.
    ''' </summary>
    Private Function Open_items(ByVal tree1_code As Integer, ByVal rec_day As Integer, ByVal Due As Func(Of Integer, Boolean), Optional ByVal etc As String = Nothing) As Integer
        Dim n As Integer = 0
        Bsql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=?)"
        Bcm.Parameters.Clear()
        Bcm.Parameters.AddWithValue("@tree1_code", tree1_code)
        If etc IsNot Nothing Then
            Bsql = Bsql & " and etc=?"
            Bcm.Parameters.AddWithValue("@etc", etc)
        End If
        Bcm.CommandText = Bsql
        Brs = Bcm.ExecuteReader()
        Bsql2 = "select close_flg from todo_record where item_code=? and rec_day=? and tree_key=?"
        Bcm2.CommandText = Bsql2
        Do While Brs.Read
            If Brs.Item(2) <> "" AndAlso Due(Brs.Item(3)) Then
                Bcm2.Parameters.Clear()
                Bcm2.Parameters.AddWithValue("@item_code", Brs.Item(0))
                Bcm2.Parameters.AddWithValue("@rec_day", rec_day)
                Bcm2.Parameters.AddWithValue("@tree_key", Brs.Item(1))
                Brs2 = Bcm2.ExecuteReader()
                If Brs2.Read() = False OrElse Brs2.Item(0) = False Then n = n + 1
                Brs2.Close()
            End If
        Loop
        Brs.Close()
        Bcm.Parameters.Clear()
        Bcm2.Parameters.Clear()
        Return n
    End Function

    Private Function Count_of(ByVal count_sql As String) As Integer
        Bcm.CommandText = count_sql
        Brs = Bcm.ExecuteReader()
        Brs.Read()
        Count_of = CInt(Brs(0))
        Brs.Close()
    End Function

    Private Function Week_key() As Integer
        Return DatePart("yyyy", Today) * 100 + DatePart("ww", Today)
    End Function

    Private Function Month_key() As Integer
        Return Today.Year * 100 + Today.Month
    End Function

    '期限切れ: My TODO due within i days, and this week's and month's tasks whose day has come
    Public Sub SBaloon_Help(i As Integer)
        Dim Sday2 As Date = DateAdd("d", i, Today)
        S1 = Open_items(1, 2222, Function(limit) limit <> 0 AndAlso DateDiff("d", Sday2, IChengS(limit)) <= 0) _
            + Open_items(3, Week_key(), Function(limit) limit <> 0 AndAlso limit <= Weekday(Today)) _
            + Open_items(4, Month_key(), Function(limit) limit <> 0 AndAlso limit <= DatePart("d", Today))
    End Sub

    '期限間近: My TODO due after today and within i days
    Public Sub SBaloon_Help2(i As Integer)
        Dim Sday2 As Date = DateAdd("d", i, Today)
        S2 = Open_items(1, 2222, Function(limit) limit <> 0 AndAlso DateDiff("d", Today, IChengS(limit)) > 0 AndAlso DateDiff("d", Sday2, IChengS(limit)) <= 0)
    End Sub

    Public Sub SBaloon_Help3()
        S3 = Open_items(2, DChengI(Today), Function(limit) True)
    End Sub

    Public Sub SBaloon_Help4()
        S4 = Open_items(3, Week_key(), Function(limit) True)
    End Sub

    Public Sub SBaloon_Help5()
        S5 = Open_items(4, Month_key(), Function(limit) True)
    End Sub

    Public Sub SBaloon_Help6()
        S6 = Open_items(5, DChengI(Today), Function(limit) True, CStr(DChengI(Today)))
    End Sub

    Public Sub SCheckS()
        S7 = Count_of("select count(*) from todo_record where tree_key in (select tree_key from todo_tree where tree1_code=5) and close_flg=true and item_nam<>''")
    End Sub

    Public Sub SMCheckS()
        S8 = Count_of("select count(*) from todo_item where etc<>'' and item_nam<>''") - S7
    End Sub

    Public Sub SCheckT()
        S9 = Count_of("select count(*) from todo_record where rec_day=2222 and close_flg=true and item_nam<>''")
    End Sub

    Public Sub SMCheckT()
        S10 = Count_of("select count(*) from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=1) and item_nam<>''") - S9
    End Sub

    ''' <summary>
    ''' Sends a mail through the mail settings (Mail_smtp, Mail_port, Mail_user, Mail_password,
    ''' Mail_timeout) and shows MSG.SMSG7 when it fails. Returns whether it was sent.
    ''' </summary>
    Public Function Send_mail(ByVal mail_to As String, ByVal subject As String, ByVal body As String) As Boolean
        Try
            Dim mailmsg As New System.Net.Mail.MailMessage(Mail_adress, mail_to, subject, body)
            Dim Smtp As New System.Net.Mail.SmtpClient(Mail_smtp, Mail_port)
            Smtp.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
            Smtp.Credentials = New System.Net.NetworkCredential(Mail_user, Mail_password)
            Smtp.Timeout = Mail_timeout
            Smtp.Send(mailmsg)
            Return True
        Catch ex As Exception
            MsgBox(MSG.SMSG7, MsgBoxStyle.Exclamation, MSG.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Mails the overdue list that start.Baloon_Help(0) has just put in Help_Text to the user's
    ''' own address.
    ''' </summary>
    Public Sub Mail2_send()
        Send_mail(Mail_adress, MSG.LMSG1, MSG.LMSG2 & Help_Text)
    End Sub

End Module
