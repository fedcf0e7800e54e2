' Runs one side of a video and voice call window: a Class_xSocket carries camera frames and voice
' packets, a waveIn recorder captures microphone audio and a waveOut player plays the peer's
' audio. The form either listens (Ready) or dials (Connect), and on the dialing side a direct
' connection that closes falls back once to a relay server. Socket events are moved to the UI
' thread with BeginInvoke and dispatched by instruction code. Each recorded buffer passes through
' LinearToMuLaw, gets a 12-byte RTP-style header and is sent. Recorder and player each run a
' worker thread that an AutoResetEvent wakes; their driver callbacks signal that event and share
' state with the worker under a lock.
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class Form_Video

	Private WithEvents Socket As New Class_xSocket
	Private WithEvents Recorder As New Class_Recorder
	Private WithEvents Player As New Class_Player

	''' <summary>
	''' Header state for outgoing voice packets. SequenceNumber and Timestamp persist between
	''' recorded buffers and advance under RecordLock. PlayVoice parses incoming packets into a
	''' fresh instance, so received data never overwrites this one.
	''' </summary>
	Private Packet As New Class_Packet

	''' <summary>
	''' These delegate types match the socket event signatures, so BeginInvoke can forward the same
	''' arguments to the UI-thread handlers.
	''' </summary>
	Private Delegate Sub SocketAccept()
	Private Delegate Sub SocketConnect()
	Private Delegate Sub SocketDataArrival(ByVal Inst As Int16, ByVal Data As Byte())
	Private Delegate Sub SocketError(ByVal CloseCode As Int32)

	Protected Overrides ReadOnly Property CreateParams() As CreateParams
		Get
			Dim Params As CreateParams = MyBase.CreateParams
			' Adds one extra window-style bit and one class-style bit to the defaults the base
			' form computes. WinForms reads this property when the window handle is created, so a
			' change here only affects new handles.
			Params.Style = Params.Style Or &H20000
			Params.ClassStyle = Params.ClassStyle Or &H8
			Return Params
		End Get
	End Property


#Region " Private: 소켓 이벤트 처리 "

	''' <summary>
	''' Each delegate is created once and reused for every BeginInvoke, so a socket event does not
	''' allocate a new one.
	''' </summary>
	Private SocketAcceptProcessDelegate As New SocketAccept(AddressOf SocketAcceptProcess)
	Private SocketConnectProcessDelegate As New SocketConnect(AddressOf SocketConnectProcess)
	Private SocketDataProcessDelegate As New SocketDataArrival(AddressOf SocketDataArrivalProcess)
	Private SocketErrorProcessDelegate As New SocketError(AddressOf SocketErrorProcess)

	Private Sub Socket_SocketAccept() Handles Socket.xAccept
		' BeginInvoke queues the handler on the form's UI thread, so the processing methods below
		' can touch controls whatever thread raised the event. It throws if the form has no window
		' handle, for example while closing, and that exception is discarded.
		Try
			Me.BeginInvoke(SocketAcceptProcessDelegate)
		Catch
		End Try
	End Sub

	Private Sub Socket_SocketConnect() Handles Socket.xConnect
		Try
			Me.BeginInvoke(SocketConnectProcessDelegate)
		Catch
		End Try
	End Sub

	Private Sub Socket_SocketDataArrival(Inst As Int16, Data As Byte()) Handles Socket.xReceive
		Try
			Me.BeginInvoke(SocketDataProcessDelegate, Inst, Data)
		Catch
		End Try
	End Sub

	Private Sub Socket_SocketClose(CloseCode As Integer) Handles Socket.xClose
		Try
			Me.BeginInvoke(SocketErrorProcessDelegate, CloseCode)
		Catch
		End Try
	End Sub


	''' <summary>
	''' Runs on the listening side once the peer connects. It sends the local login and the
	''' destination ID, separated by ChrW(2), as instruction 23, which the peer's
	''' SocketDataArrivalProcess treats as the start of the call.
	''' </summary>
	Private Sub SocketAcceptProcess()
		Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(MyInfo.LoginID + ChrW(2) + IsExtendDestinationID)
		Socket.SendData(23, Buffer)
	End Sub

	''' <summary>
	''' The greeting depends on the route. A direct peer connection (ConnectMode 0) gets the same
	''' binary instruction 23 as the accept side. A relay connection (ConnectMode 1) gets a string
	''' prefixed with "AA", sent through the string overload of SendData.
	''' </summary>
	Private Sub SocketConnectProcess()
		Dim Buffer As Byte()
		If ConnectMode = 0 Then
			Buffer = System.Text.Encoding.UTF8.GetBytes(MyInfo.LoginID + ChrW(2) + IsExtendDestinationID)
			Socket.SendData(23, Buffer)
		Else
			Socket.SendData("AA" + MyInfo.LoginID + ChrW(2) + IsExtendDestinationID)
		End If
	End Sub

	''' <summary>
	''' OperationMode 0 is the listening side, which closes on close code 1 or 2. OperationMode 1 is
	''' the dialing side: code 1 on a direct attempt switches once to the relay server, while code 1
	''' on the relay, or code 2, closes the window. Any other code leaves the form open.
	''' </summary>
	Private Sub SocketErrorProcess(CloseCode As Int32)
		Select Case OperationMode
			Case 0
				Select Case CloseCode
					Case 1
						Me.Close()
					Case 2
						Me.Close()
				End Select
			Case 1
				Select Case CloseCode
					Case 1
						If ConnectMode = 0 Then
							' ConnectMode is set before reconnecting so SocketConnectProcess sends
							' the relay greeting, and so a further code 1 closes the form instead
							' of retrying again.
							ConnectMode = 1

							Label_State.Text = "중계 서버에 연결중 입니다."
							Socket.Close()
							Socket.RemoteHost = MessengerServerIP
							Socket.RemotePort = ExtraServicePortNo
							Socket.Connect()

							' Tells the main server about the switch to relay with an SB6 message:
							' login, destination and GUID fields, each terminated by ChrW(2).
							Form_Main.Socket.SendData("SB6" + ChrW(2) + MyInfo.LoginID + ChrW(2) + IsExtendDestinationID + ChrW(2) + IsExtendGuID + ChrW(2))
						Else
							Me.Close()
						End If
					Case 2
						Me.Close()
				End Select
		End Select
	End Sub

	''' <summary>
	''' Frames travel in a self-pacing round trip. A 25 is answered with a local capture tagged 24.
	''' A received 24 is drawn and, after DisplayCamera's 50 ms delay, answered with a new 25, so
	''' one frame flows per exchange. Only 24 payloads are drawn; the image sent with a 25 is not
	''' displayed here.
	''' </summary>
	Private Sub SocketDataArrivalProcess(Inst As Int16, Data As Byte())
		Select Case Inst
			Case 0, 23
				' Code 0 or 23 starts the call: the status label is hidden, the first frame is
				' sent to begin the exchange, and capture and playback open on the configured
				' devices.
				Label_State.Visible = False

				Socket.SendData(25, Camera.ImageCapture())
				Recorder.Start(EnvironmentInfo.AudioCaptureDevice)
				Player.Open(EnvironmentInfo.AudioOutputDevice)
			Case 24
				DisplayCamera(Data)
			Case 25
				Socket.SendData(24, Camera.ImageCapture())
			Case 26
				PlayVoice(Data)
		End Select
	End Sub

