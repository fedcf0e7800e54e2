' Keeps the list of stored conversations for the main form. Server results reach ResultPrevDialog,
' which clears the lists on code "0" and appends one parsed record on code "1". List_A holds every
' record in the order received, and DialogList is the working view that the sort toggle and the
' search rebuild from it. The delete menus send a "DC" request for each conversation ID and then
' "DE", the same request the refresh menu sends.
Imports System.Net.Sockets

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Delegate Sub SocketDataArrival(WorkClass As Object, Data As String)
    Private Delegate Sub SocketError(CloseCode As Integer)

#Region "토큰 결과 처리 함수"
    ''' <summary>
    ''' Data holds one record with fields separated by Chr(2): field 0 is the ID, 2 a timestamp read
    ''' as yyyyMMddHHmmss digits, 3 the member logins joined by Chr(3), 4 the title and 5 the RTF
    ''' body.
    ''' </summary>
    Private Sub ResultPrevDialog(ResultCode As String, Data As String)
        Dim INIT() As String

        Dim BoxData As DialogBoxType
        Dim UserName As String = ""
        Dim User As String
        Dim Count As Integer

        INIT = Split(Data, Chr(2))

        Try
            Select Case ResultCode
                ' Code "0" empties the grid and both lists, so the records that follow rebuild
                ' them from scratch.
                Case "0"
                    Data_A01.Rows.Clear()
                    DialogList.Clear()
                    List_A.Clear()
                Case "1"
                    BoxData.DialogID = INIT(0)

                    Count = 0

                    ' Only members other than the logged-in user are counted and collected as
                    ' "[Position] Name, " pieces; blank entries, such as one left by a trailing
                    ' Chr(3), are skipped.
                    For Each Member As String In Split(INIT(3), Chr(3))
                        If Member IsNot Nothing Then
                            If Trim(Member).Length > 0 Then
                                If Member = MyInfo.LoginID Then
                                Else
                                    Count = Count + 1

                                    Dim UserInfo As UserInfoType = GetUserInfo(Member)
                                    UserName = UserName + "[" + UserInfo.Position + "] " + UserInfo.LoginName + ", "
                                End If
                            End If
                        End If
                    Next

                    ' If nobody else was listed, the user's own name is shown; otherwise the
                    ' trailing ", " is cut off.
                    If UserName.Length = 0 Then
                        User = MyInfo.LoginName
                    Else
                        User = Mid(UserName, 1, Len(UserName) - 2)
                    End If

                    ' With more than one other member, only the text before the first comma is
                    ' kept, followed by " 외", so "[P] A, [Q] B" becomes "[P] A 외".
                    If Count > 1 Then
                        BoxData.DialogUser = Mid(User, 1, InStr(User, ",") - 1) + " 외"
                    Else
                        BoxData.DialogUser = User
                    End If
                    BoxData.Count = Count

                    UserName = INIT(2)
                    UserName = Mid(UserName, 1, 4) + "년" + Mid(UserName, 5, 2) + "월" + Mid(UserName, 7, 2) + "일 " + Mid(UserName, 9, 2) + "시" + Mid(UserName, 11, 2) + "분" + Mid(UserName, 13, 2) + "초"
                    BoxData.DialogUserID = INIT(3)
                    BoxData.DialogTitle = INIT(4)
                    BoxData.DialogDate = INIT(2)
                    BoxData.DialogData = INIT(5)

                    ' The same record goes into both lists; a parse error, such as a record with
                    ' fewer than six fields, is swallowed by the Catch and the record is never
                    ' added.
                    DialogList.Add(BoxData)
                    List_A.Add(BoxData)
                Case "2", "3", "4"
            End Select
        Catch

        End Try
    End Sub

    Private Sub ResultDialogDelete(ResultCode As String, Data As String)
        If ResultCode <> "1" Then
            ShowMessageBox("텍스톡 메신저", "보관된 대화 삭제 중 오류가 발생 했습니다.", True)
        End If
    End Sub

    Private Sub Picture_X02_Click(sender As Object, e As EventArgs) Handles Picture_X02.Click
        ' Tag acts as a sort flag: each click flips it, and DialogList is rebuilt from List_A in
        ' received order when False or in reverse when True.
        Picture_X02.Tag = Not Picture_X02.Tag

        DialogList.Clear()

        If Picture_X02.Tag = False Then
            For I = 0 To List_A.Count - 1
                DialogList.Add(List_A.Item(I))
            Next
        Else
            For I = List_A.Count - 1 To 0 Step -1
                DialogList.Add(List_A.Item(I))
            Next
        End If
    End Sub

    Private Sub Picture_X01_Click(sender As Object, e As EventArgs) Handles Picture_X01.Click
        Dim SearchText As String = Trim(Text_X01.Text)

        If SearchText.Length = 0 Then
            Exit Sub
        End If

        ' The view is replaced by the matches alone; an empty search leaves it unchanged, and the
        ' sort toggle restores the full list.
        DialogList.Clear()

        For Each Data As DialogBoxType In List_A
            ' Index 1 searches the message body: the RTF is loaded into a scratch RichTextBox so
            ' Find matches its plain text and returns -1 when absent; any other index matches the
            ' display name with InStr, which returns 0 when absent.
            If Combo_X01.SelectedIndex = 1 Then
                TempRichTextBox.Clear()

                TempRichTextBox.Rtf = Data.DialogData

                If TempRichTextBox.Find(SearchText) > -1 Then
                    DialogList.Add(Data)
                End If
            Else
                If InStr(Data.DialogUser, SearchText) > 0 Then
                    DialogList.Add(Data)
                End If
            End If
        Next

        Text_X01.Text = ""
    End Sub

    Private Sub Text_X01_KeyDown(sender As Object, e As KeyEventArgs) Handles Text_X01.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter runs the same search as the search button.
                Call Picture_X01_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub Menu_Refresh_Click(sender As Object, e As EventArgs) Handles Menu_Refresh.Click
        Socket.SendData("DE")
    End Sub

    Private Sub Menu_DelS_Click(sender As Object, e As EventArgs) Handles Menu_DelS.Click
        If Data_A01.SelectedRows.Count > 0 Then
            If ShowQuestionBox("텍스톡 메신저", "선택한 메시지를 삭제 하시겠습니까?", False) Then
                For Each Data As DataGridViewRow In Data_A01.SelectedRows
                    ' Grid row indexes are used to look up DialogList, so the grid rows must be in
                    ' DialogList order.
                    Socket.SendData("DC" + DialogList.Item(Data.Index).DialogID)
                Next

                ' The refresh request is sent once, after all the delete requests.
                Call Socket.SendData("DE")
            End If
        End If
    End Sub

    Private Sub Menu_DelA_Click(sender As Object, e As EventArgs) Handles Menu_DelA.Click
        If ShowQuestionBox("텍스톡 메신저", "모든 메시지를 삭제 하시겠습니까?", False) Then
            For I = 0 To DialogList.Count - 1
                Call Socket.SendData("DC" + DialogList.Item(I).DialogID)
            Next

            Call Socket.SendData("DE")
        End If
    End Sub

#End Region
End Class
