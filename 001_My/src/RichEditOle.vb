Imports System.Runtime.InteropServices

' The OLE interfaces through which RichTextBoxEx puts pictures and controls into its text.

<ComImport(), Guid("00020D00-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Public Interface IRichEditOle
    <PreserveSig()> Function GetClientSite(ByRef lplpolesite As IOleClientSite) As Integer
    <PreserveSig()> Function GetObjectCount() As Integer
    <PreserveSig()> Function GetLinkCount() As Integer
    <PreserveSig()> Function GetObject(ByVal iob As Integer, <[In](), Out()> ByVal lpreobject As REOBJECT, ByVal dwFlags As UInteger) As Integer
    <PreserveSig()> Function InsertObject(<[In]()> ByVal lpreobject As REOBJECT) As Integer
    <PreserveSig()> Function ConvertObject(ByVal iob As Integer, ByRef rclsidNew As Guid, ByVal lpstrUserTypeNew As String) As Integer
    <PreserveSig()> Function ActivateAs(ByRef rclsid As Guid, ByRef rclsidAs As Guid) As Integer
    <PreserveSig()> Function SetHostNames(ByVal lpstrContainerApp As String, ByVal lpstrContainerObj As String) As Integer
    <PreserveSig()> Function SetLinkAvailable(ByVal iob As Integer, ByVal fAvailable As Boolean) As Integer
    <PreserveSig()> Function SetDvaspect(ByVal iob As Integer, ByVal dvaspect As UInteger) As Integer
    <PreserveSig()> Function HandsOffStorage(ByVal iob As Integer) As Integer
    <PreserveSig()> Function SaveCompleted(ByVal iob As Integer, ByVal lpstg As IStorage) As Integer
    <PreserveSig()> Function InPlaceDeactivate() As Integer
    <PreserveSig()> Function ContextSensitiveHelp(ByVal fEnterMode As Boolean) As Integer
    <PreserveSig()> Function GetClipboardData(ByVal lpchrg As IntPtr, ByVal reco As UInteger, ByRef lplpdataobj As IntPtr) As Integer
    <PreserveSig()> Function ImportDataObject(ByVal lpdataobj As IntPtr, ByVal cf As Integer, ByVal hMetaPict As IntPtr) As Integer
End Interface

<ComImport(), Guid("00000118-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Public Interface IOleClientSite
End Interface

<ComImport(), Guid("0000000B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Public Interface IStorage
End Interface

<ComImport(), Guid("0000000A-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Public Interface ILockBytes
End Interface

<ComImport(), Guid("0000010E-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Public Interface IDataObject
    <PreserveSig()> Function GetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger
    <PreserveSig()> Function GetDataHere(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger
    <PreserveSig()> Function QueryGetData(ByRef pFormatetc As FORMATETC) As UInteger
    <PreserveSig()> Function GetCanonicalFormatEtc(ByRef pFormatetcIn As FORMATETC, ByRef pFormatetcOut As FORMATETC) As UInteger
    <PreserveSig()> Function SetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM, ByVal fRelease As Boolean) As UInteger
    <PreserveSig()> Function EnumFormatEtc(ByVal dwDirection As UInteger, ByVal penum As IEnumFORMATETC) As UInteger
    <PreserveSig()> Function DAdvise(ByRef pFormatetc As FORMATETC, ByVal advf As Integer, ByVal pAdvSink As IAdviseSink, ByRef pdwConnection As UInteger) As UInteger
    <PreserveSig()> Function DUnadvise(ByVal dwConnection As UInteger) As UInteger
    <PreserveSig()> Function EnumDAdvise(ByRef ppenumAdvise As IEnumSTATDATA) As UInteger
End Interface

<Flags()> Public Enum Access As UInteger
    STGM_READWRITE = &H2
    STGM_SHARE_EXCLUSIVE = &H10
    STGM_CREATE = &H1000
End Enum

Public Enum CLIPFORMAT As Short
    CF_BITMAP = 2
End Enum

Public Class RichEditOleCallback
    Public Const EM_GETOLEINTERFACE As Integer = &H43C
End Class
