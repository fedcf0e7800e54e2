' Handles events for the settings form: custom painting of the frames around its text inputs,
' selecting text on focus, camera resolution and settings calls, switching between tab pages, and
' pairing two voice quality options. Each frame panel is painted white when the input it surrounds
' is enabled and white smoke when it is disabled, then given a silver border. The five tab buttons
' share one handler that highlights the clicked button and shows only its matching page panel. The
' two radio handlers keep the pair in opposite states.
Partial Public Class Form_Setting
    Inherits System.Windows.Forms.Form

    '패널2 그리기
    Private Sub Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        ' Drawing goes through a Graphics object made by CreateGraphics rather than through
        ' e.Graphics, so this method owns it and must dispose of it at the end.
        Dim Canvas As Graphics = Me.Panel2.CreateGraphics()

        ' The fill follows the nickname input's Enabled state, so the frame looks like part of
        ' that input. Toggling Enabled does not repaint the panel by itself; the colour changes on
        ' the panel's next paint.
        If Me.MyNickNameText.Enabled = True Then
            Canvas.FillRectangle(Brushes.White, 0, 0, Me.Panel2.Width, Me.Panel2.Height)
        Else
            Canvas.FillRectangle(Brushes.WhiteSmoke, 0, 0, Me.Panel2.Width, Me.Panel2.Height)
        End If

        ' The border is drawn after the fill, because filling the whole panel last would paint
        ' over it.
        ControlPaint.DrawBorder(Canvas, Panel2.ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
        ' Releases the Graphics object created above. Every paint creates a new one, so skipping
        ' this leaks one object per repaint.
        Canvas.Dispose()
    End Sub

    '패널5 그리기
    Private Sub Panel5_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint
        Dim Canvas As Graphics = Me.Panel5.CreateGraphics()

        ' Same pattern as Panel2, keyed to the server IP input's Enabled state.
        If Me.MessengerServerIPText.Enabled = True Then
            Canvas.FillRectangle(Brushes.White, 0, 0, Me.Panel5.Width, Me.Panel5.Height)
        Else
            Canvas.FillRectangle(Brushes.WhiteSmoke, 0, 0, Me.Panel5.Width, Me.Panel5.Height)
        End If

        ControlPaint.DrawBorder(Canvas, Panel5.ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
        Canvas.Dispose()
    End Sub

    '패널6 그리기
    Private Sub Panel6_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel6.Paint
        Dim Canvas As Graphics = Me.Panel6.CreateGraphics()

        ' Same pattern as Panel2, keyed to the server port input's Enabled state.
        If Me.MessengerServerPortNoText.Enabled = True Then
            Canvas.FillRectangle(Brushes.White, 0, 0, Me.Panel6.Width, Me.Panel6.Height)
        Else
            Canvas.FillRectangle(Brushes.WhiteSmoke, 0, 0, Me.Panel6.Width, Me.Panel6.Height)
        End If

        ControlPaint.DrawBorder(Canvas, Panel6.ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
        Canvas.Dispose()
    End Sub

    '패널8 그리기 - 이전 비밀번호
    Private Sub Panel8_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel8.Paint
        Dim Canvas As Graphics = Me.Panel8.CreateGraphics()

        ' Same pattern as Panel2, keyed to the previous password input's Enabled state.
        If Me.TextBox_PrevPassword.Enabled = True Then
            Canvas.FillRectangle(Brushes.White, 0, 0, Me.Panel8.Width, Me.Panel8.Height)
        Else
            Canvas.FillRectangle(Brushes.WhiteSmoke, 0, 0, Me.Panel8.Width, Me.Panel8.Height)
        End If

        ControlPaint.DrawBorder(Canvas, Panel8.ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
        Canvas.Dispose()
    End Sub

    '패널7 그리기 - 새로운 비밀번호
    Private Sub Panel7_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint
        Dim Canvas As Graphics = Me.Panel7.CreateGraphics()

        ' Same pattern as Panel2, keyed to the new password input's Enabled state.
        If Me.TextBox_ChangePassword.Enabled = True Then
            Canvas.FillRectangle(Brushes.White, 0, 0, Me.Panel7.Width, Me.Panel7.Height)
        Else
            Canvas.FillRectangle(Brushes.WhiteSmoke, 0, 0, Me.Panel7.Width, Me.Panel7.Height)
        End If

        ControlPaint.DrawBorder(Canvas, Panel7.ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
        Canvas.Dispose()
    End Sub

    '이전 비밀번호 텍스트 포커스 
    Private Sub TextBox_PrevPassword_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_PrevPassword.GotFocus
        ' Selecting all text on focus lets a new entry replace the old one without clearing it
        ' first.
        Me.TextBox_PrevPassword.SelectAll()
    End Sub

    '새로운 비밀번호 텍스트 포커스 
    Private Sub TextBox_ChangePassword_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_ChangePassword.GotFocus
        Me.TextBox_ChangePassword.SelectAll()
    End Sub

    '콤보박스 해상도 본떠 가기
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' ComboBox2 is emptied before the resolution lookup, so no entries from the previous
        ' selection remain. ComboBox1's displayed text is passed, not its index.
        Me.ComboBox2.Items.Clear()

        '해상도 가지고 오기
        Camera.GetCameraResolution(Me.ComboBox1.Text)

    End Sub

    '설정 페이지 이벤트
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        '설정 페이지
        Camera.DisplaySettingPage()
    End Sub

    '설정 탭 버튼 클릭 이벤트
    Public Sub Button_01_Click(sender As Object, e As System.EventArgs) Handles Button_01.Click, Button_02.Click, Button_03.Click, Button_04.Click, Button_05.Click
        ' Name is read late-bound from an Object sender. The result is compared as text against
        ' each tab button's name, and a sender with any other name leaves all tabs unchanged.
        Dim SenderButtonname As Object = sender.Name

        ' Each branch applies the same three steps. The clicked button becomes white with black
        ' text, the other four get RGB(41, 110, 152) with white text, and only the matching
        ' Panel_A page is made visible. For example, clicking Button_03 shows Panel_A03 and hides
        ' Panel_A01, A02, A04 and A05.
        If SenderButtonname = "Button_01" Then
            Button_01.BackColor = Color.White
            Button_02.BackColor = Color.FromArgb(41, 110, 152)
            Button_03.BackColor = Color.FromArgb(41, 110, 152)
            Button_04.BackColor = Color.FromArgb(41, 110, 152)
            Button_05.BackColor = Color.FromArgb(41, 110, 152)

            Button_01.ForeColor = Color.Black
            Button_02.ForeColor = Color.White
            Button_03.ForeColor = Color.White
            Button_04.ForeColor = Color.White
            Button_05.ForeColor = Color.White

            ' Every page's Visible flag is set in every branch, so exactly one page stays shown
            ' whichever page was open before.
            Panel_A01.Visible = True
            Panel_A02.Visible = False
            Panel_A03.Visible = False
            Panel_A04.Visible = False
            Panel_A05.Visible = False

        ElseIf SenderButtonname = "Button_02" Then
            Button_01.BackColor = Color.FromArgb(41, 110, 152)
            Button_02.BackColor = Color.White
            Button_03.BackColor = Color.FromArgb(41, 110, 152)
            Button_04.BackColor = Color.FromArgb(41, 110, 152)
            Button_05.BackColor = Color.FromArgb(41, 110, 152)

            Button_01.ForeColor = Color.White
            Button_02.ForeColor = Color.Black
            Button_03.ForeColor = Color.White
            Button_04.ForeColor = Color.White
            Button_05.ForeColor = Color.White


            Panel_A02.Visible = True
            Panel_A01.Visible = False
            Panel_A03.Visible = False
            Panel_A04.Visible = False
            Panel_A05.Visible = False

        ElseIf SenderButtonname = "Button_03" Then
            Button_01.BackColor = Color.FromArgb(41, 110, 152)
            Button_02.BackColor = Color.FromArgb(41, 110, 152)
            Button_03.BackColor = Color.White
            Button_04.BackColor = Color.FromArgb(41, 110, 152)
            Button_05.BackColor = Color.FromArgb(41, 110, 152)

            Button_01.ForeColor = Color.White
            Button_02.ForeColor = Color.White
            Button_03.ForeColor = Color.Black
            Button_04.ForeColor = Color.White
            Button_05.ForeColor = Color.White

            Panel_A03.Visible = True
            Panel_A01.Visible = False
            Panel_A02.Visible = False
            Panel_A04.Visible = False
            Panel_A05.Visible = False

        ElseIf SenderButtonname = "Button_04" Then
            Button_01.BackColor = Color.FromArgb(41, 110, 152)
            Button_02.BackColor = Color.FromArgb(41, 110, 152)
            Button_03.BackColor = Color.FromArgb(41, 110, 152)
            Button_04.BackColor = Color.White
            Button_05.BackColor = Color.FromArgb(41, 110, 152)

            Button_01.ForeColor = Color.White
            Button_02.ForeColor = Color.White
            Button_03.ForeColor = Color.White
            Button_04.ForeColor = Color.Black
            Button_05.ForeColor = Color.White

            Panel_A04.Visible = True
            Panel_A01.Visible = False
            Panel_A02.Visible = False
            Panel_A03.Visible = False
            Panel_A05.Visible = False

        ElseIf SenderButtonname = "Button_05" Then
            Button_01.BackColor = Color.FromArgb(41, 110, 152)
            Button_02.BackColor = Color.FromArgb(41, 110, 152)
            Button_03.BackColor = Color.FromArgb(41, 110, 152)
            Button_04.BackColor = Color.FromArgb(41, 110, 152)
            Button_05.BackColor = Color.White

            Button_01.ForeColor = Color.White
            Button_02.ForeColor = Color.White
            Button_03.ForeColor = Color.White
            Button_04.ForeColor = Color.White
            Button_05.ForeColor = Color.Black

            Panel_A05.Visible = True
            Panel_A01.Visible = False
            Panel_A02.Visible = False
            Panel_A03.Visible = False
            Panel_A04.Visible = False
        End If
    End Sub


    '음성 전송 품질
    Private Sub Ux_Radio1_UxChange(sender As Object) Handles Ux_Radio1.UxChange
        ' Ux_Radio2 is set to the opposite of Ux_Radio1, so the two voice quality options stay
        ' mutually exclusive when Ux_Radio1 changes.
        If Ux_Radio1.UxCheck = True Then
            Ux_Radio2.UxCheck = False
        Else
            Ux_Radio2.UxCheck = True
        End If
    End Sub

    '음성 전송 품질
    Private Sub Ux_Radio2_UxChange(sender As Object) Handles Ux_Radio2.UxChange
        ' Ux_Radio2's own state is not read here. Ux_Radio1 is simply inverted from its current
        ' value: checked becomes unchecked and unchecked becomes checked.
        If Ux_Radio1.UxCheck = True Then
            Ux_Radio1.UxCheck = False
        Else
            Ux_Radio1.UxCheck = True
        End If
    End Sub

    Private Sub Panel_A03_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel_A03.Paint

    End Sub
End Class
