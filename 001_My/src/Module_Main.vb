' The part of Module_Main that the messenger and its updater both compile: the window helpers
' of their borderless, picture-shaped windows.
Partial Module Module_Main

    Public Declare Function ReleaseCapture Lib "user32.dll" () As Integer
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HTCAPTION As Integer = 2
    Public Const HTBOTTOMRIGHT As Integer = 17

    ' Moves a borderless window as if its caption were dragged.
    Public Sub ControlDrag(ByVal hWnd As IntPtr)
        ReleaseCapture()
        SendMessage(hWnd, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ' Resizes a borderless window as if its bottom-right corner were dragged.
    Public Sub ControlResize(ByVal hWnd As IntPtr)
        ReleaseCapture()
        SendMessage(hWnd, WM_NCLBUTTONDOWN, HTBOTTOMRIGHT, 0)
    End Sub

    ' The shape of a picture: every pixel that is not fully transparent, row by row.
    ' Flag is the callers' own mark for large pictures; the shape is read the same way.
    Public Function GetRegion(ByVal Bmp As Bitmap, ByVal Flag As Boolean) As Region
        Dim Result As New Region(Rectangle.Empty)
        If Bmp Is Nothing Then Return Result
        For Y As Integer = 0 To Bmp.Height - 1
            Dim X As Integer = 0
            Do While X < Bmp.Width
                If Bmp.GetPixel(X, Y).A = 0 Then
                    X += 1
                Else
                    Dim Start As Integer = X
                    Do While X < Bmp.Width AndAlso Bmp.GetPixel(X, Y).A <> 0
                        X += 1
                    Loop
                    Result.Union(New Rectangle(Start, Y, X - Start, 1))
                End If
            Loop
        Next
        Return Result
    End Function

End Module
