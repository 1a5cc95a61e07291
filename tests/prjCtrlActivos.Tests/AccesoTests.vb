Imports System.Data.SqlClient

''' <summary>
''' The start to the main window (login, business unit, permissions, sessions), the connection
''' settings screen, the SQL screen and the registration screens, through the program's own forms.
''' </summary>
Public Class AccesoTests
    Private Shared Function Dato(sql As String) As Object
        Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Sesiones() As Integer
        Return CInt(Dato("SELECT COUNT(*) FROM tblloglogin"))
    End Function

    ''' <summary>A user of its own with the given profile, in the given unit; returns its name.</summary>
    Private Shared Function NuevoUsuario(permisos As String, Optional unidad As Integer = 1) As String
        Dim nombre = "u" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dato("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio) SELECT MAX(usuId) + 1, '" & nombre & "', 'Clave', MAX(usuId) + 1, '" & permisos & "', " & unidad & " FROM tblUsuarios")
        Return nombre
    End Function

    ''' <summary>Clicks a button of frmConfigDB on its own tab, as the user does.</summary>
    Private Shared Sub Pulsar(f As frmConfigDB, b As Button)
        Dim c As Control = b
        While Not TypeOf c Is TabPage
            c = c.Parent
        End While
        f.TabControl1.SelectedTab = CType(c, TabPage)
        b.PerformClick()
    End Sub

    <Fact>
    Public Sub ElAdministradorEntraConSusPermisosYSusPendientes()
        Dim antes = Sesiones()
        Dim f = Entrar()
        Try
            Assert.Equal("si", f.lblUsuario.Text)
            Assert.Equal("Unidad de Negocio Seleccionada: UNIDAD PRINCIPAL", f.lblUnidadN.Text)
            Assert.True(f.catconfigurar.Enabled)
            Assert.Matches("^Pendientes: \d+$", f.lblpendientes.Text)
            Assert.Equal(antes + 1, Sesiones())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LosItemsSiguenElPerfilYLaContrasenaIgnoraMayusculas()
        Dim f = Entrar(NuevoUsuario("1/108"), "CLAVE")
        Try
            Assert.Equal("si", f.lblUsuario.Text)
            Assert.True(f.catconfigurar.Enabled)
            Assert.False(f.catinventarios.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnUsuarioOContrasenaErroneosSeRechazanYElAccesoPideOtraVez()
        Using ui As New Ui
            For Each intento In {"nadie/admin", "admin/otra"}
                ui.OnForm(Of frmacceso)(Sub(a)
                                            a.comboun.SelectedIndex = 0
                                            a.txtUsuario.Text = intento.Split("/"c)(0)
                                            a.txtPassword.Text = intento.Split("/"c)(1)
                                            a.BeginInvoke(New Action(AddressOf a.btnAceptar.PerformClick))
                                        End Sub)
            Next
            Login(ui, "admin", "admin")
            Forms.frmPrincipalEx.Show()
            ui.Drain()
            Assert.Equal({"El ususario indicado no es correcto", "La contraseña no es correcta"}, ui.Messages)
        End Using
        Assert.Equal("si", Forms.frmPrincipalEx.lblUsuario.Text)
        Forms.frmPrincipalEx.Close()
    End Sub

    <Fact>
    Public Sub CambiarUnidadDeNegocioEntraEnLaOtraUnidad()
        Dim unidad = "ZZ UNIDAD " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dato("INSERT INTO tblUnidadNegocio (NombreUN, idEmpresa) VALUES ('" & unidad & "', 1)")
        Dim id = CInt(Dato("SELECT idUnidadNegocio FROM tblUnidadNegocio WHERE NombreUN = '" & unidad & "'"))
        Dim nombre = NuevoUsuario("1/108")
        Dato("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio) SELECT MAX(usuId) + 1, '" & nombre & "', 'Clave', 77, '1/106', " & id & " FROM tblUsuarios")
        Dim f = Entrar(nombre, "Clave")
        Try
            f.comboun.SelectedValue = id
            f.ToolStripButton4.PerformClick()
            Assert.Equal("Unidad de Negocio Seleccionada: " & unidad, f.lblUnidadN.Text)
            Assert.True(f.catinventarios.Enabled)
            Assert.False(f.catconfigurar.Enabled)
            Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblloglogin WHERE iduser = 77 AND idun = " & id)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CerrarSesionPideElAccesoDeNuevo()
        Dim f = Entrar()
        Dim antes = Sesiones()
        Try
            Using ui As New Ui
                Login(ui, NuevoUsuario("1"), "Clave")
                f.tsbCatCSesion.PerformClick()
                ui.Drain()
            End Using
            Assert.Equal(1.0, f.Opacity)
            Assert.False(f.catconfigurar.Enabled)
            Assert.Equal(antes + 1, Sesiones())
        Finally
            f.Close()
        End Try
    End Sub
End Class
