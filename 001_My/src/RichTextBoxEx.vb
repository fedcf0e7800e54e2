' Extends the RichTextBox so it can embed controls and images as OLE objects and insert links
' whose target is carried as hidden text. Each public Insert call builds a new RichEditOle helper.
' The helper gets the box's IRichEditOle through EM_GETOLEINTERFACE, makes an in-memory compound
' storage, takes the box's client site, fills a REOBJECT and inserts it at a character position.
' Images first go into a DataObject, which gives OLE a GDI bitmap handle so
' OleCreateStaticFromData can build a static picture object. InsertLink writes RTF and marks the
' range with the link effect through EM_SETCHARFORMAT. Where the reader drops hidden text, it sets
' HidesByColour, and the SelectedText override then keeps later edits consistent.
Imports System.Runtime.InteropServices

'RichTextBox의 확장
Public Class RichTextBoxEx
    Inherits RichTextBox

    '-----------------------------------------------------------------
    'API 및 구조체 선언
    '-----------------------------------------------------------------
    Private Structure CHARFORMAT2_STRUCT
        Public cbSize As UInt32
        ''' <summary>
        ''' Only the members named by dwMask are read by the control, so dwEffects bits outside the
        ''' mask have no effect.
        ''' </summary>
        Public dwMask As UInt32
        Public dwEffects As UInt32
        Public yHeight As Int32
        Public yOffset As Int32
        Public crTextColor As Int32
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        ''' <summary>
        ''' A fixed 32-element inline array, so the marshalled layout matches the native structure's
        ''' embedded face-name buffer.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName() As Char
        Public wWeight As UInt16
        Public sSpacing As UInt16
        Public crBackColor As Integer
        Public lcid As Integer
        Public dwReserved As Integer
        Public sStyle As Int16
        Public wKerning As Int16
        Public bUnderlineType As Byte
        Public bAnimation As Byte
        Public bRevAuthor As Byte
        Public bReserved1 As Byte
    End Structure

    Private Enum EmfToWmfBitsFlags
        EmfToWmfBitsFlagsDefault = &H0
        EmfToWmfBitsFlagsEmbedEmf = &H1
        EmfToWmfBitsFlagsIncludePlaceable = &H2
        EmfToWmfBitsFlagsNoXORClip = &H4
    End Enum

    ''' <summary>
    ''' RichEditOle calls this overload with EM_GETOLEINTERFACE inside a Try; if the call fails, the
    ''' cached interface stays Nothing.
    ''' </summary>
    <DllImport("User32.dll", CharSet:=CharSet.Auto, PreserveSig:=False)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal message As Int32, ByVal wParam As Int32) As IRichEditOle
    End Function

    ''' <summary>
    ''' General form used by SetSelectionStyle, which passes a pointer to unmanaged CHARFORMAT2
    ''' memory as lParam.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' With hGlobal Zero, ole32 allocates the memory itself, and fDeleteOnRelease True frees it
    ''' when the last reference to the byte array goes.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function CreateILockBytesOnHGlobal(ByVal hGlobal As IntPtr, ByVal fDeleteOnRelease As Boolean, <Out()> ByRef ppLkbyt As ILockBytes) As Int32
    End Function

    ''' <summary>
    ''' Builds a compound-file storage over that byte array; both insert paths give it to the new
    ''' object as its pstg.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function StgCreateDocfileOnILockBytes(ByVal plkbyt As ILockBytes, ByVal grfMode As UInt32, ByVal reserved As UInt32, ByRef ppstgOpen As IStorage) As Int32
    End Function

    <DllImport("gdiplus.dll")> _
    Private Shared Function GdipEmfToWmfBits(ByVal _hEmf As IntPtr, ByVal _bufferSize As Int32, ByVal _buffer() As Byte, ByVal _mappingMode As Int32, ByVal _flags As EmfToWmfBitsFlags) As Int32
    End Function

    ''' <summary>
    ''' Creates a static, picture-only OLE object from a data object's content; InsertImage asks it
    ''' for the IOleObject interface.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function OleCreateStaticFromData(<MarshalAs(UnmanagedType.Interface)> ByVal pSrcDataObj As IDataObject, <[In]()> ByRef riid As Guid, ByVal renderopt As UInt32, ByRef pFormatEtc As FORMATETC, ByVal pClientSite As IOleClientSite, ByVal pStg As IStorage, <MarshalAs(UnmanagedType.IUnknown)> ByRef ppvObj As Object) As Int32
    End Function

    <DllImport("ole32.dll")> _
    Private Shared Function OleSetContainedObject(<MarshalAs(UnmanagedType.IUnknown)> ByVal pUnk As Object, ByVal fContained As Boolean) As Int32
    End Function

#Region "IDataObject 인터페이스 구현"
    'OleCreateStaticFromData용
    '구현을 위해 필요한 항목만 작성
    Public Class DataObject
        Implements IDataObject

        ''' <summary>
        ''' Starts as a blank 16x16 bitmap, so GetData has something to hand out even when SetImage
        ''' failed or was never called.
        ''' </summary>
        Private mBitmap As New Bitmap(16, 16)
        ''' <summary>
        ''' Format descriptor that InsertImage passes to OleCreateStaticFromData; it stays at its
        ''' default values until SetImage succeeds.
        ''' </summary>
        Public mpFormatetc As New FORMATETC 'RTB용

        Private Const S_OK As UInteger = 0
        Private Const E_NOTIMPL As UInteger = &H80004001UI

        'IDataObject Implementatioin
        Public Function GetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger Implements IDataObject.GetData

            ' Ignores the requested format and answers with a fresh GDI handle made from mBitmap
            ' on every call; because pUnkForRelease is Zero, the receiver owns the medium.
            Dim hBmp As System.IntPtr = mBitmap.GetHbitmap()
            pMedium.tymed = TYMED.TYMED_GDI
            pMedium.unionmember = hBmp
            pMedium.pUnkForRelease = IntPtr.Zero

            Return S_OK

        End Function

        Public Function GetDataHere(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger Implements IDataObject.GetDataHere

            pMedium = Nothing

            Return E_NOTIMPL

        End Function

        ''' <summary>
        ''' Probing and advise requests report E_NOTIMPL, so the object is only usable through a
        ''' direct GetData call.
        ''' </summary>
        Public Function QueryGetData(ByRef pFormatetc As FORMATETC) As UInteger Implements IDataObject.QueryGetData
            Return E_NOTIMPL
        End Function

        Public Function GetCanonicalFormatEtc(ByRef pFormatetcIn As FORMATETC, ByRef pFormatetcOut As FORMATETC) As UInteger Implements IDataObject.GetCanonicalFormatEtc

            pFormatetcOut = New FORMATETC()

            Return E_NOTIMPL

        End Function

        Public Function SetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM, ByVal fRelease As Boolean) As UInteger Implements IDataObject.SetData
            Return S_OK
        End Function

        '열거형
        Public Function EnumFormatEtc(ByVal dwDirection As UInteger, ByVal penum As IEnumFORMATETC) As UInteger Implements IDataObject.EnumFormatEtc
            Return S_OK
        End Function

        Public Function DAdvise(ByRef pFormatetc As FORMATETC, ByVal advf As Integer, ByVal pAdvSink As IAdviseSink, ByRef pdwConnection As UInteger) As UInteger Implements IDataObject.DAdvise
            pdwConnection = 0
            Return E_NOTIMPL
        End Function

        Public Function DUnadvise(ByVal dwConnection As UInteger) As UInteger Implements IDataObject.DUnadvise
            Return E_NOTIMPL
        End Function

        Public Function EnumDAdvise(ByRef ppenumAdvise As IEnumSTATDATA) As UInteger Implements IDataObject.EnumDAdvise
            ppenumAdvise = Nothing
            Return E_NOTIMPL
        End Function

        ''' <summary>
        ''' Copies the image and sets the format to CF_BITMAP over TYMED_GDI, the pair GetData
        ''' returns. If the copy throws, the catch leaves both the earlier bitmap and the default
        ''' format in place.
        ''' </summary>
        Public Sub SetImage(ByVal Image As Image)
            Try

                mBitmap = New Bitmap(Image)

                mpFormatetc.cfFormat = CLIPFORMAT.CF_BITMAP
                mpFormatetc.ptd = System.IntPtr.Zero
                mpFormatetc.dwAspect = DVASPECT.DVASPECT_CONTENT
                ' An lindex of -1 asks for all of the data rather than one part of it.
                mpFormatetc.lindex = -1
                mpFormatetc.tymed = TYMED.TYMED_GDI

            Catch
            End Try
        End Sub

    End Class
