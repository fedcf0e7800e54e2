' Stand-in for the DirectShow capture library that Class_Camera and Form_Setting import. Camera
' and sound devices are hardware that this machine lacks, so it offers one camera, "Stand-in
' Camera", whose frames are blank images of the chosen size, and one microphone. Only the
' members the messenger calls are here; the filter graph is a plain list that runs no media.
Imports System.Runtime.InteropServices

Namespace DirectShow

    Public Enum OABool
        [False] = 0
        [True] = -1
    End Enum

    <Flags()> Public Enum WindowStyle
        Child = &H40000000
        ClipSiblings = &H4000000
    End Enum

    Public Enum VfwCompressDialogs
        Config = 1
    End Enum

    Public Enum PinDirection
        Input = 0
        Output = 1
    End Enum

    Public Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
        Public Shared ReadOnly AudioInputDevice As New Guid("33D9A762-90C8-11D0-BD43-00A0C911CE86")
    End Class

    Public Class MediaType
        Public Shared ReadOnly Video As New Guid("73646976-0000-0010-8000-00AA00389B71")
    End Class

    Public Class MediaSubType
        Public Shared ReadOnly RGB24 As New Guid("E436EB7D-524F-11CE-9F53-0020AF0BA770")
    End Class

    Public Class FormatType
        Public Shared ReadOnly VideoInfo As New Guid("05589F80-C356-11CE-BF01-00AA0055595A")
    End Class

    Public Class PinCategory
        Public Shared ReadOnly Capture As New Guid("FB6C4281-0353-11D1-905F-0000C0CC16BA")
    End Class

    <StructLayout(LayoutKind.Sequential)> Public Structure BitmapInfoHeader
        Public Size As Integer
        Public Width As Integer
        Public Height As Integer
        Public Planes As Short
        Public BitCount As Short
        Public Compression As Integer
        Public ImageSize As Integer
        Public XPelsPerMeter As Integer
        Public YPelsPerMeter As Integer
        Public ClrUsed As Integer
        Public ClrImportant As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> Public Class VideoInfoHeader
        Public SrcRect As Rectangle
        Public TargetRect As Rectangle
        Public BitRate As Integer
        Public BitErrorRate As Integer
        Public AvgTimePerFrame As Long
        Public BmiHeader As BitmapInfoHeader
    End Class

    <StructLayout(LayoutKind.Sequential)> Public Structure Rectangle
        Public Left, Top, Right, Bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> Public Class VideoStreamConfigCaps
        Public Guid As Guid
        Public MinWidth, MinHeight, MaxWidth, MaxHeight As Integer
    End Class

    Public Class AMMediaType
        Public majorType As Guid
        Public subType As Guid
        Public formatType As Guid
        Public formatPtr As IntPtr
    End Class

    Public Structure DsCAUUID
        Public cElems As Integer
        Public pElems As IntPtr
    End Structure

    Public Class PinInfo
        Public filter As IBaseFilter
        Public dir As PinDirection
        Public name As String
    End Class

    Public Class FilterInfo
        Public achName As String
        Public pGraph As IGraphBuilder
    End Class

    Public Interface IPin
        Function QueryPinInfo(ByRef Info As PinInfo) As Integer
    End Interface

    Public Interface IEnumPins
        Function [Next](ByVal Count As Integer, ByVal Pins As IPin(), ByVal Fetched As IntPtr) As Integer
    End Interface

    Public Interface IBaseFilter
        Function EnumPins(ByRef Pins As IEnumPins) As Integer
        Function QueryFilterInfo(ByRef Info As FilterInfo) As Integer
    End Interface

    Public Interface IGraphBuilder
        Function AddFilter(ByVal Filter As IBaseFilter, ByVal Name As String) As Integer
        Function ConnectDirect(ByVal PinOut As IPin, ByVal PinIn As IPin, ByVal MediaType As AMMediaType) As Integer
    End Interface

    Public Interface IMediaControl
        Function Run() As Integer
        Function StopWhenReady() As Integer
    End Interface

    Public Interface IMediaEvent
    End Interface

    Public Interface IVideoWindow
        Function put_Visible(ByVal Visible As OABool) As Integer
        Function put_Owner(ByVal Owner As IntPtr) As Integer
        Function put_WindowStyle(ByVal Style As WindowStyle) As Integer
        Function SetWindowPosition(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As Integer
    End Interface

    Public Interface ISampleGrabber
        Function SetMediaType(ByVal MediaType As AMMediaType) As Integer
        Function GetConnectedMediaType(ByVal MediaType As AMMediaType) As Integer
        Function SetBufferSamples(ByVal BufferThem As Boolean) As Integer
        Function GetCurrentBuffer(ByRef BufferSize As Integer, ByVal Buffer As IntPtr) As Integer
    End Interface

    Public Interface ICaptureGraphBuilder2
        Function SetFiltergraph(ByVal Graph As IGraphBuilder) As Integer
        Function FindInterface(ByVal Category As Guid, ByVal Type As Guid, ByVal Filter As IBaseFilter, ByRef riid As Guid, ByRef Result As Object) As Integer
    End Interface

    Public Interface ISpecifyPropertyPages
        Function GetPages(ByRef Pages As DsCAUUID) As Integer
    End Interface

    Public Interface IAMVfwCompressDialogs
        Function ShowDialog(ByVal Dialog As VfwCompressDialogs, ByVal Owner As IntPtr) As Integer
    End Interface

    Public Interface IAMStreamConfig
        Function GetNumberOfCapabilities(ByRef Count As Integer, ByRef Size As Integer) As Integer
        Function GetStreamCaps(ByVal Index As Integer, ByRef MediaType As AMMediaType, ByVal Caps As IntPtr) As Integer
        Function SetFormat(ByVal MediaType As AMMediaType) As Integer
    End Interface

    ' A pin: its name is all that the graph code looks at.
    Public Class Pin
        Implements IPin
        Public Name As String
        Public Owner As IBaseFilter
        Public Sub New(ByVal Owner As IBaseFilter, ByVal Name As String)
            Me.Owner = Owner
            Me.Name = Name
        End Sub
        Public Function QueryPinInfo(ByRef Info As PinInfo) As Integer Implements IPin.QueryPinInfo
            Info = New PinInfo With {.filter = Owner, .name = Name}
            Return 0
        End Function
    End Class

    Public Class PinEnumerator
        Implements IEnumPins
        Private Pins As IPin()
        Private Index As Integer
        Public Sub New(ByVal Pins As IPin())
            Me.Pins = Pins
        End Sub
        Public Function [Next](ByVal Count As Integer, ByVal Pins As IPin(), ByVal Fetched As IntPtr) As Integer Implements IEnumPins.Next
            If Index >= Me.Pins.Length Then Return 1
            Pins(0) = Me.Pins(Index)
            Index += 1
            Return 0
        End Function
    End Class

    ' A filter with named pins.
    Public Class Filter
        Implements IBaseFilter
        Private ReadOnly PinNames As String()
        Public Sub New(ByVal ParamArray PinNames As String())
            Me.PinNames = PinNames
        End Sub
        Public Function EnumPins(ByRef Pins As IEnumPins) As Integer Implements IBaseFilter.EnumPins
            Pins = New PinEnumerator(Array.ConvertAll(PinNames, Function(N) CType(New Pin(Me, N), IPin)))
            Return 0
        End Function
        Public Function QueryFilterInfo(ByRef Info As FilterInfo) As Integer Implements IBaseFilter.QueryFilterInfo
            Info = New FilterInfo With {.achName = Me.GetType().Name}
            Return 0
        End Function
    End Class

    Public Class SmartTee
        Inherits Filter
        Public Sub New()
            MyBase.New("Input", "Capture", "Preview")
        End Sub
    End Class

    Public Class AVIDec
        Inherits Filter
        Public Sub New()
            MyBase.New("XForm In", "XForm Out")
        End Sub
    End Class

    Public Class Colour
        Inherits Filter
        Public Sub New()
            MyBase.New("Input", "XForm Out")
        End Sub
    End Class

    ' The camera: a capture pin named as a Korean system names it, and the sizes it offers.
    Public Class CameraFilter
        Inherits Filter
        Implements IAMStreamConfig
        Public Shared ReadOnly Sizes As Size() = {New Size(320, 240), New Size(640, 480)}
        Public Shared Current As Size = Sizes(0)
        Public Sub New()
            MyBase.New("캡쳐")
        End Sub
        Public Function GetNumberOfCapabilities(ByRef Count As Integer, ByRef Size As Integer) As Integer Implements IAMStreamConfig.GetNumberOfCapabilities
            Count = Sizes.Length
            Size = Marshal.SizeOf(GetType(VideoStreamConfigCaps))
            Return 0
        End Function
        Public Function GetStreamCaps(ByVal Index As Integer, ByRef MediaType As AMMediaType, ByVal Caps As IntPtr) As Integer Implements IAMStreamConfig.GetStreamCaps
            If Index < 0 OrElse Index >= Sizes.Length Then Return 1
            MediaType = DsUtils.VideoMediaType(Sizes(Index))
            Marshal.StructureToPtr(New VideoStreamConfigCaps, Caps, False)
            Return 0
        End Function
        Public Function SetFormat(ByVal MediaType As AMMediaType) As Integer Implements IAMStreamConfig.SetFormat
            Dim Header As VideoInfoHeader = Marshal.PtrToStructure(MediaType.formatPtr, GetType(VideoInfoHeader))
            Current = New Size(Header.BmiHeader.Width, Header.BmiHeader.Height)
            Return 0
        End Function
    End Class

    ' Hands the grabbed frame over: a blank 24-bit image of the camera's size.
    Public Class SampleGrabber
        Inherits Filter
        Implements ISampleGrabber
        Public Sub New()
            MyBase.New("Input", "Output")
        End Sub
        Public Function SetMediaType(ByVal MediaType As AMMediaType) As Integer Implements ISampleGrabber.SetMediaType
            Return 0
        End Function
        Public Function GetConnectedMediaType(ByVal MediaType As AMMediaType) As Integer Implements ISampleGrabber.GetConnectedMediaType
            MediaType.formatPtr = DsUtils.VideoMediaType(CameraFilter.Current).formatPtr
            Return 0
        End Function
        Public Function SetBufferSamples(ByVal BufferThem As Boolean) As Integer Implements ISampleGrabber.SetBufferSamples
            Return 0
        End Function
        Public Function GetCurrentBuffer(ByRef BufferSize As Integer, ByVal Buffer As IntPtr) As Integer Implements ISampleGrabber.GetCurrentBuffer
            Dim Size As Integer = CameraFilter.Current.Width * CameraFilter.Current.Height * 3
            If Buffer <> IntPtr.Zero Then Marshal.Copy(New Byte(Size - 1) {}, 0, Buffer, Size)
            BufferSize = Size
            Return 0
        End Function
    End Class

    Public Class FilterGraph
        Implements IGraphBuilder, IMediaControl, IMediaEvent, IVideoWindow
        Public ReadOnly Filters As New List(Of IBaseFilter)
        Public Running As Boolean
        Public Function AddFilter(ByVal Filter As IBaseFilter, ByVal Name As String) As Integer Implements IGraphBuilder.AddFilter
            If Filter Is Nothing Then Return -1
            Filters.Add(Filter)
            Return 0
        End Function
        Public Function ConnectDirect(ByVal PinOut As IPin, ByVal PinIn As IPin, ByVal MediaType As AMMediaType) As Integer Implements IGraphBuilder.ConnectDirect
            Return If(PinOut Is Nothing OrElse PinIn Is Nothing, -1, 0)
        End Function
        Public Function Run() As Integer Implements IMediaControl.Run
            Running = True
            Return 0
        End Function
        Public Function StopWhenReady() As Integer Implements IMediaControl.StopWhenReady
            Running = False
            Return 0
        End Function
        Public Function put_Visible(ByVal Visible As OABool) As Integer Implements IVideoWindow.put_Visible
            Return 0
        End Function
        Public Function put_Owner(ByVal Owner As IntPtr) As Integer Implements IVideoWindow.put_Owner
            Return 0
        End Function
        Public Function put_WindowStyle(ByVal Style As WindowStyle) As Integer Implements IVideoWindow.put_WindowStyle
            Return 0
        End Function
        Public Function SetWindowPosition(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As Integer Implements IVideoWindow.SetWindowPosition
            Return 0
        End Function
    End Class

    Public Class CaptureGraphBuilder2
        Implements ICaptureGraphBuilder2
        Public Function SetFiltergraph(ByVal Graph As IGraphBuilder) As Integer Implements ICaptureGraphBuilder2.SetFiltergraph
            Return If(Graph Is Nothing, -1, 0)
        End Function
        Public Function FindInterface(ByVal Category As Guid, ByVal Type As Guid, ByVal Filter As IBaseFilter, ByRef riid As Guid, ByRef Result As Object) As Integer Implements ICaptureGraphBuilder2.FindInterface
            Result = If(TypeOf Filter Is IAMStreamConfig, Filter, Nothing)
            Return If(Result Is Nothing, -1, 0)
        End Function
    End Class

    ' A device entry; its moniker binds to the device's filter.
    Public Class DsDevice
        Public Name As String
        Public Mon As DeviceMoniker
        Public Shared Function GetDevicesOfCat(ByVal Category As Guid) As DsDevice()
            If Category = FilterCategory.VideoInputDevice Then
                Return {New DsDevice With {.Name = "Stand-in Camera", .Mon = New DeviceMoniker(GetType(CameraFilter))}}
            End If
            Return {New DsDevice With {.Name = "Stand-in Microphone", .Mon = New DeviceMoniker(GetType(Filter))}}
        End Function
    End Class

    Public Class DeviceMoniker
        Private ReadOnly FilterType As Type
        Public Sub New(ByVal FilterType As Type)
            Me.FilterType = FilterType
        End Sub
        Public Sub BindToObject(ByVal BindContext As Object, ByVal Left As Object, ByRef riid As Guid, ByRef Result As Object)
            Result = Activator.CreateInstance(FilterType)
        End Sub
    End Class

    Public Class DsUtils
        ' A video media type whose format block describes a 24-bit frame of the given size.
        Public Shared Function VideoMediaType(ByVal Size As Size) As AMMediaType
            Dim Header As New VideoInfoHeader
            Header.BmiHeader.Width = Size.Width
            Header.BmiHeader.Height = Size.Height
            Header.BmiHeader.Planes = 1
            Header.BmiHeader.BitCount = 24
            Dim Result As New AMMediaType With {.majorType = MediaType.Video, .subType = MediaSubType.RGB24, .formatType = FormatType.VideoInfo}
            Result.formatPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(VideoInfoHeader)))
            Marshal.StructureToPtr(Header, Result.formatPtr, False)
            Return Result
        End Function
        Public Shared Sub FreeAMMediaType(ByVal MediaType As AMMediaType)
            If MediaType.formatPtr <> IntPtr.Zero Then Marshal.FreeCoTaskMem(MediaType.formatPtr)
            MediaType.formatPtr = IntPtr.Zero
        End Sub
        Public Shared Sub FreePinInfo(ByVal Info As PinInfo)
            Info.filter = Nothing
        End Sub
    End Class

    Public Class DsFindPin
        Public Shared Function ByDirection(ByVal Filter As IBaseFilter, ByVal Direction As PinDirection, ByVal Index As Integer) As IPin
            Return Nothing
        End Function
    End Class

End Namespace
