' The progress bar a chat window puts into its text for each file transfer. Mode True is a direct
' link between the two messengers, False a transfer through the server.
Public Class Control_Progress
    Inherits Control

    Public Mode As Boolean
    Public Percent As Integer
    Public FilePosition As String = ""

    Public Sub New()
        Me.Size = New Size(200, 16)
        Me.DoubleBuffered = True
        Me.BackColor = Color.White
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim Bar As Color = If(Mode, Color.FromArgb(0, 128, 200), Color.FromArgb(120, 160, 60))
        Using Fill As New SolidBrush(Bar)
            e.Graphics.FillRectangle(Fill, 0, 0, CInt(Width * Math.Min(100, Math.Max(0, Percent)) / 100), Height)
        End Using
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        TextRenderer.DrawText(e.Graphics, Percent & "% " & FilePosition, Font, ClientRectangle, Color.Black)
    End Sub

End Class
