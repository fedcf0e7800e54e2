' Handles the input-side events of a chat dialog: typing, sending, picking or dropping files, link
' clicks, a participant menu and window flashing. Typed text goes to InternalDisplayMessage with
' mode 0. File paths go to it with mode 2, each followed by Chr(&H3). CurrentType holds the typing
' state, so a "BF" notice is sent over the socket only when the box changes between empty and
' non-empty, not on every keystroke. The participant menu, the memo recipients and the typing
' notices all take their IDs from the keys of List_Dialog.
Partial Public Class Form_Dialog
	Inherits System.Windows.Forms.Form

	Private Sub TextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragDrop
		Dim FileNames As String = ""
		Dim FileCount As Int32
		Try
			Dim DropList() As String

			' Only paths that pass FileExists are kept, so dropped folders are skipped. Two files
			' give "a" & Chr(3) & "b" & Chr(3), with a trailing separator. Any exception is
			' swallowed, and Finally always resets Effect to None.
			DropList = e.Data.GetData(DataFormats.FileDrop)

			Dim i As Int32
			For i = 0 To DropList.Length - 1
				If My.Computer.FileSystem.FileExists(DropList(i)) = True Then
					FileCount += 1
					FileNames += DropList(i) + Chr(&H3)
				End If
			Next

			If FileCount > 0 Then
				Call InternalDisplayMessage(FileNames, 2)
			End If
		Catch
		Finally
			e.Effect = DragDropEffects.None
		End Try
	End Sub

	Private Sub TextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragEnter
		Try
			' Shows the Copy cursor only for a file list; any other data gets None.
			If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
				e.Effect = DragDropEffects.Copy
			Else
				e.Effect = DragDropEffects.None
			End If
		Catch
		End Try
	End Sub

	Private Sub Profile_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim MenuType As String = ""
		Dim Position As Point

		' Also serves the menu items built below through tmpHandler. A non-empty Tag holds a login
		' ID, and "AT" is sent with that Tag from its second character on, so Tag "u123" sends
		' "AT123".
		If sender.tag <> "" Then
			MenuType = "AT" & Mid$(sender.tag, 2)
			Form_Main.Socket.SendData(MenuType)
			Exit Sub
		Else
			With UserListMenu
				.Items.Clear()
				.Items.Add("전체 " & List_Dialog.Count & " 명이 대화에 참여 중 입니다.")
				.Items.Add("-")
			End With

			' Starts at 2 because the header and separator take items 0 and 1, so Items(i) is the
			' entry just added.
			Dim i As Integer = 2
			Dim Info As UserInfoType
			Dim KeyName As String
			Dim tmpHandler As New EventHandler(AddressOf Profile_Button_Click)
			Dim StateIcon As Image = Nothing

			For Each KeyName In List_Dialog.Keys
				Info = GetUserInfo(KeyName)

				' A LoginState that matches no case keeps the label and icon from the previous
				' user.
				Select Case Info.LoginState
					Case ONOFF_OFFLINE
						MenuType = ""
						StateIcon = 오프라인상태
					Case ONOFF_ONLINE
						MenuType = " [온라인]"
						StateIcon = 온라인상태
					Case ONOFF_STATE_REST
						MenuType = " [자리비움]"
						StateIcon = 자리비움상태
					Case ONOFF_STATE_ETC_WORK
						MenuType = " [다른 작업 중]"
						StateIcon = 다른작업중상태
					Case ONOFF_STATE_PHONE
						MenuType = " [통화 중]"
						StateIcon = 통화중상태
					Case ONOFF_STATE_MEETING
						MenuType = " [회의 중]"
						StateIcon = 회의중상태
					Case ONOFF_STATE_ON_BUSINESS
						MenuType = " [외근 중]"
						StateIcon = 외근중상태
					Case ONOFF_STATE_CONTROL
						MenuType = " [원격제어 중]"
						StateIcon = 원격제어중아이콘.ToBitmap
				End Select
				With UserListMenu
					.Items.Add("[" & Info.Position & "] " & Info.LoginName & MenuType, StateIcon, tmpHandler)
					.Items(i).ImageTransparentColor = Color.White
					.Items(i).Tag = Info.LoginID
				End With
				i += 1
			Next

			' The menu opens at offset (2, 30) relative to the sender control.
			Position.X = 2
			Position.Y = 30
			UserListMenu.Show(sender, Position)
		End If
	End Sub

	Private Sub SendButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendButton.Click
		Call InternalDisplayMessage(TextBox.Text, 0)
	End Sub

	Private Sub MessengerDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		TextBox.Focus()

		If DestinationID <> "" Then Form_Main.Socket.SendData("EA" & DestinationID)
	End Sub

	Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
		' Flashing continues on each tick until the form is both not minimized and the active
		' form; then the timer stops itself.
		If Me.WindowState <> FormWindowState.Minimized Then
			If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm Is Me Then
				Timer.Stop()
				Exit Sub
			End If
		End If

		Try
			Call FlashWindow(CInt(Me.Handle), 1)
		Catch
		End Try
	End Sub

	Private Sub Memo_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Memo_Button.Click
		Dim Temp As String = ""

		For Each DialogID As String In List_Dialog.Keys
			' Skips the local user and empty keys, so the memo goes only to the other
			' participants.
			If DialogID <> MyInfo.LoginID And DialogID.Length > 0 Then
				Temp += DialogID & Chr(&H3)
			End If
		Next
		ShowMemoSend(Temp)
	End Sub

	Private Sub PictureBox_파일_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_파일.Click
		Dim FileNames As String = ""
		Dim FileName As String = ""
		Dim FileCount As Int32

		With OpenFileDialog
			.Title = "파일"
			.Filter = "모든 파일 (*.*)|*.*"
			.Multiselect = True

			If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
				For Each FileName In OpenFileDialog.FileNames
					If FileName.Length > 0 Then
						If My.Computer.FileSystem.FileExists(FileName) = True Then
							' Zero-length files are rejected here, while the drag-drop path checks
							' only that the file exists.
							If My.Computer.FileSystem.GetFileInfo(FileName).Length > 0 Then
								FileCount += 1
								FileNames += FileName & Chr(&H3)
							End If
						End If
					End If
				Next

				If FileCount > 0 Then
					Call InternalDisplayMessage(FileNames, 2)
				End If
			End If
		End With
	End Sub

	Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox.KeyDown
		If e.KeyCode = Keys.Enter Then
			e.SuppressKeyPress = True
			' SuppressKeyPress stops the box from adding its own line break. Alt+Enter or
			' Shift+Enter inserts a newline, and plain Enter sends the text and resets the typing
			' state.
			If e.Alt = True Or e.Shift = True Then
				TextBox.AppendText(vbNewLine)
			Else
				Call InternalDisplayMessage(TextBox.Text, 0)
				CurrentType = OPERATION_TYPE_NONE
			End If
		End If
	End Sub

	Private Sub TextBox_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles TextBox.LinkClicked
		Try
			Dim LinkUri As Uri = Nothing
			' Opens only absolute http, https, ftp and mailto links. Malformed text and other
			' schemes are ignored, and launch errors are swallowed.
			If Uri.TryCreate(e.LinkText, UriKind.Absolute, LinkUri) Then
				Select Case LinkUri.Scheme
					Case Uri.UriSchemeHttp, Uri.UriSchemeHttps, Uri.UriSchemeFtp, Uri.UriSchemeMailto
						Process.Start(LinkUri.AbsoluteUri)
				End Select
			End If
		Catch
		End Try
	End Sub

	Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox.TextChanged
		Dim idlist As String
		Dim sendmsg As String = ""

		If TextBox.TextLength > 0 Then
			' Fires only on a change of state. The first character sends WRITE once, further
			' typing sends nothing, and emptying the box sends NONE once. The message is "BF",
			' DialogGuid, Chr(2), the state, Chr(2), then every List_Dialog key followed by
			' Chr(3), including the local user's ID.
			If CurrentType <> OPERATION_TYPE_WRITE Then
				For Each idlist In List_Dialog.Keys
					sendmsg += idlist & Chr(&H3)
				Next

				sendmsg = "BF" & DialogGuid & Chr(&H2) & OPERATION_TYPE_WRITE & Chr(&H2) & sendmsg
				Form_Main.Socket.SendData(sendmsg)
			End If

			CurrentType = OPERATION_TYPE_WRITE
		Else
			If CurrentType <> OPERATION_TYPE_NONE Then
				For Each idlist In List_Dialog.Keys
					sendmsg += idlist & Chr(&H3)
				Next

				sendmsg = "BF" & DialogGuid & Chr(&H2) & OPERATION_TYPE_NONE & Chr(&H2) & sendmsg
				Form_Main.Socket.SendData(sendmsg)
			End If

			CurrentType = OPERATION_TYPE_NONE
		End If
	End Sub

End Class
