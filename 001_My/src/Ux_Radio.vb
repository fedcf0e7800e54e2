''' <summary>
''' Radio-style selector that shows one of two background images for its checked state, while
''' Label_01 shows UxText in UxColor. A click on the control or its label can only turn it on, and
''' raises UxChange; turning it off, as for the other options in a group, is left to code setting
''' UxCheck, which raises nothing.
''' </summary>
Public Class Ux_Radio

    Public Event UxChange(ByVal sender As Object)

    Private _Checked As Boolean
    Private _Image As Image
    Private _Color As Color
    Private _Text As String


    Public Property UxCheck As Boolean

        Get
            UxCheck = _Checked
        End Get

        Set(value As Boolean)
            _Checked = value

            If value = True Then
                Me.BackgroundImage = Resource_Messenger.체크박스_선택3

            Else
                Me.BackgroundImage = Resource_Messenger.체크박스3

            End If

        End Set
    End Property

    Public Property UxColor As Color
        Get
            UxColor = _Color
        End Get
        Set(value As Color)
            _Color = value
            Label_01.ForeColor = _Color
        End Set
    End Property

    Public Property UxText As String
        Get
            UxText = _Text
        End Get
        Set(value As String)
            _Text = value
            Label_01.Text = _Text
        End Set
    End Property


    Private Sub Ux_Radio_Click(sender As Object, e As EventArgs) Handles Me.Click
        ' A click on an option that is already checked does nothing and raises no event, so
        ' repeated clicks do not notify handlers again.
        If _Checked = False Then

            _Checked = Not _Checked

            If _Checked = True Then
                Me.BackgroundImage = Resource_Messenger.체크박스_선택3

            Else
                Me.BackgroundImage = Resource_Messenger.체크박스3
            End If

            RaiseEvent UxChange(Me)

        End If

    End Sub

    Private Sub Label_01_Click(sender As Object, e As EventArgs) Handles Label_01.Click
        ' Repeats the control's click handling so the text acts as part of the button.
        If _Checked = False Then

            _Checked = Not _Checked

            If _Checked = True Then
                Me.BackgroundImage = Resource_Messenger.체크박스_선택3

            Else
                Me.BackgroundImage = Resource_Messenger.체크박스3
            End If

            RaiseEvent UxChange(Me)
        End If

    End Sub


End Class
