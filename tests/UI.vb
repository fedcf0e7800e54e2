Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

' Windows Forms objects belong to the thread that made them, and My.Forms keeps its windows per
' thread: every test that touches a window runs on this one thread, pumping messages while it waits.
Module UI

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private Worker As Thread

    Public Sub Run(ByVal Body As Action)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Thread(Sub()
                                        For Each Item As Action In Work.GetConsumingEnumerable()
                                            Item()
                                        Next
                                    End Sub) With {.IsBackground = True}
                Worker.SetApartmentState(ApartmentState.STA)
                Worker.Start()
            End If
        End SyncLock
        Dim Failure As Exception = Nothing
        Using Finished As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Body()
                         Catch ex As Exception
                             Failure = ex
                         Finally
                             Finished.Set()
                         End Try
                     End Sub)
            Finished.Wait()
        End Using
        If Failure IsNot Nothing Then ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ' Pumps messages until the condition holds; False when it does not within the time.
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Limit Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' The open window of a type, if any.
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ' Closes every window a test left open.
    Public Sub CloseAll()
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Open.Dispose()
        Next
    End Sub

End Module
