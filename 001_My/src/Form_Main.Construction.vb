' Main form setup: creates the socket whose events the form handles, holds handler delegates and a
' window-state flag, and releases designer components on disposal.
Partial Public Class Form_Main
    Inherits Form

    ''' <summary>
    ''' WithEvents lets Handles clauses on this form bind to the socket's events.
    ''' </summary>
    Public WithEvents Socket As Class_Socket = New Class_Socket()

    Dim SocketDataProcessDelegate As SocketDataArrival = AddressOf SocketDataArrivalProcess

    Dim SocketErrorProcessDelegate As SocketError = AddressOf SocketErrorProcess

    '視窗狀態
    Dim WindowFormState As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Dispose"

    ''' <summary>
    ''' 釋放資源
    ''' </summary>
    ''' <param name="disposing"></param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is true, not on the finalizer path.
            If disposing AndAlso (components IsNot Nothing) Then components.Dispose()
        Finally
            ' In Finally, base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
