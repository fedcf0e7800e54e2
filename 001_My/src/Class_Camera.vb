Imports DirectShow
Imports System.Runtime.InteropServices

Public Class Class_Camera

    Public IsPlaying As Boolean = False

    Private CaptureGraph As ICaptureGraphBuilder2
    Private GraphBuilder As IGraphBuilder
    Private MediaControl As IMediaControl
    Private MediaEvent As IMediaEvent
    Private VideoCapture As IBaseFilter
    Private SmartTee As IBaseFilter
    Private AVIDecompressor As IBaseFilter
    Private AVIDecompressorC As IBaseFilter
    Private ColorSpaceConverter As IBaseFilter
    Private ColorSpaceConverterC As IBaseFilter
    Private VideoRenderer As IBaseFilter
    Private VideoWindow As IVideoWindow
    Private SampleGrabberIn As ISampleGrabber
    Private SampleGrabber As IBaseFilter
    Private VideoWidth As Integer
    Private VideoHeight As Integer

    <DllImport("oleaut32.dll", EntryPoint:="OleCreatePropertyFrame")> _
    Private Shared Function OleCreatePropertyFrame(ByVal hwndOwner As IntPtr, ByVal x As Integer, ByVal y As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpszCaption As String, ByVal cObjects As Integer, <MarshalAs(UnmanagedType.Interface)> ByRef ppUnk As Object, ByVal cPages As Integer, ByVal lpPageClsID As IntPtr, ByVal lcid As Integer, ByVal dwReserved As Integer, ByVal lpvReserved As IntPtr) As Integer
    End Function

    <DllImport("ole32.dll", EntryPoint:="CreateBindCtx")> _
    Private Shared Function CreateBindCtx(ByVal reserved As Integer, <Out()> ByRef ppbc As System.Runtime.InteropServices.ComTypes.IBindCtx) As Integer
    End Function

    ''' <summary>
    ''' Releases whatever the previous graph left behind. Each release has its own Try, because
    ''' ReleaseComObject throws on Nothing and one failure must not skip the rest.
    ''' </summary>
    Public Sub InitializeGraph()
        Try
            Marshal.ReleaseComObject(GraphBuilder)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(MediaControl)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(MediaEvent)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(CaptureGraph)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(VideoCapture)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(SmartTee)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(AVIDecompressor)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(AVIDecompressorC)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(ColorSpaceConverter)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(ColorSpaceConverterC)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(VideoRenderer)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(VideoWindow)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(SampleGrabber)
        Catch
        End Try
        Try
            Marshal.ReleaseComObject(SampleGrabberIn)
        Catch
        End Try
        GraphBuilder = Nothing
        MediaControl = Nothing
        MediaEvent = Nothing
        CaptureGraph = Nothing
        VideoCapture = Nothing
        SmartTee = Nothing
        AVIDecompressor = Nothing
        AVIDecompressorC = Nothing
        ColorSpaceConverter = Nothing
        ColorSpaceConverterC = Nothing
        VideoRenderer = Nothing
        VideoWindow = Nothing
        SampleGrabber = Nothing
        SampleGrabberIn = Nothing
    End Sub

    Public Function Start() As Boolean
        ' Any earlier graph is dropped before a new one is built. If the build fails, the partly
        ' built graph is released again.
        InitializeGraph()
        If SetupGraph() Then
            MediaControl.Run()
            IsPlaying = True
            Start = True
        Else
            IsPlaying = False
            InitializeGraph()
            Start = False
        End If
    End Function

    ''' <summary>
    ''' The graph is not released here. The window is detached from the panel so it no longer draws
    ''' there, and Start builds a fresh graph.
    ''' </summary>
    Public Sub [Stop]()
        If MediaControl IsNot Nothing Then
            MediaControl.StopWhenReady()
        End If
        If VideoWindow IsNot Nothing Then
            Try
                VideoWindow.put_Visible(OABool.False)
                VideoWindow.put_Owner(IntPtr.Zero)
            Catch
            End Try
        End If
        IsPlaying = False
    End Sub

    ''' <summary>
    ''' Builds the preview chain capture → Smart Tee (Preview) → AVI Decompressor → SampleGrabber →
    ''' Color Space Converter → renderer. Any failed step returns False, and any exception is caught
    ''' here, so Start always gets False and not an exception.
    ''' </summary>
    Private Function SetupGraph() As Boolean
        Try
            GraphBuilder = New FilterGraph()
            MediaControl = CType(GraphBuilder, IMediaControl)
            MediaEvent = CType(GraphBuilder, IMediaEvent)
            SampleGrabberIn = New DirectShow.SampleGrabber()
            CaptureGraph = New CaptureGraphBuilder2()
            If CaptureGraph.SetFiltergraph(GraphBuilder) < 0 Then
                Return False
            End If
            VideoCapture = CreateFilter(DirectShow.FilterCategory.VideoInputDevice, EnvironmentInfo.VideoCaptureDevice)
            If GraphBuilder.AddFilter(VideoCapture, EnvironmentInfo.VideoCaptureDevice) < 0 Then
                Return False
            End If
            ' The saved value is either empty, the default entry that GetCameraResolution puts
            ' first, or a "W x H" item from that list.
            If EnvironmentInfo.Resolution <> "" And EnvironmentInfo.Resolution <> "기본값" Then
                ' For example, "640 x 480" splits into "640 " and " 480", which are trimmed and
                ' converted to 640 and 480.
                Dim Resolution() As String = Split(EnvironmentInfo.Resolution, "x")
                Dim Width As Integer = Trim(Resolution(0))
                Dim Height As Integer = Trim(Resolution(1))
                ' This runs before the capture pin is connected, so the connection below
                ' negotiates the chosen format. If no capability matches, the driver's current
                ' format stays.
                SetCameraResolution(Width, Height)
            End If
            SmartTee = New DirectShow.SmartTee()
            If GraphBuilder.AddFilter(SmartTee, "Smart Tee") < 0 Then
                Return False
            End If
            Dim MT As New AMMediaType()
            MT.majorType = MediaType.Video
            MT.subType = MediaSubType.RGB24
            MT.formatType = FormatType.VideoInfo
            ' The grabber accepts only RGB24 video. ImageCapture relies on 3 bytes per pixel.
            If SampleGrabberIn.SetMediaType(MT) < 0 Then
                Return False
            End If
            SampleGrabber = CType(SampleGrabberIn, IBaseFilter)
            If GraphBuilder.AddFilter(SampleGrabber, "SampleGrabber") < 0 Then
                Return False
            End If
            AVIDecompressor = New AVIDec()
            If GraphBuilder.AddFilter(AVIDecompressor, "AVI Decompressor") < 0 Then
                Return False
            End If
            AVIDecompressorC = New AVIDec()
            If GraphBuilder.AddFilter(AVIDecompressorC, "AVI Decompressor") < 0 Then
                Return False
            End If
            ColorSpaceConverter = New Colour()
            If GraphBuilder.AddFilter(ColorSpaceConverter, "Color Space Converter") < 0 Then
                Return False
            End If
            ColorSpaceConverterC = New Colour()
            If GraphBuilder.AddFilter(ColorSpaceConverterC, "Color Space Converter") < 0 Then
                Return False
            End If
            VideoRenderer = CType(Activator.CreateInstance(Type.GetTypeFromCLSID(New Guid("{B87BEB7B-8D29-423F-AE4D-6582C10175AC}"))), IBaseFilter)
            If GraphBuilder.AddFilter(VideoRenderer, "Video Renderer") < 0 Then
                Return False
            End If
            ' Pins are looked up by the exact name the filter reports. A missing pin gives
            ' Nothing, so ConnectDirect fails and the setup returns False.
            If GraphBuilder.ConnectDirect(GetPin(VideoCapture, "캡쳐"), GetPin(SmartTee, "Input"), Nothing) < 0 Then
                Return False
            End If
            If GraphBuilder.ConnectDirect(GetPin(SmartTee, "Preview"), GetPin(AVIDecompressor, "XForm In"), Nothing) < 0 Then
                Return False
            End If
            If GraphBuilder.ConnectDirect(GetPin(AVIDecompressor, "XForm Out"), GetPin(SampleGrabber, "Input"), Nothing) < 0 Then
                Return False
            End If
            If GraphBuilder.ConnectDirect(GetPin(SampleGrabber, "Output"), GetPin(ColorSpaceConverter, "Input"), Nothing) < 0 Then
                Return False
            End If
            If GraphBuilder.ConnectDirect(GetPin(ColorSpaceConverter, "XForm Out"), GetPin(VideoRenderer, "VMR Input0"), Nothing) < 0 Then
                Return False
            End If
            VideoWindow = CType(GraphBuilder, IVideoWindow)
            VideoWindow.put_Owner(Form_Video.MyPanel.Handle)
            VideoWindow.put_WindowStyle(WindowStyle.Child Or WindowStyle.ClipSiblings)
            VideoWindow.SetWindowPosition(0, 0, Form_Video.MyPanel.Width, Form_Video.MyPanel.Height)
            ' Only the media type after connection holds the real frame size. The requested type
            ' left width and height open.
            SampleGrabberIn.GetConnectedMediaType(MT)
            Dim VideoInfoHeader As VideoInfoHeader = CType(Marshal.PtrToStructure(MT.formatPtr, GetType(VideoInfoHeader)), VideoInfoHeader)
            VideoWidth = VideoInfoHeader.BmiHeader.Width
            VideoHeight = VideoInfoHeader.BmiHeader.Height
            DsUtils.FreeAMMediaType(MT)
            ' Without buffered samples, GetCurrentBuffer in ImageCapture has no frame to return.
            SampleGrabberIn.SetBufferSamples(True)
            SetupGraph = True
        Catch
            SetupGraph = False
        End Try
    End Function

    Public Sub DisplaySettingPage()
        ' Skips the empty selection and the placeholder entry shown when no device exists. A
        ' separate filter instance is opened, so the running graph is not touched.
        If Form_Setting.ComboBox1.Text <> "" And Form_Setting.ComboBox1.Text <> "장치 없음" Then
            Dim VideoCaptureDevice As IBaseFilter = CreateFilter(DirectShow.FilterCategory.VideoInputDevice, Form_Setting.ComboBox1.Text)
            DisplayPropertyPage(VideoCaptureDevice)
            Try
                Marshal.ReleaseComObject(VideoCaptureDevice)
            Catch
            End Try
            VideoCaptureDevice = Nothing
        End If
    End Sub

    Private Function GetPin(ByVal Filter As IBaseFilter, ByVal Pinname As String) As IPin
        Dim Enum_Pins As IEnumPins = Nothing
        Filter.EnumPins(Enum_Pins)
        Dim P As IntPtr = Marshal.AllocCoTaskMem(4)
        Dim APins(0) As IPin
        ' Next returns 0 only while it fetched a pin. P receives the fetched count.
        While Enum_Pins.Next(1, APins, P) = 0
            Dim Pin_Info As New PinInfo()
            APins(0).QueryPinInfo(Pin_Info)
            If Pin_Info.name = Pinname Then
                DsUtils.FreePinInfo(Pin_Info)
                Return APins(0)
            End If
        End While
        GetPin = Nothing
    End Function

    ''' <summary>
    ''' Filters without ISpecifyPropertyPages fall back to the VfW configuration dialog, if they
    ''' offer one.
    ''' </summary>
    Private Sub DisplayPropertyPage(ByVal Dev As IBaseFilter)
        Dim Sp As ISpecifyPropertyPages = TryCast(Dev, ISpecifyPropertyPages)
        If Sp Is Nothing Then
            Dim VFWCD As DirectShow.IAMVfwCompressDialogs = TryCast(Dev, DirectShow.IAMVfwCompressDialogs)
            If VFWCD IsNot Nothing Then
                VFWCD.ShowDialog(DirectShow.VfwCompressDialogs.Config, IntPtr.Zero)
            End If
            Return
        End If
        Dim Info As New DirectShow.FilterInfo()
        Dev.QueryFilterInfo(Info)
        Dim Pages As DirectShow.DsCAUUID
        Sp.GetPages(Pages)
        ' Pages from the first output pin are appended to the filter's own pages, so one frame
        ' shows both.
        Dim SP2 As ISpecifyPropertyPages = TryCast(DirectShow.DsFindPin.ByDirection(Dev, DirectShow.PinDirection.Output, 0), ISpecifyPropertyPages)
        If SP2 IsNot Nothing Then
            Dim PinPages As DirectShow.DsCAUUID
            SP2.GetPages(PinPages)
            If PinPages.cElems > 0 Then
                Dim GuidSize As Integer = Marshal.SizeOf(GetType(Guid))
                ' Each page CLSID is a 16-byte Guid. With 2 filter pages and 1 pin page, the
                ' buffer holds 48 bytes: bytes 0–31 come from the filter and bytes 32–47 from the
                ' pin.
                Dim AllPages As IntPtr = Marshal.AllocCoTaskMem((Pages.cElems + PinPages.cElems) * GuidSize)
                For i As Integer = 0 To Pages.cElems * GuidSize - 1
                    Marshal.WriteByte(AllPages, i, Marshal.ReadByte(Pages.pElems, i))
                Next
                For i As Integer = 0 To PinPages.cElems * GuidSize - 1
                    Marshal.WriteByte(AllPages, i + Pages.cElems * GuidSize, Marshal.ReadByte(PinPages.pElems, i))
                Next
                ' Both source arrays are freed once copied. From here on Pages owns the combined
                ' array, which is freed after the frame closes.
                Marshal.FreeCoTaskMem(Pages.pElems)
                Marshal.FreeCoTaskMem(PinPages.pElems)
                Pages.pElems = AllPages
                Pages.cElems += PinPages.cElems
            End If
        End If
        Dim Dev2 As Object = Dev
        ' OleCreatePropertyFrame shows a modal dialog, so the array stays in use until it returns.
        OleCreatePropertyFrame(Form_Main.Handle, 0, 0, Info.achName, 1, Dev2, Pages.cElems, Pages.pElems, 0, 0, IntPtr.Zero)
        Marshal.FreeCoTaskMem(Pages.pElems)
        Marshal.ReleaseComObject(Sp)
        If Info.pGraph IsNot Nothing Then
            Marshal.ReleaseComObject(Info.pGraph)
        End If
    End Sub

    ''' <summary>
    ''' Returns the first device in the category whose name compares equal. Returns Nothing when no
    ''' name matches or binding fails.
    ''' </summary>
    Private Function CreateFilter(ByVal Category As Guid, ByVal FriendlyName As String) As IBaseFilter
        Dim Filter As Object = Nothing
        Dim Guid As Guid = GetType(IBaseFilter).GUID
        For Each D As DsDevice In DsDevice.GetDevicesOfCat(Category)
            If D.Name.CompareTo(FriendlyName) = 0 Then
                Try
                    D.Mon.BindToObject(Nothing, Nothing, Guid, Filter)
                Catch
                End Try
                Exit For
            End If
        Next
        CreateFilter = CType(Filter, IBaseFilter)
    End Function

    ''' <summary>
    ''' On an empty buffer or any failure the result is a one-element array, not an empty one, so
    ''' callers must not treat Length 0 as the only failure.
    ''' </summary>
    Public Function ImageCapture() As Byte()
        Dim NewBitmap As Bitmap
        Dim BufferSize As Integer
        Dim ImageBuffer As IntPtr
        Dim J As System.IO.MemoryStream = New System.IO.MemoryStream()
        Try
            ' The first call with a null pointer only reports the size of the buffered frame.
            SampleGrabberIn.GetCurrentBuffer(BufferSize, IntPtr.Zero)
            If BufferSize < 1 Then
                Return New Byte(0) {}
            End If
            ImageBuffer = Marshal.AllocCoTaskMem(BufferSize)
            SampleGrabberIn.GetCurrentBuffer(BufferSize, ImageBuffer)
            System.Windows.Forms.Application.DoEvents()
            ' The grabber frame is a bottom-up RGB24 DIB. Scan0 points at the last row and the
            ' negative stride walks upward, so the bitmap comes out upright. For 640×480: buffer
            ' 921600 bytes, row 1920 bytes, Scan0 = buffer + 919680, stride −1920. This holds only
            ' when 3 × width fills each row exactly.
            Dim Stride As Integer = -3 * VideoWidth
            Dim Scan0 As New IntPtr(ImageBuffer.ToInt32() + (BufferSize - 3 * VideoWidth))
            NewBitmap = New Bitmap(VideoWidth, VideoHeight, Stride, Imaging.PixelFormat.Format24bppRgb, Scan0)
            NewBitmap.Save(J, System.Drawing.Imaging.ImageFormat.Jpeg)
            NewBitmap.Dispose()
            Marshal.FreeCoTaskMem(ImageBuffer)
            Return J.ToArray
        Catch
            Return New Byte(0) {}
        End Try
    End Function

    ''' <summary>
    ''' Re-applies owner, style and size after the panel changes. It only does so while the shared
    ''' Camera instance reports playing, because only then does GraphBuilder hold a graph.
    ''' </summary>
    Public Sub VideoResize()

        If Camera.IsPlaying = True Then
            VideoWindow = CType(GraphBuilder, IVideoWindow)
            VideoWindow.put_Owner(Form_Video.MyPanel.Handle)
            VideoWindow.put_WindowStyle(WindowStyle.Child Or WindowStyle.ClipSiblings)
            VideoWindow.SetWindowPosition(0, 0, Form_Video.MyPanel.Width, Form_Video.MyPanel.Height)
        End If

    End Sub

    ''' <summary>
    ''' Uses a temporary graph only to list capabilities, and it is released at the end. The default
    ''' entry goes first, so index 0 always means "keep the driver's format". A size appears once
    ''' per capability that offers it, so duplicates are possible.
    ''' </summary>
    Public Sub GetCameraResolution(ByVal VideoCaptureName As String)

        Dim CaptureGraph As ICaptureGraphBuilder2 = Nothing
        Dim GraphBuilder As IGraphBuilder = Nothing
        Dim Guid As Guid = GetType(DirectShow.IAMStreamConfig).GUID
        Dim streamConfig As DirectShow.IAMStreamConfig = Nothing
        Dim tmp As Object = Nothing
        ' The probe's own filter, so a running preview's capture filter is left as it is.
        Dim VideoCapture As IBaseFilter = Nothing

        Try

            Form_Setting.ComboBox2.Items.Add("기본값")

            GraphBuilder = New FilterGraph()
            CaptureGraph = New CaptureGraphBuilder2()

            If CaptureGraph.SetFiltergraph(GraphBuilder) = 0 Then

                VideoCapture = CreateFilter(DirectShow.FilterCategory.VideoInputDevice, VideoCaptureName)

                If GraphBuilder.AddFilter(VideoCapture, VideoCaptureName) = 0 Then

                    If CaptureGraph.FindInterface(DirectShow.PinCategory.Capture, DirectShow.MediaType.Video, VideoCapture, Guid, tmp) = 0 Then

                        If tmp IsNot Nothing Then

                            streamConfig = TryCast(tmp, DirectShow.IAMStreamConfig)

                            Dim iCount As Integer
                            Dim iSize As Integer

                            If streamConfig.GetNumberOfCapabilities(iCount, iSize) = 0 Then

                                If iCount > 0 Then

                                    For i As Integer = 0 To iCount - 1

                                        Dim mt As New AMMediaType()
                                        Dim pSCC As IntPtr = IntPtr.Zero
                                        pSCC = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(VideoStreamConfigCaps)))
                                        Dim _VideoStreamConfigCaps As New VideoStreamConfigCaps()

                                        If streamConfig.GetStreamCaps(i, mt, pSCC) = 0 Then

                                            _VideoStreamConfigCaps = CType(Marshal.PtrToStructure(pSCC, GetType(VideoStreamConfigCaps)), VideoStreamConfigCaps)

                                            Dim _VideoInfo As New VideoInfoHeader()

                                            Marshal.PtrToStructure(mt.formatPtr, _VideoInfo)

                                            With _VideoInfo.BmiHeader

                                                ' Only single-plane formats are listed, which is the
                                                ' same test SetCameraResolution uses to match.
                                                If .Planes = 1 Then

                                                    Form_Setting.ComboBox2.Items.Add(.Width & " x " & .Height)

                                                End If

                                            End With

                                            Marshal.FreeCoTaskMem(pSCC)

                                            DsUtils.FreeAMMediaType(mt)

                                        End If

                                    Next

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        Catch

        End Try

        If Form_Setting.ComboBox2.Items.Count > 0 Then
            Form_Setting.ComboBox2.SelectedIndex = 0
            Form_Setting.ComboBox2.Enabled = True
        Else
            Form_Setting.ComboBox2.Enabled = False
        End If

        Try
            Marshal.ReleaseComObject(GraphBuilder)
        Catch
        End Try

        Try
            Marshal.ReleaseComObject(CaptureGraph)
        Catch
        End Try

        Try
            Marshal.ReleaseComObject(VideoCapture)
        Catch
        End Try

        GraphBuilder = Nothing
        CaptureGraph = Nothing

    End Sub

    ''' <summary>
    ''' Returns Nothing when the capture pin exposes no IAMStreamConfig. SetCameraResolution then
    ''' throws, and SetupGraph's Catch turns that into a failed Start.
    ''' </summary>
    Private Function GetStreamConfig() As DirectShow.IAMStreamConfig

        Dim Guid As Guid = GetType(DirectShow.IAMStreamConfig).GUID
        Dim streamConfig As DirectShow.IAMStreamConfig = Nothing
        Dim tmp As Object = Nothing

        If CaptureGraph.FindInterface(DirectShow.PinCategory.Capture, DirectShow.MediaType.Video, VideoCapture, Guid, tmp) = 0 Then

            If tmp IsNot Nothing Then

                streamConfig = TryCast(tmp, DirectShow.IAMStreamConfig)

            End If

        End If

        Return streamConfig

    End Function

    ''' <summary>
    ''' Needs CaptureGraph and VideoCapture already in the graph. The first capability with matching
    ''' size and one plane is applied, and the rest are not examined.
    ''' </summary>
    Private Sub SetCameraResolution(ByVal Width As Integer, ByVal Height As Integer)

        Dim streamConfig As DirectShow.IAMStreamConfig = GetStreamConfig()

        Dim iCount As Integer
        Dim iSize As Integer

        If streamConfig.GetNumberOfCapabilities(iCount, iSize) = 0 Then

            If iCount > 0 Then

                For i As Integer = 0 To iCount - 1

                    Dim mt As New AMMediaType()
                    Dim pSCC As IntPtr = IntPtr.Zero
                    pSCC = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(VideoStreamConfigCaps)))
                    Dim _VideoStreamConfigCaps As New VideoStreamConfigCaps()

                    If streamConfig.GetStreamCaps(i, mt, pSCC) = 0 Then

                        _VideoStreamConfigCaps = CType(Marshal.PtrToStructure(pSCC, GetType(VideoStreamConfigCaps)), VideoStreamConfigCaps)

                        Dim _VideoInfo As New VideoInfoHeader()

                        Marshal.PtrToStructure(mt.formatPtr, _VideoInfo)

                        If _VideoInfo.BmiHeader.Planes = 1 AndAlso (_VideoInfo.BmiHeader.Width = Width And _VideoInfo.BmiHeader.Height = Height) Then

                            streamConfig.SetFormat(mt)
                            Marshal.FreeCoTaskMem(pSCC)
                            DsUtils.FreeAMMediaType(mt)
                            Exit Sub

                        End If

                        Marshal.FreeCoTaskMem(pSCC)

                        DsUtils.FreeAMMediaType(mt)

                    End If

                Next

            End If

        End If

        Return

    End Sub

End Class
