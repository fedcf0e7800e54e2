' Captures the screen area under the picture box, shows it there, and lets the user copy it to the
' clipboard or save it as an image file. Capture goes through GDI: a bitmap is filled from the
' display, turned into a .NET Bitmap in oBackground, then cropped to the picture box's size and
' shown in pic. Copy and save read their image from pic.Image, so each capture must finish before
' either uses the image. The Hold check box keeps the shown image when the form moves and skips
' the fresh capture before saving.
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing
Imports System.Runtime.InteropServices

Public Class Form_cap
    Private Declare Function CreateDC Lib "gdi32" Alias "CreateDCA" (ByVal lpDriverName As String, ByVal lpDeviceName As String, ByVal lpOutput As String, ByVal lpInitData As String) As Int32
    Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Int32) As Int32
    Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32) As Int32
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Int32, ByVal nIndex As Int32) As Int32
    Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Int32, ByVal hObject As Int32) As Int32
    Private Declare Function BitBlt Lib "GDI32" (ByVal srchDC As Int32, ByVal srcX As Int32, ByVal srcY As Int32, ByVal srcW As Int32, ByVal srcH As Int32, ByVal desthDC As Int32, ByVal destX As Int32, ByVal destY As Int32, ByVal op As Int32) As Int32
    Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Int32) As Int32
    Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As Int32) As Int32
    Private Const SRCCOPY = &HCC0020
    ''' <summary>
    ''' Latest capture, replaced on every capture; GetScreenImage crops from it.
    ''' </summary>
    Dim oBackground As Bitmap
    ''' <summary>
    ''' Width and height reported for the display, used as the size of each GDI bitmap.
    ''' </summary>
    Dim FW As Int32
    Dim FH As Int32
 
    Protected Sub CaptureScreen()
        Dim ScrDC, memDC, memBM, OldBM As Int32
        ScrDC = CreateDC("DISPLAY", "", "", "")
        memDC = CreateCompatibleDC(ScrDC)

        FW = GetDeviceCaps(ScrDC, 8)
        FH = GetDeviceCaps(ScrDC, 10)
        memBM = CreateCompatibleBitmap(ScrDC, FW, FH)

        ' The bitmap must be selected into the memory DC for BitBlt to draw into it, and the old
        ' one is put back afterwards so the bitmap is free to convert.
        OldBM = SelectObject(memDC, memBM)

        BitBlt(memDC, 0, 0, FW, FH, ScrDC, 0, 0, SRCCOPY)
        memBM = SelectObject(memDC, OldBM)

        DeleteDC(ScrDC)
        DeleteDC(memDC)

        ' FromHbitmap makes a GDI+ copy, so the GDI bitmap can be deleted straight after.
        oBackground = Bitmap.FromHbitmap(New IntPtr(memBM))

        DeleteObject(memBM)

    End Sub
    ''' <summary>
    ''' Copies a picWidth by picHeight region starting at screen point (X1, Y1) into the top-left
    ''' corner of a full-screen bitmap. For example, X1=100, Y1=200, 300 by 150 copies screen pixels
    ''' 100–399 by 200–349 to pixels 0–299 by 0–149.
    ''' </summary>
    Protected Sub CaptureScreenByCoord(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal picWidth As Integer, ByVal picHeight As Integer)
        Dim ScrDC, memDC, memBM, OldBM As Int32
        ScrDC = CreateDC("DISPLAY", "", "", "")
        memDC = CreateCompatibleDC(ScrDC)

        FW = GetDeviceCaps(ScrDC, 8)
        FH = GetDeviceCaps(ScrDC, 10)
        memBM = CreateCompatibleBitmap(ScrDC, FW, FH)

        OldBM = SelectObject(memDC, memBM)

        BitBlt(memDC, 0, 0, picWidth, picHeight, ScrDC, X1, Y1, SRCCOPY)
        memBM = SelectObject(memDC, OldBM)

        DeleteDC(ScrDC)
        DeleteDC(memDC)

        ' Disposes the previous capture before replacing it.
        If oBackground IsNot Nothing Then oBackground.Dispose()
        oBackground = Bitmap.FromHbitmap(New IntPtr(memBM))

        DeleteObject(memBM)

    End Sub


    ' =========================================================
    ' 함 수 명 : GetScreenImage
    ' 함수 출력 : 화면의 일부를 UserControl Picture Box에 표시
    ' =========================================================
    Dim ProgramName As String = "GetScreen"
    Public Sub GetScreenImage()
        ' Clears and repaints pic first, so the old image isn't among the captured pixels.
        pic.Image = Nothing
        pic.Refresh()

        ' pic's top-left on screen, whatever this system's border and title bar sizes.
        CaptureScreenByCoord(pic.PointToScreen(Point.Empty).X, pic.PointToScreen(Point.Empty).Y, pic.Width, pic.Height)
        ' Drawing the screen-sized oBackground into a bitmap of pic's size keeps only its top-left
        ' part, which is exactly the region just copied.
        Dim oForeground As New Bitmap(pic.Width, pic.Height)
        Dim g As Graphics = Graphics.FromImage(oForeground)
        g.DrawImage(oBackground, 0, 0, oBackground.Width, oBackground.Height)
        g.Dispose()

        pic.Image = oForeground
    End Sub


    Private Sub Form_cap_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Moving the form makes the shown image stale, so it is dropped unless Hold is checked.
        If chkHold.Checked = False Then
            pic.Image = Nothing
        End If
    End Sub

    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click

        ' With Hold checked, the image already shown is saved without recapturing.
        If chkHold.Checked = False Then
            GetScreenImage()
        End If

        SaveAs("텍스톡스크린샷.png")
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Copy always recaptures first, whatever Hold is.
        GetScreenImage()
        My.Computer.Clipboard.SetImage(pic.Image)
    End Sub

    ' =========================================================
    ' 함 수 명 : SaveAs
    ' 함수 출력 : 그림을 파일로 저장            
    ' =========================================================
    Public Sub SaveAs(ByVal DefaultFileName As String)
        ' Configure save file dialog box
        Dim saveFileDialog1 As SaveFileDialog = New SaveFileDialog()
        ' Any failure from the dialog or from saving ends up in the message box below.
        Try
            With saveFileDialog1
                .CheckPathExists = True
                .CreatePrompt = False
                .OverwritePrompt = True
                .ValidateNames = True


                ' Configure save file dialog box
                .FileName = DefaultFileName
                .DefaultExt = ""
                .Filter = _
                        "PNG (*.png)|*.png|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|ICON (*.ico)|*.ico"
                ' Index 1 is the PNG entry; indexes follow the filter's order, starting at 1.
                .FilterIndex = 1
                ' Show save file dialog box
                Dim result As DialogResult = .ShowDialog()

                ' Process save file dialog box results
                If (result = DialogResult.OK) Then
                    ' Save image
                    Select Case .FilterIndex
                        Case 1
                            pic.Image.Save(.FileName, ImageFormat.Png)
                        Case 2
                            pic.Image.Save(.FileName, ImageFormat.Bmp)
                        Case 3
                            pic.Image.Save(.FileName, ImageFormat.Gif)
                        Case 4
                            pic.Image.Save(.FileName, ImageFormat.Jpeg)
                        Case 5
                            ' Save icon
                            pic.Image.Save(.FileName, ImageFormat.Icon)

                    End Select
                End If
            End With
        Catch FileError As Exception
            MsgBox("그림을 저장하지 못했습니다." & vbCrLf & FileError.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Form_cap_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Shows the capture size for the current layout, for example "300x150".
        lblSize.Text = pic.Width & "x" & pic.Height
    End Sub
End Class