#End Region


#Region " Public: 내부 함수 "

	''' <summary>
	''' Stop must come first because Start does nothing and returns False while a recording is
	''' running. Restarting is what lets a device changed in settings take effect.
	''' </summary>
	Public Sub ChangeAudioIn()
		Recorder.Stop()
		Recorder.Start(EnvironmentInfo.AudioCaptureDevice)
	End Sub

	''' <summary>
	''' Same pattern for playback: Open does nothing while the player is open, so the player is
	''' closed before reopening on the new device.
	''' </summary>
	Public Sub ChangeAudioOut()
		Player.Close()
		Player.Open(EnvironmentInfo.AudioOutputDevice)
	End Sub

#End Region


#Region " Private: 레코더, 플레이어 이벤트 및 관련 함수 "


	''' <summary>
	''' DataRecorded is raised on the recorder's worker thread, not the UI thread. This lock makes
	''' building and sending each voice packet one step, which guards the shared Packet header
	''' fields.
	''' </summary>
	Private ReadOnly RecordLock As New Object

	''' <summary>
	''' Each recorded buffer becomes a 12-byte header plus the LinearToMuLaw payload, sent as
	''' instruction 26; the peer's PlayVoice reverses this. Any failure drops that buffer silently.
	''' </summary>
	Private Sub Recorder_DataRecorded(ByVal Data() As Byte) Handles Recorder.DataRecorded
		Try
			SyncLock RecordLock
				Dim PayLoad As Byte() = LinearToMuLaw(Data, 16, 1)

				Try
					' SequenceNumber + 1 widens to Integer, so at 65535 the sum is 65536 and
					' Convert.ToUInt16 throws. The catch wraps the counter to 0.
					Packet.SequenceNumber = Convert.ToUInt16(Packet.SequenceNumber + 1)
				Catch
					Packet.SequenceNumber = 0
				End Try

				Try
					' The timestamp advances by the payload's byte count per packet. If the
					' Integer sum overflows, the exception is caught and the timestamp restarts at
					' 0.
					Packet.Timestamp = Convert.ToInt32(Packet.Timestamp + PayLoad.Length)
				Catch
					Packet.Timestamp = 0
				End Try

				Dim Header As Byte() = Packet.ToBytes
				' The buffer holds header plus payload. A 512-byte payload gives 524 bytes: header
				' in bytes 0–11, audio from byte 12.
				Dim Buffer As Byte() = New Byte(PayLoad.Length + 12 - 1) {}

				Array.Copy(Header, 0, Buffer, 0, 12)
				Array.Copy(PayLoad, 0, Buffer, 12, PayLoad.Length)

				Socket.SendData(26, Buffer)
			End SyncLock
		Catch
		End Try
	End Sub

#End Region


#Region " Private: 비디오 관련 함수 "

	''' <summary>
	''' Parses into a local Class_Packet whose Data starts as Nothing. A packet under 12 bytes, or
	''' one whose CSRC count makes the header longer than the packet, leaves Data as Nothing and is
	''' skipped. A packet that is exactly header length yields an empty array.
	''' </summary>
	Private Sub PlayVoice(ByVal Data As Byte())
		Dim Packet As New Class_Packet()

		Packet.Parse(Data)

		If Packet.Data IsNot Nothing Then
			' The False argument makes PlayData return without waiting for playback, so the UI
			' thread is not held up.
			Player.PlayData(MulawToLinear(Packet.Data, 16, 1), False)
		End If
	End Sub

	''' <summary>
	''' A payload longer than one byte is decoded as an image. One byte or less means the peer sent
	''' no picture; that clears the stored frame and shows the background.
	''' </summary>
	Private Sub DisplayCamera(ByVal Data As Byte())
		If Data.Length > 1 Then
			Dim Stm As New IO.MemoryStream(Data)
			Dim Bit As New Bitmap(Stm)

			If BufferBitmap IsNot Nothing Then
				BufferBitmap.Dispose()
				BufferBitmap = Nothing
			End If

			' A Bitmap built from a stream needs that stream to stay open, so an independent copy
			' is kept. Stm and Bit can then be disposed while BufferBitmap stays valid for
			' ScreenPanel_Paint and for saving.
			BufferBitmap = New Bitmap(Bit)

			' The panel does not retain anything drawn through CreateGraphics. A later repaint
			' relies on ScreenPanel_Paint redrawing BufferBitmap.
			Dim G As Graphics = ScreenPanel.CreateGraphics()
			G.DrawImage(Bit, 0, 0, ScreenPanel.Width, ScreenPanel.Height)
			G.Dispose()
			Stm.Dispose()
			Bit.Dispose()
		Else
			' Because of the BufferBitmap check, the blank-screen path runs only on the first
			' empty frame after a picture. Later empty frames change nothing on screen but still
			' request the next frame below.
			If BufferBitmap IsNot Nothing Then
				BufferBitmap.Dispose()
				BufferBitmap = Nothing

				Dim G As Graphics = ScreenPanel.CreateGraphics()
				G.DrawRectangle(Pens.Black, 0, 0, ScreenPanel.Width, ScreenPanel.Height)
				G.Dispose()

				ScreenPanel.BackgroundImage = Resource_Messenger.화상채팅_배경
			End If
		End If

		' The next-frame request is sent on every call, image or not, so the exchange continues
		' even when the peer has no picture.
		Delay(50)
		Socket.SendData(25, Camera.ImageCapture())
	End Sub

	''' <summary>
	''' Polls the clock while pumping messages, so the UI stays responsive. Other queued BeginInvoke
	''' handlers, including further socket events, can run inside this wait. Delay(50) returns once
	''' more than 50 ms have passed.
	''' </summary>
	Public Sub Delay(ByVal DelayTime As Single)
		Dim StartTime As DateTime = Now
		Do Until Now.Subtract(StartTime).TotalMilliseconds > DelayTime
			Application.DoEvents()
		Loop
	End Sub

#End Region


#Region " Private: 화면 컨트롤 Handles "

	''' <summary>
	''' Last decoded remote frame, owned by the form. It is replaced on each new frame, disposed on
	''' an empty one, and read by Paint and by image saving.
	''' </summary>
	Private BufferBitmap As Bitmap
	''' <summary>
	''' 0 when this side listens (Ready), 1 when it dials (Connect). SocketErrorProcess chooses its
	''' reaction from it.
	''' </summary>
	Private OperationMode As Int32
	''' <summary>
	''' 0 for a direct peer connection, 1 for the relay server. It selects the greeting format and
	''' whether a close falls back to relay.
	''' </summary>
	Private ConnectMode As Int32
	''' <summary>
	''' Builds and parses the 12-byte RTP fixed header. Byte 0 holds version (2 bits), padding,
	''' extension and CSRC count (4 bits). Byte 1 holds marker and payload type (7 bits). Sequence
	''' number, timestamp and source ID follow in big-endian order.
	''' </summary>
	Private Class Class_Packet
		Public HeaderLength As Integer = 12
		Public Version As Integer = 0
		Public Padding As Boolean = False
		Public Extension As Boolean = False
		Public CSRCCount As Integer = 0
		Public Marker As Boolean = False
		Public PayloadType As Integer = 0
		Public SequenceNumber As UInt16 = 0
		Public Timestamp As Integer = 0
		Public SourceId As Integer = 0
		Public Data As Byte()

		''' <summary>
		''' Fields are overwritten only when at least 12 bytes arrive. The payload starts after 12 +
		''' 4 × CSRCCount bytes, so a 524-byte packet with CSRC count 0 gives a 512-byte Data.
		''' </summary>
		Public Sub Parse(ByVal Data As Byte())
			If Data.Length >= 12 Then
				Version = ByteToInteger(Data(0), 6, 2)
				Padding = Convert.ToBoolean(ByteToInteger(Data(0), 5, 1))
				Extension = Convert.ToBoolean(ByteToInteger(Data(0), 4, 1))
				CSRCCount = ByteToInteger(Data(0), 0, 4)
				Marker = Convert.ToBoolean(ByteToInteger(Data(1), 7, 1))
				PayloadType = ByteToInteger(Data(1), 0, 7)
				HeaderLength = 12 + (CSRCCount * 4)

				' Bytes are reversed before BitConverter so the big-endian wire order reads
				' correctly on a little-endian host: wire bytes &H12 &H34 give SequenceNumber
				' &H1234.
				Dim SND As Byte() = {Data(3), Data(2)}
				SequenceNumber = BitConverter.ToUInt16(SND, 0)

				Dim TS As Byte() = {Data(7), Data(6), Data(5), Data(4)}
				Timestamp = BitConverter.ToInt32(TS, 0)

				Dim SI As Byte() = {Data(11), Data(10), Data(9), Data(8)}
				SourceId = BitConverter.ToInt32(SI, 0)


				If Data.Length >= HeaderLength Then
					ReDim Me.Data(Data.Length - HeaderLength - 1)
					Array.Copy(Data, HeaderLength, Me.Data, 0, Data.Length - HeaderLength)
				End If
			End If
		End Sub

		''' <summary>
		''' Extracts Length bits starting at bit Start. For the version field, Start 6 and Length 2
		''' build mask &amp;HC0, and byte &amp;H80 gives (&amp;H80 And &amp;HC0) &gt;&gt; 6 = 2.
		''' </summary>
		Private Function ByteToInteger(ByVal Value As Byte, ByVal Start As Integer, ByVal Length As Integer) As Integer
			Dim Temp As Byte = 0
			For i As Integer = 0 To Length - 1
				Temp = Temp Or (1 << Start + i)
			Next

			Return Convert.ToInt32((Value And Temp) >> (Start And 7))
		End Function

		''' <summary>
		''' Writes only the 12 fixed bytes. With Version 2 and every flag and count zero, as
		''' Form_Video_Load sets them, byte 0 is &amp;H80 and byte 1 is 0.
		''' </summary>
		Public Function ToBytes() As Byte()
			Dim Header As Byte() = New Byte(11) {}

			Header(0) = CType(Version << 6, Byte)
			Header(0) = Header(0) Or CType(Convert.ToInt32(Padding) << 5, Byte)
			Header(0) = Header(0) Or CType(Convert.ToInt32(Extension) << 4, Byte)
			Header(0) = Header(0) Or CType(CSRCCount, Byte)
			Header(1) = CType(Convert.ToInt32(Marker) << 7, Byte)
			Header(1) = Header(1) Or CType(PayloadType, Byte)

			' On a little-endian host GetBytes returns the low byte first, so the indices are
			' swapped to put the high byte first: &H1234 becomes Header(2) = &H12 and Header(3) =
			' &H34.
			Dim SND As Byte() = BitConverter.GetBytes(SequenceNumber)
			Header(2) = SND(1)
			Header(3) = SND(0)

			Dim TSB As Byte() = BitConverter.GetBytes(Timestamp)
			Header(4) = TSB(3)
			Header(5) = TSB(2)
			Header(6) = TSB(1)
			Header(7) = TSB(0)

			Dim SI As Byte() = BitConverter.GetBytes(SourceId)
			Header(8) = SI(3)
			Header(9) = SI(2)
			Header(10) = SI(1)
			Header(11) = SI(0)

			Return Header
		End Function
	End Class

	Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
		If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
	End Sub

	Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
		If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
	End Sub

	''' <summary>
	''' The close and minimize buttons each swap between three images for pressed, hovered and
	''' normal states. The action itself happens on MouseUp.
	''' </summary>
	Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
		PictureBox_Close.Image = Resource_Messenger.닫기3
	End Sub

	Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
		PictureBox_Close.Image = Resource_Messenger.닫기2
	End Sub

	Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
		PictureBox_Close.Image = Resource_Messenger.닫기1
	End Sub

	Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
		PictureBox_Close.Image = Resource_Messenger.닫기1
		Me.Close()
	End Sub

	Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
		PictureBox_Min.Image = Resource_Messenger.최소화3
	End Sub

	Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
		PictureBox_Min.Image = Resource_Messenger.최소화2
	End Sub

	Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
		PictureBox_Min.Image = Resource_Messenger.최소화1
	End Sub

	Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
		PictureBox_Min.Image = Resource_Messenger.최소화1
		Me.WindowState = Windows.Forms.FormWindowState.Minimized
	End Sub

	''' <summary>
	''' Teardown order matters. Audio devices and the camera stop first. The main server then gets
	''' an SB4 message while the shared destination and GUID values still hold this call's IDs. Only
	''' after that are those shared values cleared.
	''' </summary>
	Private Sub Form_Video_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Recorder.Stop()
		Player.Close()
		Camera.Stop()

		Form_Main.Socket.SendData("SB4" + ChrW(2) + MyInfo.LoginID + ChrW(2) + IsExtendDestinationID + ChrW(2) + IsExtendGuID + ChrW(2))
		Socket.Close()
		IsVideoAudio = False
		IsExtendDestinationID = ""
		IsExtendGuID = ""
		MyBase.Dispose()
	End Sub

	Private Sub Form_Video_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
		MainMenu_항상위.Checked = Me.TopMost

		Label_Title.Parent = PictureBox_Title

		PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)

		Me.Width = 320
		Me.Height = 316
		MyPanel.Left = 239
		MyPanel.Top = 232
		MyPanel.Width = 74
		MyPanel.Height = 52

		' Seeds the outgoing header before any audio is recorded. Version 2 makes every packet
		' start with byte &H80, and the sequence number and timestamp start from values drawn from
		' a Random seeded with 0.
		With Packet
			.Version = 2
			.Padding = False
			.Extension = False
			.CSRCCount = 0
			.Marker = False
			.PayloadType = 0
			.SequenceNumber = Convert.ToUInt16(New System.Random(0).Next(65535))
			.Timestamp = Convert.ToInt32(New System.Random(0).Next())
			.SourceId = 0
		End With
	End Sub

	''' <summary>
	''' Listening side: opens a local port and announces it to the main server in an SB5 message so
	''' the peer can dial it. SocketAcceptProcess sends the greeting once the peer connects.
	''' </summary>
	Public Sub Ready()
		OperationMode = 0

		Label_State.Text = "대상 컴퓨터 연결을 대기중 입니다."
		Socket.LocalPort = GetPortNo()
		Socket.Listen()

		' The port number is the last, unterminated field, after four ChrW(2)-terminated fields.
		Form_Main.Socket.SendData("SB5" + ChrW(2) + MyInfo.LoginID + ChrW(2) + IsExtendDestinationID + ChrW(2) + IsExtendGuID + ChrW(2) + Socket.LocalPort.ToString())
	End Sub

	''' <summary>
	''' Dialing side. Data is split on ChrW(2) and its fifth field (index 4) is taken as the peer's
	''' port, so it needs at least five fields. The host is the destination user's private IP. A
	''' later close with code 1 triggers the relay fallback in SocketErrorProcess.
	''' </summary>
	Public Sub Connect(Data As String)
		Dim Temp As String() = Split(Data, ChrW(2))

		OperationMode = 1
		ConnectMode = 0

		Label_State.Text = "대상 컴퓨터에 연결중 입니다."
		Socket.Close()
		Socket.RemoteHost = GetUserInfo(IsExtendDestinationID).PrivateUserIP
		Socket.RemotePort = CInt(Temp(4))
		Socket.Connect()
	End Sub

	''' <summary>
	''' Switches straight to the relay server without the SB6 notice that SocketErrorProcess sends.
	''' ConnectMode 1 selects the relay greeting, and OperationMode is left unchanged.
	''' </summary>
	Public Sub ChangeConnect()
		ConnectMode = 1

		'-- 중계서버 연결중
		Socket.Close()
		Socket.RemoteHost = MessengerServerIP
		Socket.RemotePort = ExtraServicePortNo
		Socket.Connect()
	End Sub

	Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
		Me.Close()
	End Sub

	Private Sub MainMenu_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
		System.Diagnostics.Process.Start("http://www.vendor.example")
	End Sub

	Private Sub MainMenu_창닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_창닫기.Click
		Me.Close()
	End Sub

	''' <summary>
	''' The checked state is flipped first, then copied to TopMost and passed to SetAlwaysOnTop, so
	''' the window and that call receive the same value.
	''' </summary>
	Private Sub MainMenu_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_항상위.Click
		MainMenu_항상위.Checked = Not MainMenu_항상위.Checked
		If MainMenu_항상위.Checked = True Then
			Me.TopMost = True
		Else
			Me.TopMost = False
		End If

		SetAlwaysOnTop(MainMenu_항상위.Checked)
	End Sub

	Private Sub MainMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_환경설정.Click
		If Form_Setting.Visible = False Then
			Form_Setting.Button_01_Click(Form_Setting.Button_05, Nothing)
			Form_Setting.ShowDialog(Me)
		End If
	End Sub

	''' <summary>
	''' The camera starts only when a capture device is configured, meaning the name is neither the
	''' sentinel the audio classes reject nor empty. DoEvents lets pending messages, such as the
	''' first paint, run before Camera.Start.
	''' </summary>
	Private Sub Form_Video_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		If EnvironmentInfo.VideoCaptureDevice <> "장치 없음" And EnvironmentInfo.VideoCaptureDevice <> "" Then
			Application.DoEvents()
			Camera.Start()
		End If

		Me.BringToFront()
		Me.Activate()
	End Sub

	''' <summary>
	''' Frames drawn in DisplayCamera are lost when the panel repaints, so this redraws the buffered
	''' frame scaled to the panel size.
	''' </summary>
	Private Sub ScreenPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ScreenPanel.Paint
		If BufferBitmap IsNot Nothing Then
			Dim G As Graphics = ScreenPanel.CreateGraphics()
			G.DrawImage(BufferBitmap, 0, 0, ScreenPanel.Width, ScreenPanel.Height)
			G.Dispose()
		End If
	End Sub

	Private Sub MainMenu_이미지저장_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_이미지저장.Click
		If BufferBitmap IsNot Nothing Then
			Try
				' The file name comes from the current time to the second, so two saves within the
				' same second target the same file. Errors are ignored.
				BufferBitmap.Save(IO.Path.Combine(EnvironmentInfo.FileReceivePath, "Chat_" + Format(Now, "yyyyMMddHHmmss") + ".Jpg"), Imaging.ImageFormat.Jpeg)
			Catch
			End Try
		End If
	End Sub

	Private Sub MainMenu_받은파일폴더열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
		Try
			' CreateDirectory does nothing when the folder already exists, so the folder is
			' present before Process.Start opens it.
			My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
			Process.Start(EnvironmentInfo.FileReceivePath)
		Catch
		End Try
	End Sub

	''' <summary>
	''' Toggles the enlarged local preview. The form widens from 320 to 642 and MyPanel becomes
	''' 320×240 beside the remote view, or MyPanel returns to the 74×52 inset. Camera.VideoResize is
	''' called afterwards in both cases.
	''' </summary>
	Private Sub MainMenu_내영상크게보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_내영상크게보기.Click
		MainMenu_내영상크게보기.Checked = Not MainMenu_내영상크게보기.Checked
		If MainMenu_내영상크게보기.Checked Then
			Me.Width = 642
			Me.Height = 316
			MyPanel.Left = 320
			MyPanel.Top = 49
			MyPanel.Width = 320
			MyPanel.Height = 240
		Else
			Me.Width = 320
			Me.Height = 316
			MyPanel.Left = 239
			MyPanel.Top = 232
			MyPanel.Width = 74
			MyPanel.Height = 52
		End If
		Camera.VideoResize()
	End Sub

	''' <summary>
	''' Hiding the local preview moves MyPanel off-screen to (-100, -100) rather than hiding it, and
	''' disables the enlarged view. Showing it restores the inset position and re-enables that
	''' option.
	''' </summary>
	Private Sub MainMenu_내영상보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_내영상보기.Click
		MainMenu_내영상보기.Checked = Not MainMenu_내영상보기.Checked
		If MainMenu_내영상보기.Checked Then
			MyPanel.Left = 239
			MyPanel.Top = 232
			MainMenu_내영상크게보기.Enabled = True
			Camera.VideoResize()
		Else
			Me.Width = 320
			Me.Height = 316
			MyPanel.Left = -100
			MyPanel.Top = -100
			MyPanel.Width = 74
			MyPanel.Height = 52
			MainMenu_내영상크게보기.Checked = False
			MainMenu_내영상크게보기.Enabled = False
		End If
	End Sub

#End Region

#Region " 사운드 루틴 "

	''' <summary>
	''' Captures microphone audio through waveIn with 8 buffers of 1024 bytes at 8000 Hz, 16-bit
	''' mono: 512 samples, or 64 ms, per buffer. The driver callback WaveInProc stores the completed
	''' header and signals an AutoResetEvent. The worker OnThreadRecording then copies the bytes
	''' out, raises DataRecorded and re-queues free buffers. Locker guards state shared by Start,
	''' Stop and the worker.
	''' </summary>
	Private Class Class_Recorder
		Private ReadOnly Locker As Object = New Object()

		Private hWaveIn As IntPtr = IntPtr.Zero
		Private WaveInDeviceName As String = ""
		Private IsWaveInOpened As Boolean = False
		Private IsWaveInStarted As Boolean = False
		Private IsThreadRecordingRunning As Boolean = False
		Private IsDataIncomming As Boolean = False

		Private Stopped As Boolean = False

		' 사운드 포맷 옵션
		Private SamplesPerSecond As Integer = 8000
		Private BitsPerSample As Integer = 16
		Private Channels As Integer = 1
		Private BufferCount As Integer = 8
		Private BufferSize As Integer = 1024

		''' <summary>
		''' The header array and each data buffer are pinned so the addresses handed to the driver
		''' stay fixed while it writes into them.
		''' </summary>
		Private WaveInHeaders() As WAVEHDR
		Private GCWaveInHandleBuffers() As GCHandle
		Private GCWaveInHandleHeaderArray As GCHandle
		Private CurrentRecordedHeader As WAVEHDR

		Private DelegateWaveInProc As DelegateWaveInProc = AddressOf WaveInProc
		Private ThreadRecording As Thread
		Private AutoResetEventDataRecorded As AutoResetEvent = New AutoResetEvent(False)

		Public Delegate Sub DelegateDataRecorded(ByVal Data As Byte())
		Public Delegate Sub DelegateStopped()

		Public Event RecordingStopped As DelegateStopped
		Public Event DataRecorded As DelegateDataRecorded

		''' <summary>
		''' All three flags must be set, so Started stays False during Start until the worker is
		''' launched, and turns False again once Stop clears the running flag.
		''' </summary>
		Public ReadOnly Property Started() As Boolean
			Get
				Return IsWaveInStarted AndAlso IsWaveInOpened AndAlso IsThreadRecordingRunning
			End Get
		End Property

		''' <summary>
		''' Prepares every header but queues only the first; the worker adds the rest after the
		''' first DATA callback. Returns True only when all BufferCount headers were prepared.
		''' </summary>
		Private Function CreateWaveInHeaders() As Boolean
			Dim Created As Integer = 0

			ReDim WaveInHeaders(BufferCount - 1)
			ReDim GCWaveInHandleBuffers(BufferCount - 1)
			GCWaveInHandleHeaderArray = GCHandle.Alloc(WaveInHeaders, GCHandleType.Pinned)

			For i As Integer = 0 To BufferCount - 1
				Dim ByteBuffer(BufferSize - 1) As Byte
				GCWaveInHandleBuffers(i) = GCHandle.Alloc(ByteBuffer, GCHandleType.Pinned)
				WaveInHeaders(i).lpData = GCWaveInHandleBuffers(i).AddrOfPinnedObject()
				WaveInHeaders(i).dwBufferLength = BufferSize
				WaveInHeaders(i).dwLoops = 0
				WaveInHeaders(i).dwUser = IntPtr.Zero
				WaveInHeaders(i).lpNext = IntPtr.Zero
				WaveInHeaders(i).reserved = IntPtr.Zero


				If waveInPrepareHeader(hWaveIn, WaveInHeaders(i), Marshal.SizeOf(WaveInHeaders(i))) = MMSYSERR_NOERROR Then
					If i = 0 Then
						waveInAddBuffer(hWaveIn, WaveInHeaders(i), Marshal.SizeOf(WaveInHeaders(i)))
					End If

					Created += 1
				End If
			Next

			Return Created = BufferCount
		End Function

		''' <summary>
		''' This can run twice, from CloseWaveIn and from the CLOSE callback. The IsAllocated checks
		''' stop a second pass from freeing a handle again, and any exception is discarded.
		''' </summary>
		Private Sub FreeWaveInHeaders()
			Try
				If WaveInHeaders IsNot Nothing Then
					For i As Integer = 0 To WaveInHeaders.Length - 1
						waveInUnprepareHeader(hWaveIn, WaveInHeaders(i), Marshal.SizeOf(WaveInHeaders(i)))
						If GCWaveInHandleBuffers(i).IsAllocated Then
							GCWaveInHandleBuffers(i).Free()
						End If
					Next

					If GCWaveInHandleHeaderArray.IsAllocated Then
						GCWaveInHandleHeaderArray.Free()
					End If
				End If
			Catch
			End Try
		End Sub

		Private Sub StartThreadRecording()
			If Started = False Then
				' The running flag is set before the thread starts, so the new thread's loop
				' condition, which reads Started, is true on its first check.
				ThreadRecording = New Thread(AddressOf OnThreadRecording)
				IsThreadRecordingRunning = True
				ThreadRecording.Priority = ThreadPriority.AboveNormal
				ThreadRecording.Start()
			End If
		End Sub

		Private Function OpenWaveIn() As Boolean
			If hWaveIn = IntPtr.Zero AndAlso Not IsWaveInOpened Then
				Dim WaveFormat As New WAVEFORMATEX()
				WaveFormat.wFormatTag = 1
				WaveFormat.nChannels = CUShort(Channels)
				WaveFormat.nSamplesPerSec = CUShort(SamplesPerSecond)
				WaveFormat.wBitsPerSample = CUShort(BitsPerSample)
				' With 16 bits and one channel, block align is 16 >> 3 = 2 bytes and the average
				' rate is 2 × 8000 = 16000 bytes per second.
				WaveFormat.nBlockAlign = CUShort((WaveFormat.wBitsPerSample * WaveFormat.nChannels) >> 3)
				WaveFormat.nAvgBytesPerSec = WaveFormat.nBlockAlign * WaveFormat.nSamplesPerSec

				Dim DeviceId As Int32 = GetWaveInDeviceIdByName(WaveInDeviceName)

				' Success is judged by hWaveIn becoming non-zero, not by the return value.
				waveInOpen(hWaveIn, DeviceId, WaveFormat, DelegateWaveInProc, 0, Fix(&H30000))


				If hWaveIn = IntPtr.Zero Then
					IsWaveInOpened = False
					Return False
				Else
					GCHandle.Alloc(hWaveIn, GCHandleType.Pinned)
				End If
			End If

			IsWaveInOpened = True
			Return True
		End Function


		' Public

		Public Function Start(ByVal WaveInDeviceName As String) As Boolean
			' Order matters: the device is opened, headers prepared, waveInStart called, and only
			' then is the worker launched. Returns False if the name is empty or the sentinel, if
			' already started, or if any step fails.
			Try
				If WaveInDeviceName = "장치 없음" Or WaveInDeviceName = "" Then
					Return False
				End If

				SyncLock Locker
					If Not Started Then
						Me.WaveInDeviceName = WaveInDeviceName

						Me.SamplesPerSecond = SamplesPerSecond
						Me.BitsPerSample = BitsPerSample
						Me.Channels = Channels
						Me.BufferCount = BufferCount
						Me.BufferSize = BufferSize

						If OpenWaveIn() AndAlso CreateWaveInHeaders() Then
							If waveInStart(hWaveIn) = MMSYSERR_NOERROR Then
								IsWaveInStarted = True

								Stopped = False
								StartThreadRecording()

								Return True
							Else
								Return False
							End If
						End If
					End If
					Return False
				End SyncLock
			Catch
				Return False
			End Try
		End Function

		''' <summary>
		''' Stopped is set and the running flag cleared before the device closes. The event is set
		''' last, so a worker blocked in WaitOne wakes, sees the flags and leaves its loop.
		''' </summary>
		Public Function [Stop]() As Boolean
			Try
				SyncLock Locker
					If Started Then
						Stopped = True
						IsThreadRecordingRunning = False
						CloseWaveIn()
						AutoResetEventDataRecorded.Set()

						Return True
					Else
						Return False
					End If
				End SyncLock
			Catch
				Return False
			End Try
		End Function

		Private Sub CloseWaveIn()
			' Stop WaveIn
			waveInStop(hWaveIn)

			' Reset
			Dim Counter As Integer = 0
			' While any buffer is still queued, waveInReset is retried up to 20 times, 50 ms
			' apart, so about one second at most. The headers are freed afterwards regardless.
			While IsAnyWaveInHeaderInState(WaveHdrFlags.WHDR_INQUEUE) And Counter < 20
				waveInReset(hWaveIn)
				Thread.Sleep(50)
				Counter += 1
			End While

			' WaveIn
			FreeWaveInHeaders()

			' Close WaveIn
			waveInClose(hWaveIn)
		End Sub

		Private Function IsAnyWaveInHeaderInState(ByVal State As WaveHdrFlags) As Boolean
			For i As Integer = 0 To WaveInHeaders.Length - 1
				If (WaveInHeaders(i).dwFlags And State) = State Then
					Return True
				End If
			Next

			Return False
		End Function

		''' <summary>
		''' Called by the driver. DATA copies the completed header so the worker can read
		''' dwBytesRecorded and lpData. CLOSE clears the open state, frees the headers and zeroes
		''' the handle, so OpenWaveIn can open again.
		''' </summary>
		Private Sub WaveInProc(ByVal hWaveIn As IntPtr, ByVal Msg As WIM_Messages, ByVal dwInstance As IntPtr, ByRef WaveHeader As WAVEHDR, ByVal lParam As IntPtr)
			Select Case Msg
				Case WIM_Messages.DATA
					IsDataIncomming = True

					CurrentRecordedHeader = WaveHeader

					AutoResetEventDataRecorded.Set()
				Case WIM_Messages.CLOSE
					IsDataIncomming = False

					IsWaveInOpened = False

					AutoResetEventDataRecorded.Set()
					FreeWaveInHeaders()

					Me.hWaveIn = IntPtr.Zero
				Case WIM_Messages.OPEN

			End Select
		End Sub

		Private Sub OnThreadRecording()
			' The identity check makes a worker that a later Start has replaced fall out of the
			' loop.
			While Started AndAlso Not Stopped AndAlso ThreadRecording Is Thread.CurrentThread
				AutoResetEventDataRecorded.WaitOne()

				SyncLock Locker
					Try
						' Flags are rechecked under the lock because Stop may have run while this
						' thread was waiting.
						If Started AndAlso Not Stopped AndAlso CurrentRecordedHeader.dwBytesRecorded > 0 Then
							' 로컬 사운드에서 Control 안될 경우 카메라가 Off 되는 경우를 방지함.
							If IsDataIncomming Then
								Try
									' Copies exactly dwBytesRecorded bytes, 1024 for a full
									' buffer, out of pinned memory before the buffer is re-queued.
									' DataRecorded handlers run synchronously on this worker
									' thread.
									Dim Data(CurrentRecordedHeader.dwBytesRecorded - 1) As Byte
									Marshal.Copy(CurrentRecordedHeader.lpData, Data, 0, Fix(CurrentRecordedHeader.dwBytesRecorded))
									RaiseEvent DataRecorded(Data)
								Catch
								End Try
							End If

							' Every header not currently queued, including the one just read, goes
							' back to the driver. This is how the buffers after the first enter
							' the queue.
							For i As Integer = 0 To WaveInHeaders.Length - 1
								If (WaveInHeaders(i).dwFlags And WaveHdrFlags.WHDR_INQUEUE) = 0 Then
									waveInAddBuffer(hWaveIn, WaveInHeaders(i), Marshal.SizeOf(WaveInHeaders(i)))
								End If
							Next
						End If
					Catch
					End Try
				End SyncLock
			End While

			' A thread that a newer Start has replaced leaves the new recording's flags alone.
			SyncLock Locker
				If ThreadRecording Is Thread.CurrentThread Then
					IsWaveInStarted = False
					IsThreadRecordingRunning = False
				End If
			End SyncLock

			Try
				' RecordingStopped is raised on this worker thread after the loop ends, whichever
				' way it ended.
				RaiseEvent RecordingStopped()
			Catch
			End Try
		End Sub
	End Class

	''' <summary>
	''' Plays audio through waveOut with 8 headers at 8000 Hz, 16-bit mono. PlayData takes a free
	''' header, pins the caller's bytes and writes them. WaveOutProc frees the pin when a buffer is
	''' DONE and signals an AutoResetEvent, which wakes OnThreadPlayWaveOut to check whether
	''' playback has drained. Locker guards Open, Close, Stop and pause state.
	''' </summary>
	Private Class Class_Player
		Private ReadOnly Locker As Object = New Object()

		Private hWaveOut As IntPtr = IntPtr.Zero
		Private WaveOutDeviceName As String = ""
		Private IsWaveOutOpened As Boolean = False
		Private IsThreadPlayWaveOutRunning As Boolean = False

		Private IsClosed As Boolean = False
		Private IsPaused As Boolean = False
		Private IsStarted As Boolean = False

		Private SamplesPerSecond As Integer = 8000
		Private BitsPerSample As Integer = 16
		Private Channels As Integer = 1
		Private BufferCount As Integer = 8

		Private WaveOutHeaders() As WAVEHDR
		Private GCWaveOutHandleBuffers() As GCHandle
		Private GCWaveOutHandleHeaderArray As GCHandle

		Private DelegateWaveOutProc As DelegateWaveOutProc = AddressOf WaveOutProc
		Private ThreadPlayWaveOut As Thread
		Private AutoResetEventDataPlayed As AutoResetEvent = New AutoResetEvent(False)

		Public Delegate Sub DelegateStopped()

		Public Event PlayerClosed As DelegateStopped
		Public Event PlayerStopped As DelegateStopped

		Public ReadOnly Property Paused() As Boolean
			Get
				Return IsPaused
			End Get
		End Property

		Public ReadOnly Property Opened() As Boolean
			Get
				Return IsWaveOutOpened
			End Get
		End Property

		''' <summary>
		''' True only after a DONE callback has set IsStarted and while at least one header is still
		''' queued.
		''' </summary>
		Public ReadOnly Property Playing() As Boolean
			Get
				If Opened AndAlso IsStarted Then
					For Each Header As WAVEHDR In WaveOutHeaders
						If IsHeaderInqueue(Header) Then
							Return True
						End If
					Next

					Return False
				End If

				Return False
			End Get
		End Property

		''' <summary>
		''' Headers are prepared without audio buffers. Each write in PlayData or PlayBytes attaches
		''' and pins its own buffer.
		''' </summary>
		Private Function CreateWaveOutHeaders() As Boolean
			Dim Created As Integer = 0

			ReDim WaveOutHeaders(BufferCount - 1)
			ReDim GCWaveOutHandleBuffers(BufferCount - 1)
			GCWaveOutHandleHeaderArray = GCHandle.Alloc(WaveOutHeaders, GCHandleType.Pinned)

			For i As Integer = 0 To BufferCount - 1
				WaveOutHeaders(i).dwLoops = 0
				WaveOutHeaders(i).dwUser = IntPtr.Zero
				WaveOutHeaders(i).lpNext = IntPtr.Zero
				WaveOutHeaders(i).reserved = IntPtr.Zero

				If waveOutPrepareHeader(hWaveOut, WaveOutHeaders(i), Marshal.SizeOf(WaveOutHeaders(i))) = MMSYSERR_NOERROR Then
					Created += 1
				End If
			Next

			Return Created = BufferCount
		End Function

		Private Sub FreeWaveOutHeaders()
			Try
				If WaveOutHeaders IsNot Nothing Then
					For i As Integer = 0 To WaveOutHeaders.Length - 1
						waveOutUnprepareHeader(hWaveOut, WaveOutHeaders(i), Marshal.SizeOf(WaveOutHeaders(i)))
						If GCWaveOutHandleBuffers(i).IsAllocated Then
							GCWaveOutHandleBuffers(i).Free()
						End If
					Next

					If GCWaveOutHandleHeaderArray.IsAllocated Then
						GCWaveOutHandleHeaderArray.Free()
					End If
				End If
			Catch
			End Try
		End Sub

		Private Sub StartThreadPlayWaveOut()
			If Not IsThreadPlayWaveOutRunning Then
				ThreadPlayWaveOut = New Thread(AddressOf OnThreadPlayWaveOut)
				IsThreadPlayWaveOutRunning = True
				ThreadPlayWaveOut.Priority = ThreadPriority.AboveNormal
				ThreadPlayWaveOut.Start()
			End If
		End Sub

		''' <summary>
		''' Splits Bytes into BufferCount equal chunks by integer division, so the remainder is not
		''' written: 1003 bytes give eight 125-byte chunks and the last 3 bytes are left out.
		''' Returns False as soon as no free header remains.
		''' </summary>
		Private Function PlayBytes(ByVal Bytes() As Byte) As Boolean
			If Bytes.Length > 0 Then
				Dim BufferSize As Integer = Bytes.Length \ BufferCount
				Dim Offset As Integer = 0

				For i As Integer = 0 To BufferCount - 1
					Dim HeaderIndex As Integer = GetNextFreeWaveOutHeaderIndex()
					If HeaderIndex <> -1 Then

						Try
							Dim Buffer(BufferSize - 1) As Byte

							Array.Copy(Bytes, Offset, Buffer, 0, BufferSize)
							Offset += BufferSize

							GCWaveOutHandleBuffers(HeaderIndex) = GCHandle.Alloc(Buffer, GCHandleType.Pinned)
							WaveOutHeaders(HeaderIndex).lpData = GCWaveOutHandleBuffers(HeaderIndex).AddrOfPinnedObject()
							WaveOutHeaders(HeaderIndex).dwBufferLength = Buffer.Length
							' dwUser carries the header index so WaveOutProc can free the matching
							' pin on DONE.
							WaveOutHeaders(HeaderIndex).dwUser = New IntPtr(HeaderIndex)
						Catch
							AutoResetEventDataPlayed.Set()
							Return False
						End Try

						If waveOutWrite(hWaveOut, WaveOutHeaders(HeaderIndex), Marshal.SizeOf(WaveOutHeaders(HeaderIndex))) = MMSYSERR_NOERROR Then
						Else
							AutoResetEventDataPlayed.Set()
							Return False
						End If
					Else
						Return False
					End If
				Next

				Return True
			Else
				Return False
			End If
		End Function

		Private Function OpenWaveOut() As Boolean

			If hWaveOut = IntPtr.Zero AndAlso Not IsWaveOutOpened Then
				Dim WaveFormat As New WAVEFORMATEX()
				WaveFormat.wFormatTag = 1
				WaveFormat.nChannels = CUShort(Channels)
				WaveFormat.nSamplesPerSec = CUShort(SamplesPerSecond)
				WaveFormat.wBitsPerSample = CUShort(BitsPerSample)
				WaveFormat.nBlockAlign = CUShort((WaveFormat.wBitsPerSample * WaveFormat.nChannels) >> 3)
				WaveFormat.nAvgBytesPerSec = WaveFormat.nBlockAlign * WaveFormat.nSamplesPerSec

				Dim DeviceId As Int32 = GetWaveOutDeviceIdByName(WaveOutDeviceName)

				' Unlike OpenWaveIn, success here is judged by the return code.
				If waveOutOpen(hWaveOut, DeviceId, WaveFormat, DelegateWaveOutProc, 0, Fix(&H30000)) <> MMSYSERR_NOERROR Then
					IsWaveOutOpened = False
					Return False
				Else
					GCHandle.Alloc(hWaveOut, GCHandleType.Pinned)
				End If
			End If

			IsWaveOutOpened = True
			Return True
		End Function

		Public Function Open(ByVal WaveOutDeviceName As String) As Boolean
			Try
				If WaveOutDeviceName = "장치 없음" Or WaveOutDeviceName = "" Then
					Return False
				End If

				SyncLock Locker
					If Not Opened Then

						Me.WaveOutDeviceName = WaveOutDeviceName
						Me.SamplesPerSecond = SamplesPerSecond
						Me.BitsPerSample = BitsPerSample
						Me.Channels = Channels
						' Math.Max keeps BufferCount at least 1, so the header array created next
						' is never empty.
						Me.BufferCount = Math.Max(BufferCount, 1)

						If OpenWaveOut() AndAlso CreateWaveOutHeaders() Then
							StartThreadPlayWaveOut()
							IsClosed = False
							Return True
						End If
					End If

					Return False
				End SyncLock
			Catch
				Return False
			End Try
		End Function

		''' <summary>
		''' Plays one buffer in the next free header; when all headers are queued it returns False
		''' and the data is dropped. With IsBlocking, the caller waits for the next signal of the
		''' event, which any DONE or state change can give. It then sets the event again so the
		''' worker is still woken.
		''' </summary>
		Public Function PlayData(ByVal Datas As Byte(), ByVal IsBlocking As Boolean) As Boolean
			Try
				If Opened Then
					Dim NextFreeHeaderIndex As Integer = GetNextFreeWaveOutHeaderIndex()
					If NextFreeHeaderIndex <> -1 Then
						' The caller's own array is pinned, not a copy. It stays fixed in memory
						' until the DONE callback frees the handle.
						GCWaveOutHandleBuffers(NextFreeHeaderIndex) = GCHandle.Alloc(Datas, GCHandleType.Pinned)
						WaveOutHeaders(NextFreeHeaderIndex).lpData = GCWaveOutHandleBuffers(NextFreeHeaderIndex).AddrOfPinnedObject()
						WaveOutHeaders(NextFreeHeaderIndex).dwBufferLength = Datas.Length
						WaveOutHeaders(NextFreeHeaderIndex).dwUser = New IntPtr(NextFreeHeaderIndex)

						If waveOutWrite(hWaveOut, WaveOutHeaders(NextFreeHeaderIndex), Marshal.SizeOf(WaveOutHeaders(NextFreeHeaderIndex))) = MMSYSERR_NOERROR Then
							If IsBlocking Then
								AutoResetEventDataPlayed.WaitOne()
								AutoResetEventDataPlayed.Set()
							End If

							Return True
						Else
							AutoResetEventDataPlayed.Set()
						End If

						Return False
					Else
						Return False
					End If
				End If

				Return False
			Catch
				Return False
			End Try
		End Function


		''' <summary>
		''' Resets so queued buffers return, then retries waveOutClose every 50 ms until it
		''' succeeds, so this call can block. The final Set wakes the worker, which sees Opened
		''' false and exits.
		''' </summary>
		Public Function Close() As Boolean
			Try
				Dim ReturnValue As Boolean

				SyncLock Locker
					If Opened Then
						IsClosed = True

						waveOutReset(hWaveOut)

						While waveOutClose(hWaveOut) <> MMSYSERR_NOERROR
							Thread.Sleep(50)
						End While

						IsWaveOutOpened = False

						AutoResetEventDataPlayed.Set()

						ReturnValue = True
					Else
						ReturnValue = False
					End If
				End SyncLock

				Return ReturnValue
			Catch
				Return False
			End Try
		End Function

		''' <summary>
		''' Clears pause and wakes the worker before CloseWaveOut. The open flag is cleared by the
		''' CLOSE callback rather than here.
		''' </summary>
		Public Function [Stop]() As Boolean
			Try
				SyncLock Locker
					If Opened Then

						IsPaused = False
						AutoResetEventDataPlayed.Set()

						CloseWaveOut()

						Return True
					End If

					Return False
				End SyncLock
			Catch
				Return False
			End Try
		End Function

		Private Sub CloseWaveOut()
			waveOutReset(hWaveOut)
			FreeWaveOutHeaders()
			waveOutClose(hWaveOut)
		End Sub

		Public Function StartPause() As Boolean
			Try
				SyncLock Locker
					If Opened AndAlso Not IsPaused Then
						If waveOutPause(hWaveOut) = MMSYSERR_NOERROR Then
							IsPaused = True
							AutoResetEventDataPlayed.Set()
							Return True
						End If
					End If
					Return False
				End SyncLock
			Catch
				Return False
			End Try
		End Function

		Public Function EndPause() As Boolean
			Try
				SyncLock Locker
					If Opened AndAlso IsPaused Then
						If waveOutRestart(hWaveOut) = MMSYSERR_NOERROR Then
							IsPaused = False
							AutoResetEventDataPlayed.Set()
							Return True
						End If
					End If
					Return False
				End SyncLock
			Catch
				Return False
			End Try
		End Function

		''' <summary>
		''' A header is free when it is prepared and not queued. -1 means every header is still with
		''' the driver.
		''' </summary>
		Private Function GetNextFreeWaveOutHeaderIndex() As Integer
			For i As Integer = 0 To WaveOutHeaders.Length - 1
				If IsHeaderPrepared(WaveOutHeaders(i)) AndAlso Not IsHeaderInqueue(WaveOutHeaders(i)) Then
					Return i
				End If
			Next

			Return -1
		End Function

		Private Function IsHeaderPrepared(ByVal Header As WAVEHDR) As Boolean
			Return ((Header.dwFlags And WaveHdrFlags.WHDR_PREPARED) > 0)
		End Function

		Private Function IsHeaderInqueue(ByVal Header As WAVEHDR) As Boolean
			Return ((Header.dwFlags And WaveHdrFlags.WHDR_INQUEUE) > 0)
		End Function


		Private Sub WaveOutProc(ByVal hWaveOut As IntPtr, ByVal Msg As WOM_Messages, ByVal dwInstance As IntPtr, ByRef WaveHeader As WAVEHDR, ByVal lParam As IntPtr)
			Select Case Msg
				Case WOM_Messages.DONE
					IsStarted = True
					' GCHandle is a structure, so after Free the updated copy is stored back.
					' Otherwise the array entry would still report IsAllocated and be freed again
					' later.
					Dim Handle As GCHandle = GCWaveOutHandleBuffers(CInt(WaveHeader.dwUser))
					If Handle.IsAllocated Then
						Handle.Free()
						GCWaveOutHandleBuffers(CInt(WaveHeader.dwUser)) = Handle
					End If

					AutoResetEventDataPlayed.Set()
				' CLOSE resets all state and zeroes the handle, making Opened false so the worker
				' loop ends.
				Case WOM_Messages.CLOSE
					IsStarted = False

					IsWaveOutOpened = False
					IsPaused = False
					IsClosed = True


					AutoResetEventDataPlayed.Set()
					FreeWaveOutHeaders()

					Me.hWaveOut = IntPtr.Zero
				Case WOM_Messages.OPEN
			End Select

		End Sub

		''' <summary>
		''' Wakes on every event signal. Once buffers have played (IsStarted) and none remain
		''' queued, it raises PlayerStopped and clears IsStarted until the next DONE. The loop ends
		''' after Close or the CLOSE callback, and PlayerClosed is then raised on this thread.
		''' </summary>
		Private Sub OnThreadPlayWaveOut()
			While Opened AndAlso Not IsClosed
				AutoResetEventDataPlayed.WaitOne()

				SyncLock Locker
					If Opened AndAlso Not IsClosed Then
						IsThreadPlayWaveOutRunning = True

						If Not Playing AndAlso IsStarted Then
							IsStarted = False

							Try
								AutoResetEventDataPlayed.Set()
								RaiseEvent PlayerStopped()
							Catch
							End Try
						End If
					End If
				End SyncLock
			End While

			SyncLock Locker
				IsThreadPlayWaveOutRunning = False
			End SyncLock

			Try
				RaiseEvent PlayerClosed()
			Catch
			End Try
		End Sub
	End Class


#End Region

End Class
