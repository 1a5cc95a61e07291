''' <summary>
''' Signs in through the program's own start: frmPrincipalEx's Load runs its login loop on
''' frmacceso, which the Ui answers with the given user in the seeded business unit.
''' </summary>
Friend Module Sesion
    ''' <summary>The program's default form instances (My.Forms), shared with the test thread.</summary>
    Friend ReadOnly Property Forms As prjCtrlActivos.My.MyProject.MyForms
        Get
            Return prjCtrlActivos.My.MyProject.Forms
        End Get
    End Property

    Public Sub Login(ui As Ui, usuario As String, pass As String)
        ui.OnForm(Of frmacceso)(Sub(f)
                                    f.comboun.SelectedIndex = 0
                                    f.txtUsuario.Text = usuario
                                    f.txtPassword.Text = pass
                                    f.btnAceptar.PerformClick()
                                End Sub)
    End Sub

    ''' <summary>
    ''' Closes what earlier tests left open, so each test starts from a fresh main window. The login and the
    ''' dialogs and message boxes windows own are disposed first: Mono's finalizer of a dialog whose owner is
    ''' gone throws and ends the test run.
    ''' </summary>
    Public Sub CerrarTodo()
        Dim abiertas = Application.OpenForms.Cast(Of Form)().ToList()
        For Each f In abiertas
            For Each o In f.OwnedForms
                o.Dispose()
            Next
        Next
        Forms.frmacceso.Dispose()
        abiertas.Reverse()
        For Each f In abiertas
            f.Close()
        Next
    End Sub

    ''' <summary>Shows the main window signed in as the seeded administrator and returns it.</summary>
    Public Function Entrar(Optional usuario As String = "admin", Optional pass As String = "admin") As frmPrincipalEx
        CerrarTodo()
        Using ui As New Ui
            Login(ui, usuario, pass)
            Forms.frmPrincipalEx.Show()
            ui.Drain()
        End Using
        Return Forms.frmPrincipalEx
    End Function
End Module
