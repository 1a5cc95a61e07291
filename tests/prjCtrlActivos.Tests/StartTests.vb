''' <summary>
''' Queues a login and a main-window step, then runs Main; the timer plays the steps inside Main's
''' message loops, and the test checks the window's user label.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainRunsTheMainWindowBehindTheLogin()
        Dim usuario As String = ""
        Using ui As New Ui
            Login(ui, "admin", "admin")
            ui.OnForm(Of frmPrincipalEx)(Sub(f)
                                             usuario = f.lblUsuario.Text
                                             f.Close()
                                         End Sub)
            ' Blocks in its own message loops, so the steps queued above must be queued before
            ' this call.
            mdlFunciones.Main()
        End Using
        Assert.Equal("si", usuario)
    End Sub
End Class