#End Region

    '-----------------------------------------------------------------
    'RICHEDITOLE 클래스 구현(IRichEditOle 사용클래스)
    '-----------------------------------------------------------------
    Private Class RichEditOle

        Private _RichEdit As RichTextBoxEx
        ''' <summary>
        ''' Fetched lazily and then cached for this helper; since every public Insert call makes a
        ''' new helper, each insertion asks the box again.
        ''' </summary>
        Private _RichEditOle As IRichEditOle

        Public Sub New(ByVal RichEdit As RichTextBoxEx)
            _RichEdit = RichEdit
        End Sub

        Private ReadOnly Property IRichEditOle() As IRichEditOle
            Get
                If _RichEditOle Is Nothing Then
                    Try
                        ' Reading Handle creates the window if it does not exist yet, so the
                        ' message always has a target.
                        _RichEditOle = RichTextBoxEx.SendMessage(_RichEdit.Handle, RichEditOleCallback.EM_GETOLEINTERFACE, 0)
                    Catch
                    End Try
                End If
                Return _RichEditOle
            End Get
        End Property

        '지정한 컨트롤 삽입
        Public Sub InsertControl(ByVal Control As Control, ByVal Position As Integer)

            If Control Is Nothing Then Exit Sub

            ' Every failure is swallowed, so the caller cannot tell whether the control was
            ' inserted; where the object cannot be embedded (no OLE, as under Mono) a space takes
            ' its one character, so that the positions after it count as with the object.
            Try
                ' The control type's GUID (from its GuidAttribute, or generated from the type)
                ' becomes the class id recorded for the embedded object.
                Dim clsid As Guid = System.Runtime.InteropServices.Marshal.GenerateGuidForType(Control.GetType)

                Dim lbDefault As ILockBytes = Nothing
                RichTextBoxEx.CreateILockBytesOnHGlobal(System.IntPtr.Zero, True, lbDefault)

                Dim stgDefault As IStorage = Nothing
                RichTextBoxEx.StgCreateDocfileOnILockBytes(lbDefault, Access.STGM_SHARE_EXCLUSIVE Or Access.STGM_CREATE Or Access.STGM_READWRITE, 0, stgDefault)

                Dim clientSite As IOleClientSite = Nothing
                ' The box's own client site becomes the site of the embedded object.
                Me.IRichEditOle.GetClientSite(clientSite)

                Dim objectInfo As New REOBJECT
                objectInfo.cp = Position
                objectInfo.clsid = clsid

                objectInfo.pstg = stgDefault

                ' GetIUnknownForObject adds a reference for the native pointer; the Release after
                ' InsertObject drops that reference, leaving only the references the box took.
                objectInfo.poleobj = System.Runtime.InteropServices.Marshal.GetIUnknownForObject(Control)
                objectInfo.polesite = clientSite
                objectInfo.dvAspect = DVASPECT.DVASPECT_CONTENT
                objectInfo.dwFlags = 2
                objectInfo.dwUser = 1

                Me.IRichEditOle.InsertObject(objectInfo)
                System.Runtime.InteropServices.Marshal.Release(objectInfo.poleobj)

                ' Releases only this method's runtime wrappers; the storage and site stay alive
                ' for as long as the inserted object holds them.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(lbDefault)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(clientSite)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(stgDefault)

            Catch
                ' Setting SelectedText here goes through this class's override, so the
                ' HidesByColour fix-up also runs for the fallback space.
                _RichEdit.Select(Position, 0)
                _RichEdit.SelectedText = " "
            End Try

        End Sub

        ' 이미지 삽입
        Public Sub InsertImage(ByVal Control As DataObject, ByVal Position As Integer)

            If Control Is Nothing Then Exit Sub

            Dim lbDefault As ILockBytes = Nothing
            RichTextBoxEx.CreateILockBytesOnHGlobal(System.IntPtr.Zero, True, lbDefault)

            Dim stgDefault As IStorage = Nothing
            RichTextBoxEx.StgCreateDocfileOnILockBytes(lbDefault, Access.STGM_SHARE_EXCLUSIVE Or Access.STGM_CREATE Or Access.STGM_READWRITE, 0, stgDefault)

            Dim clientSite As IOleClientSite = Nothing
            Me.IRichEditOle.GetClientSite(clientSite)

            ' The class id comes from the DataObject type, not from the image.
            Dim clsid As Guid = System.Runtime.InteropServices.Marshal.GenerateGuidForType(Control.GetType)

            Dim iidOleObject As Guid = New Guid("{00000112-0000-0000-C000-000000000046}")
            Dim iidIDataObject As Guid = New Guid("{0000010e-0000-0000-C000-000000000046}")
            Dim iidIUnknown As Guid = New Guid("{00000000-0000-0000-C000-000000000046}")
            Dim oleObjectInterface As Object = Nothing

            ' Uses the format SetImage filled in; if creation fails, oleObjectInterface stays
            ' Nothing and nothing is inserted.
            RichTextBoxEx.OleCreateStaticFromData(Control, iidOleObject, 2, Control.mpFormatetc, clientSite, stgDefault, oleObjectInterface)

            If Not oleObjectInterface Is Nothing Then
                ' Marks the new object as embedded in a container before the box takes it.
                RichTextBoxEx.OleSetContainedObject(oleObjectInterface, True)

                Dim objectInfo As New REOBJECT
                objectInfo.cp = Position
                objectInfo.clsid = clsid
                objectInfo.pstg = stgDefault
                objectInfo.poleobj = System.Runtime.InteropServices.Marshal.GetIUnknownForObject(oleObjectInterface)
                objectInfo.polesite = clientSite
                objectInfo.dvAspect = DVASPECT.DVASPECT_CONTENT
                objectInfo.dwFlags = 2
                objectInfo.dwUser = 1

                Me.IRichEditOle.InsertObject(objectInfo)
                System.Runtime.InteropServices.Marshal.Release(objectInfo.poleobj)

                System.Runtime.InteropServices.Marshal.ReleaseComObject(lbDefault)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(clientSite)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(stgDefault)
                ' The static object's wrapper is released as well, because the box now holds its
                ' own reference through poleobj.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oleObjectInterface)
            End If

        End Sub

    End Class

    Public Sub InsertControl(ByVal Control As Control)
        Dim Editor As RichEditOle = New RichEditOle(Me)
        ' Appends at the end of the text: TextLength is the position just past the last character.
        Editor.InsertControl(Control, Me.TextLength)
    End Sub

    Public Sub InsertControl(ByVal Control As Control, ByVal Position As Integer)
        Dim Editor As RichEditOle = New RichEditOle(Me)
        Editor.InsertControl(Control, Position)
    End Sub

    Public Sub InsertImage(ByVal Image As Image)
        Dim data As DataObject = New DataObject
        ' The image is copied into a DataObject first, because the static object is built from
        ' data rather than from the Image itself.
        data.SetImage(Image)
        Dim Editor As RichEditOle = New RichEditOle(Me)
        Editor.InsertImage(data, Me.TextLength)
    End Sub

    Public Sub InsertImage(ByVal Image As Image, ByVal Position As Integer)
        Dim data As DataObject = New DataObject
        data.SetImage(Image)
        Dim Editor As RichEditOle = New RichEditOle(Me)
        Editor.InsertImage(data, Position)
    End Sub

    ' Set where the reader dropped hidden text and InsertLink hides link targets by their colour.
    Private HidesByColour As Boolean

    ' In a box that hides link targets by colour, text put in place of a selection that ends in a
    ' target takes, in Mono's box, the background colour; it gets the box's text colour instead. A
    ' target left just after it (a status line's fixed length stops before the last one), which
    ' Mono's box gives the new text's colour, is hidden again.
    Public Overrides Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            ' Start and After are captured before the base setter moves the selection; for
            ' example, Start 10 and value "abc" give After 13, just past the new text.
            Dim Start As Integer = Me.SelectionStart
            Dim After As Integer = Start + value.Length
            MyBase.SelectedText = value
            If HidesByColour Then
                ' Reselects only the inserted text, so the colour check applies to it and not to
                ' its neighbours.
                Me.Select(Start, value.Length)
                If Me.SelectionColor = Me.BackColor Then Me.SelectionColor = Me.ForeColor
                Dim Shown As String = Me.Text
                ' A Chr(1) at After marks a hidden target; it runs to the next space, CR or LF, or
                ' to the end. For example, "ab" & Chr(1) & "url rest" with After 2 finds Ending 6
                ' and re-hides 4 characters.
                If After < Shown.Length AndAlso Shown(After) = Chr(1) Then
                    Dim Ending As Integer = Shown.IndexOfAny({" "c, ChrW(13), ChrW(10)}, After)
                    Me.Select(After, If(Ending < 0, Shown.Length, Ending) - After)
                    Me.SelectionColor = Me.BackColor
                End If
                ' Leaves the caret just past the inserted text, as the base setter would.
                Me.Select(After, 0)
            End If
        End Set
    End Property

    Public Sub InsertLink(ByVal Font As Font, ByVal Text As String, ByVal HyperLink As String)
        InsertLink(Font, Text, HyperLink, Me.TextLength)
    End Sub

    Public Sub InsertLink(ByVal Font As Font, ByVal Text As String, ByVal HyperLink As String, ByVal Position As Integer)

        ' A position outside 0..TextLength is ignored without any message.
        If Position >= 0 AndAlso Position <= Me.Text.Length Then
            Me.SelectionStart = Position
            ' At the end of the text this selection is empty; inside the text, up to that many
            ' following characters are replaced by the RTF.
            Me.SelectionLength = Text.Length + HyperLink.Length + 1
            Me.SelectionFont = Font
            ' Wrapping the target in \v and \v0 hides it, and Chr(1) separates it from the visible
            ' text. Text and HyperLink are inserted as raw RTF, so any braces or backslashes in
            ' them are read as RTF; their characters past ASCII are escaped.
            Dim Expected As Integer = Me.TextLength - Me.SelectionLength + Text.Length + HyperLink.Length + 1
            Me.SelectedRtf = EscapeRtf("{\rtf1\ansicpg949 " & Text & "\v " & Chr(1) & HyperLink & "\v0}")
            Me.Select(Position, Text.Length + HyperLink.Length + 1)
            ' The link effect covers the visible text, the separator and the target together.
            Me.SetSelectionStyle(CFM_LINK, CFE_LINK)
            Me.Select(Position + Text.Length + HyperLink.Length + 1, 0)
            ' A reader that drops hidden text (Mono's) gets the link written again as plain text, its
            ' separator and target in the background colour, so that they still count in every
            ' position after the link; the caret then takes the text colour for what follows.
            If Me.TextLength < Expected Then
                HidesByColour = True
                Me.Select(Position, Text.Length)
                ' MyBase is used so this class's SelectedText override does not recolour while the
                ' link is rebuilt as Text, Chr(1) and HyperLink.
                MyBase.SelectedText = Text & Chr(1) & HyperLink
                Me.Select(Position, Text.Length)
                Me.SelectionColor = Me.ForeColor
                Me.Select(Position + Text.Length, HyperLink.Length + 1)
                Me.SelectionColor = Me.BackColor
                Me.Select(Position + Text.Length + HyperLink.Length + 1, 0)
                ' The empty selection's colour sets what the next typed text gets, so it does not
                ' inherit the hidden target's background colour.
                Me.SelectionColor = Me.ForeColor
            End If
        End If

    End Sub

    '선택영역에 스타일 설정
    Private Sub SetSelectionStyle(ByVal Mask As UInt32, ByVal Effect As UInt32)
        ' Any failure is swallowed, so the selection simply keeps its old formatting.
        Try
            Dim cf As New CHARFORMAT2_STRUCT()
            cf.cbSize = CType(System.Runtime.InteropServices.Marshal.SizeOf(cf), UInt32)
            cf.dwMask = Mask
            cf.dwEffects = Effect

            ' SCF_SELECTION limits the change to the current selection.
            Dim wpar As New IntPtr(SCF_SELECTION)
            ' The structure is copied into fresh unmanaged memory, which is why fDeleteOld is
            ' False; the block is freed right after the synchronous send.
            Dim lpar As IntPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(cf))
            System.Runtime.InteropServices.Marshal.StructureToPtr(cf, lpar, False)

            RichTextBoxEx.SendMessage(Handle, EM_SETCHARFORMAT, wpar, lpar)
            System.Runtime.InteropServices.Marshal.FreeCoTaskMem(lpar)
        Catch
        End Try
    End Sub

    Public Sub New()
        ' Turns off the box's own URL detection, so link formatting comes from InsertLink rather
        ' than from the box.
        Me.DetectUrls = False
    End Sub

End Class
