' Sequential two-field record; both Integers marshal as unsigned 32-bit values, and it is hidden
' from COM.
Imports System.Runtime.InteropServices

<StructLayout(LayoutKind.Sequential), ComVisible(False)> _
Public NotInheritable Class STATDATA
    <MarshalAs(UnmanagedType.U4)> Public advf As Integer
    <MarshalAs(UnmanagedType.U4)> Public dwConnection As Integer
End Class
