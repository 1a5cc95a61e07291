Imports System.Reflection

''' <summary>
''' Drives the program's own forms in-process, on the test thread. The program's code blocks in
''' message loops (Application.Run, ShowDialog, MessageBox.Show); a WinForms timer on the same thread
''' runs the queued steps inside whatever loop is running, and answers message boxes, keeping their
''' texts in Messages. My.Forms' default instances are per thread, so the test and the program share them.
''' </summary>
Public Class Ui
    Implements IDisposable

    Private ReadOnly steps As New Queue(Of Func(Of Boolean))
    Private WithEvents tmr As New Timer With {.Interval = 50}
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next message boxes.</summary>
    Public Answer As DialogResult = DialogResult.Yes

    Public Sub New()
        ' the xunit console works in the tests' folder; the program's C:\ paths belong in the data folder (tests/run)
        If Environment.GetEnvironmentVariable("ACTIVOS_DATA") IsNot Nothing Then Environment.CurrentDirectory = Environment.GetEnvironmentVariable("ACTIVOS_DATA")
        tmr.Start()
    End Sub

    ''' <summary>Queues a step; it is tried on each tick until it returns True.</summary>
    Public Sub Then_(stp As Func(Of Boolean))
        steps.Enqueue(stp)
    End Sub

    ''' <summary>Queues an action that runs once the open form of type T is there.</summary>
    Public Sub OnForm(Of T As Form)(act As Action(Of T))
        Then_(Function()
                  Dim f = Find(Of T)()
                  If f Is Nothing OrElse Not f.Visible Then Return False
                  act(f)
                  Return True
              End Function)
    End Sub

    Public Shared Function Find(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Lets the loop run until cond holds or the time is up; True when it held.</summary>
    Public Shared Function WaitUntil(cond As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim limit = Date.Now.AddSeconds(seconds)
        While Not cond()
            If Date.Now > limit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>Runs the queued steps and the message box answers until all steps are done.</summary>
    Public Function Drain(Optional seconds As Integer = 20) As Boolean
        Return WaitUntil(Function() steps.Count = 0, seconds)
    End Function

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        tmr.Stop()
        Try
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                    Dim txt = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Messages.Add(CStr(txt?.GetValue(f)))
                    f.DialogResult = Answer
                    Return
                End If
            Next
            If steps.Count > 0 AndAlso steps.Peek()() Then steps.Dequeue()
        Finally
            tmr.Start()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
