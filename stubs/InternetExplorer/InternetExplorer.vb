Imports System.Runtime.InteropServices

' Stand-in for the browser that CreateObject("InternetExplorer.Application") starts on Windows;
' a browser is not rebuilt here. It keeps the window settings it is given and hands the page to
' the system, the way a link is opened.
<ProgId("InternetExplorer.Application")>
Public Class InternetExplorer

    Public Visible As Integer
    Public Width As Integer
    Public Height As Integer
    Public AddressBar As Boolean
    Public ToolBar As Boolean
    Public MenuBar As Boolean
    Public StatusBar As Boolean
    Public Resizable As Boolean
    Public LocationURL As String = ""

    Public Sub Navigate(ByVal URL As String)
        LocationURL = URL
        Try
            Process.Start(URL)
        Catch
        End Try
    End Sub

End Class
