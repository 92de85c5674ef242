' Copies, retimes, clears and deletes the item in the selected row of DataGridView1, writing each
' change straight to the database with SQL text built in the shared sql field and run on cm or
' cm2. Each handler works from the first selected cell, and that row's Tag holds the item code
' used in the WHERE clauses. When the selected tree node's Tag is 5, copy and delete call
' Bold_test, and the calendar is redrawn only if Bold_test raised MCBcheng_flg.
Partial Public Class todomain
	Inherits System.Windows.Forms.Form

	Private Sub l_copy_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Tl_copy.Click, l_copy.Click, Cl_copy.Click
		Dim t, item_code As Integer
		Dim tree_key As String
		Dim item_nam As String
		Dim Etarget As String
		Dim item_sort As Integer
		t = DataGridView1.SelectedCells(0).RowIndex
		item_code = count.CountN(2)
		item_sort = count.CountN(5)

		If Not Check_item_code(DataGridView1.Rows(t).Tag) Then
			MsgBox(MSG4, vbExclamation, Info)
			List_refreshD()
			Exit Sub
		End If

		DGignore_flg = True
		' The copy takes columns 0, 2, 3 and 4 of the source, with 0 in column 1, an empty column
		' 5 and the new sort value in column 6. It is appended at the end, so Rows.Count - 1
		' addresses it below.
		DataGridView1.Rows.Add(DataGridView1(0, t).Value, 0, DataGridView1(2, t).Value, DataGridView1(3, t).Value, DataGridView1(4, t).Value, "", item_sort)
		DGignore_flg = False

		DGItem = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
		DGItem.Tag = item_code

		' The stored record, not the grid, supplies the copied values. rs stays open while the
		' insert runs, which is why the insert goes through cm2.
		sql = "select * from todo_item where item_code=" & DataGridView1.Rows(t).Tag
		cm.CommandText = sql
		rs = cm.ExecuteReader
		rs.Read()
		tree_key = CStr(rs(1))
		item_nam = CStr(rs(2))
		'未入力の場合にNULLが入ってくるため
		If IsDBNull(rs(5)) Then
			Etarget = ""
		Else
			Etarget = CStr(rs(5))
		End If
		' Values follow the table's column order: new code, tree key, name, fields 3 to 5 from the
		' source, then the new sort value.
		sql = "insert into todo_item values(" & item_code & "," & Cheng(tree_key) & "," & Cheng(item_nam) & "," & rs(3) & "," & rs(4) & "," & Cheng(Etarget) & "," & item_sort & ")"
		cm2.CommandText = sql

		cm2.ExecuteNonQuery()

		rs.Close()
		' The insert runs first, so Bold_test already counts the new item for the date in column
		' 2.
		If TreeView1.SelectedNode.Tag = 5 Then
			If DataGridView1(4, t).Value <> "" Then
				Sch_refresh()
			End If
			MCBcheng_flg = False
			Bold_test(DataGridView1(2, t).Value)
			If MCBcheng_flg Then
				MonthCalendar1.UpdateBoldedDates()
				MCBcheng_flg = False
			End If
		End If

		Dim k As Integer
		For k = 0 To 5
			DataGridView1(k, DataGridView1.Rows.Count - 1).Style.BackColor = DataGridView1(k, t).Style.BackColor
		Next

		DataGridView1(4, DataGridView1.Rows.Count - 1).Selected = True

	End Sub

	Private Sub l_nam_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles l_nam.Click, Tl_nam.Click, Cl_nam.Click
		' Columns 4 and 5 open the editor, column 3 adds ten minutes to the time and column 0 only
		' warns.
		Select Case DataGridView1.SelectedCells(0).ColumnIndex
			Case 0
				MsgBox(MSG8, vbExclamation, Info)
			Case 4
				If DataGridView1.SelectedCells(0).Value = "" Then
					MsgBox(MSG9, vbExclamation, Info)
					Exit Sub
				End If
				DataGridView1.BeginEdit(True)
			Case 3
				Dim t As Integer
				Select Case TreeView1.SelectedNode.Tag
					Case 2, 5
						If DataGridView1.SelectedCells(0).Value = "" Then
							MsgBox(MSG10, vbExclamation, Info)
							Exit Sub
						End If
						Dim Target_Time As String
						Dim Dsql_limit As Integer
						Dim t_sort As String
						Dim Next_hour As Integer
						Dim Next_min As Integer
						Target_Time = DataGridView1.SelectedCells(0).Value
						Target_Time = Replace(Target_Time, ":", "")
						' Worked example: "12:30" becomes 1230, so the hour part is 1230 \ 100 =
						' 12 and the minutes are (30 + 10) Mod 60 = 40, giving "12:40". From "12:55"
						' the minutes pass 60, so (55 + 10) \ 60 = 1 is carried into the hour: "13:05".
						Next_min = Microsoft.VisualBasic.Right(Target_Time, 2) + 10
						Next_hour = Target_Time \ 100 + Next_min \ 60
						t_sort = Format(Next_hour, "00") & ":" & Format(Next_min Mod 60, "00")
						DataGridView1.SelectedCells(0).Value = t_sort

						t = DataGridView1.SelectedCells(0).RowIndex

						' The new time is stored as an HHMM integer, so 13:05 is written as 1305.
						Dsql_limit = Next_hour * 100 + Next_min Mod 60

						sql = "update todo_item set item_limit=" & Dsql_limit & _
						" where item_code=" & DataGridView1.Rows(t).Tag

						cm.CommandText = sql

						cm.ExecuteNonQuery()
						If Tl_sort.Checked Then
							List_refreshD()
						Else
							' Without a re-sort, only column 1's colour is recomputed, and only
							' when its value is 0. The day comes from column 2 when Tb_sch is
							' checked, otherwise from the calendar selection.
							If DataGridView1(1, t).Value = 0 Then
								define.TodayDay = Today
								NowT = Hour(TimeOfDay) * 100 + Minute(TimeOfDay)
								SelectDay = MonthCalendar1.SelectionStart
								Dim CmpTime As String = ""
								CmpTime = CStr(Dsql_limit)

								DGItem = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex)
								Dim test_day As String
								If Tb_sch.Checked Then
									test_day = DataGridView1(2, t).Value
								Else
									test_day = SelectDay
								End If
								Dim test_days As Long = DateDiff("d", define.TodayDay, test_day)
								If test_days < 0 Then
									DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(Limit_color)
								ElseIf test_days = 0 Then
									' NowT is the current HHMM time, and VB compares it
									' numerically with the string CmpTime. At 14:20 (1420), a
									' limit of 1305 is past and gets Limit_color, while an equal
									' value gets SLimit_color.
									If NowT > CmpTime Then
										DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(Limit_color)
									ElseIf NowT = CmpTime Then
										DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(SLimit_color)
									Else
										DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
									End If
								ElseIf test_days > 0 Then
									DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
								End If
							End If
						End If
					Case 0, 1, 4
						MsgBox(MSG11, vbExclamation, Info)
					Case 3
						MsgBox(MSG12, vbExclamation, Info)

				End Select
			Case 5
				DataGridView1.BeginEdit(True)
		End Select
	End Sub

	Private Sub l_clear_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Tl_clear.Click, l_clear.Click, Cl_clear.Click
		Dim t As Integer = DataGridView1.SelectedCells(0).RowIndex

		Select Case DataGridView1.SelectedCells(0).ColumnIndex
			Case 0
				DataGridView1(0, t).Value = ImageList2.Images(0)

				sql = "update todo_item set item_level=0 where item_code=" & DataGridView1.Rows(t).Tag

				cm.CommandText = sql

				cm.ExecuteNonQuery()

			Case 3
				DataGridView1.SelectedCells(0).Value = ""
				' A cleared time is stored as item_limit 0, matching the empty cell. Limit_SD then
				' re-evaluates the row against the day from column 2 or SelectDay.
				sql = "update todo_item set item_limit=0 where item_code=" & DataGridView1.Rows(t).Tag

				cm.CommandText = sql

				cm.ExecuteNonQuery()
				DGItem = DataGridView1.Rows(t)
				Dim TargetD As String
				If Tb_sch.Checked Then
					TargetD = DataGridView1(2, t).Value
				Else
					TargetD = CStr(SelectDay)
				End If
				Limit_SD(DGItem, TargetD)
				If DataGridView1(4, t).Value = "" Then
					Kugiri_Show(t)
				End If
			Case 5
				DataGridView1.SelectedCells(0).Value = ""
				' The emptied cell is passed to DataGridView1_CellValueChanged with its own column
				' and row.
				DataGridView1_CellValueChanged(DataGridView1, New DataGridViewCellEventArgs(DataGridView1.SelectedCells(0).ColumnIndex, DataGridView1.SelectedCells(0).RowIndex))

		End Select
	End Sub

	Private Sub l_dell_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles l_dell.Click, Tl_dell.Click, Cl_dell.Click
		Dim t As Integer = DataGridView1.SelectedCells(0).RowIndex

		sql = "delete from todo_item where item_code=" & DataGridView1.Rows(t).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
		cm.CommandText = sql
		cm.ExecuteNonQuery()


		sql = "delete from todo_record where item_code=" & DataGridView1.Rows(t).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
		cm.CommandText = sql
		cm.ExecuteNonQuery()

		Dim k As Integer
		sql = "delete from todo_fusen where item_code=" & DataGridView1.Rows(t).Tag
		cm.CommandText = sql
		cm.ExecuteNonQuery()
		k = fusen.OwnedForms.Length
		' Owned forms are scanned from the last index down, so closing one does not shift the
		' indexes still to visit. A form matches when its label1 Tag equals the item code.
		Do While k > 0
			k -= 1
			If fusen.OwnedForms(k).Controls("label1").Tag = DataGridView1.Rows(t).Tag Then
				If start.C_fusen.Checked And Fusen3_flg <> 0 Then
					Fusen_refresh()
				Else
					fusen.OwnedForms(k).Close()
				End If
			End If
		Loop

		' These run after the deletes and before the row is removed: they read columns 2 and 4 of
		' row t, and Bold_test must no longer find the deleted item.
		If TreeView1.SelectedNode.Tag = 5 Then
			If DataGridView1(4, t).Value <> "" Then
				Sch_refresh()
			End If
		End If

		If TreeView1.SelectedNode.Tag = 5 Then
			MCBcheng_flg = False
			Bold_test(DataGridView1(2, t).Value)
			If MCBcheng_flg Then
				MonthCalendar1.UpdateBoldedDates()
				MCBcheng_flg = False
			End If
		End If

		DGignore_flg = True
		DataGridView1.Rows.Remove(DataGridView1.Rows(t))
		DGignore_flg = False
		DataGridView1_menu_contorol()
	End Sub

	''' <summary>
	''' Bolds Check_Date if any non-empty item of a tree with tree1_code 5 dated that day lacks a
	''' closed record, and unbolds it otherwise. It sets MCBcheng_flg only when the count of bolded
	''' dates changed, so callers clear the flag first.
	''' </summary>
	Private Sub Bold_test(ByVal Check_Date As Date)
		Dim BoldDates() As Date = MonthCalendar1.BoldedDates
		Dim daysI As String
		Dim tree_code As String
		daysI = FormatDateTime(Check_Date, vbShortDate)
		' The date is reduced to short-date form and turned by DChengI into the key matched
		' against etc and rec_day.
		daysI = DChengI(CDate(daysI))
		sql = "select item_code,tree_key from todo_item where etc=" & Cheng(daysI) & " and tree_key in (select tree_key from todo_tree where tree1_code=5)" & " and item_nam<>'' order by item_sort"
		cm.CommandText = sql
		rs = cm.ExecuteReader
		Do While rs.Read()
			tree_code = CStr(rs(1))
			sql2 = "select close_flg from todo_record where item_code=" & rs(0) & " and rec_day=" & daysI & " and tree_key=" & Cheng(tree_code)
			cm2.CommandText = sql2
			rs2 = cm2.ExecuteReader
			' A missing record, or a close_flg that is not True, means the item is open. The date
			' is bolded, both readers are closed and the loop jumps to LP1 without checking
			' further items.
			If rs2.Read Then
				If rs2(0) = True Then

				Else
					MonthCalendar1.AddBoldedDate(Check_Date)
					rs2.Close()
					rs.Close()
					GoTo LP1
				End If
			Else
				MonthCalendar1.AddBoldedDate(Check_Date)
				rs2.Close()
				rs.Close()
				GoTo LP1
			End If
			rs2.Close()
		Loop
		rs.Close()

		' Reached only when every matching item is closed or none exists.
		MonthCalendar1.RemoveBoldedDate(Check_Date)

LP1:
		If MonthCalendar1.BoldedDates.Length = BoldDates.Length Then
		Else
			MCBcheng_flg = True
		End If
	End Sub

End Class
