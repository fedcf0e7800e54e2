' Sequential layout of the object descriptor that RichTextBoxEx passes to
' IRichEditOle.InsertObject; its constructor sets cbStruct to the class's own marshalled size.
Imports System.Runtime.InteropServices

'RE 개체 형식
<StructLayout(LayoutKind.Sequential)> _
Public Class REOBJECT
    Public cbStruct As Int32
    Public cp As Int32
    Public clsid As Guid
    Public poleobj As IntPtr
    Public pstg As IStorage
    Public polesite As IOleClientSite
    Public sizel As Size
    Public dvAspect As UInt32
    Public dwFlags As UInt32
    Public dwUser As UInt32

    Public Sub New()
        Me.cbStruct = Marshal.SizeOf(GetType(REOBJECT))

    End Sub

End Class
