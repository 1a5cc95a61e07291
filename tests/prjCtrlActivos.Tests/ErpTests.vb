Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>Planificación de Recursos: the erp* screens, opened through the main window's (hidden) items.</summary>
Public Class ErpTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    ''' <summary>A control or menu item of a form by its name (designer members are Friend).</summary>
    Private Shared Function C(f As Form, nombre As String) As Object
        Return f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f)
    End Function

    Private Shared Function Dato(sql As String) As Object
        Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Nuevo() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Opens the screen from the main window's item (or the form that holds it) and returns it.</summary>
    Private Shared Function Abrir(Of T As Form)(item As String, Optional desde As Form = Nothing) As T
        DirectCast(C(If(desde, If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Sesion.Entrar())), item), ToolStripItem).PerformClick()
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Puts the grid's current row on the row whose column holds the value.</summary>
    Private Shared Sub Fila(f As Form, columna As String, valor As String)
        Dim grid = DirectCast(C(f, "Grid"), DataGridView)
        Dim r = grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(x) CStr(x.Cells(columna).Value) = valor)
        If r Is Nothing Then Throw New Exception(grid.Rows.Count & ":" & String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(columna).Value))) & " dt:" & String.Join(",", CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) CStr(x(columna)))))
        grid.CurrentCell = r.Cells(columna)
    End Sub

    ''' <summary>Adds an entry through Nuevo/Guardar, renames it through Modificar/Guardar and deletes it, checking the table.</summary>
    Private Shared Sub Catalogo(Of T As Form)(f As T, tabla As String, columna As String, llenar As Action(Of T))
        Dim nombre = Nuevo(), otro = Nuevo()
        Dim cuenta = Function(n As String) CInt(Dato($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = '{n}'"))
        C(f, "tsbNuevo").PerformClick()
        llenar(f)
        C(f, "txtNombre").Text = nombre.ToLower
        C(f, "tsbGuardar").PerformClick()
        Assert.Equal(1, cuenta(nombre))
        Fila(f, columna, nombre)
        C(f, "tsbModificar").PerformClick()
        C(f, "txtNombre").Text = otro
        C(f, "tsbGuardar").PerformClick()
        Assert.Equal({0, 1}, {cuenta(nombre), cuenta(otro)})
        Fila(f, columna, otro)
        C(f, "tsbEliminar").PerformClick()
        Assert.Equal(0, cuenta(otro))
        f.Close()
    End Sub

    <Fact>
    Public Sub Giros()
        Using ui As New Ui
            Catalogo(Abrir(Of erpgiros)("GirosToolStripMenuItem"), "tbl_giros", "Giro", Sub(f) Return)
        End Using
    End Sub

    <Fact>
    Public Sub TiposDeMercancia()
        Using ui As New Ui
            Catalogo(Abrir(Of erptipomercancia)("TiposDeMercancíasToolStripMenuItem"), "tbl_tiposmcia", "Tipo", Sub(f) f.eslote.Checked = True)
        End Using
    End Sub

    <Fact>
    Public Sub EmpresasDeEntrega()
        ' no item of the main window opens this screen: it is shown as the program's default instance
        Using ui As New Ui
            Sesion.Entrar()
            Forms.erpempresasentrega.Show()
            Catalogo(Forms.erpempresasentrega, "tbl_empresasentrega", "Nombre_Empresa_Entrega", Sub(f) f.txtTelefono.Text = "555")
        End Using
    End Sub
End Class
