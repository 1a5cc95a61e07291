Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>Refacciones > Administración: the spare-parts catalogs and administration screens.</summary>
Public Class RefaccionesAdminTests
    ''' <summary>A control or menu item of a form by its name (designer members are Friend).</summary>
    Private Shared Function C(f As Form, nombre As String) As Object
        Return f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase).GetValue(f)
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

    ''' <summary>Opens the screen from the main window's item and returns it.</summary>
    Private Shared Function Abrir(Of T As Form)(item As String) As T
        DirectCast(C(If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Sesion.Entrar()), item), ToolStripItem).PerformClick()
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Puts the grid's current row on the row whose column holds the value.</summary>
    Private Shared Sub Fila(grid As DataGridView, columna As String, valor As String)
        Dim r = grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(columna).Value) = valor)
        grid.CurrentCell = r.Cells(columna)
    End Sub

    ''' <summary>Adds, renames, finds and deletes an entry of a one-name catalog, checking table and grid.</summary>
    Private Shared Sub Catalogo(Of T As Form)(item As String, tabla As String, columna As String, Optional combo As String = Nothing, Optional valor As Object = Nothing, Optional vivos As String = "")
        Dim nombre = Nuevo(), otro = Nuevo()
        Dim cuenta = Function(n As String) CInt(Dato($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = '{n}' {vivos}"))
        Using ui As New Ui
            Dim f = Abrir(Of T)(item)
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            C(f, "tsbNuevo").PerformClick()
            C(f, "txtNombre").Text = nombre.ToLower
            If combo IsNot Nothing Then C(f, combo).SelectedValue = valor
            C(f, "tsbGuardar").PerformClick()
            Assert.Equal(1, cuenta(nombre))
            Fila(grid, columna, nombre)
            C(f, "tsbModificar").PerformClick()
            C(f, "txtNombre").Text = otro
            C(f, "tsbGuardar").PerformClick()
            Assert.Equal({0, 1}, {cuenta(nombre), cuenta(otro)})
            C(f, "txtbus").Text = otro
            C(f, "cmdBusquedaNext").PerformClick()
            Assert.Equal({otro}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells(columna).Value)))
            Fila(grid, columna, otro)
            C(f, "tsbEliminar").PerformClick()
            Assert.Equal(0, cuenta(otro))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Lineas()
        Catalogo(Of frmLineas)("btn186", "tblLineas", "nombre_linea")
    End Sub

    <Fact>
    Public Sub Descripciones()
        Catalogo(Of frmDescripcion_Ref)("btn300", "tblDescripcion_Ref", "NombreDescripcion")
    End Sub

    <Fact>
    Public Sub Marcas()
        Catalogo(Of frmMarcasRef)("btn187", "tblMarcas_Ref", "nombre_marca_ref")
    End Sub

    <Fact>
    Public Sub Modelos()
        Dim marca = CInt(Dato($"INSERT INTO tblMarcas_Ref (nombre_marca_ref) OUTPUT inserted.idmarcas_ref VALUES ('{Nuevo()}')"))
        Catalogo(Of frmModelosRef)("btn188", "tblmodelos_Ref", "nombre_modelo_ref", "txtmarca", marca)
    End Sub

    <Fact>
    Public Sub Reparadores()
        Catalogo(Of Reparadores)("ToolStripMenuItem39", "tblreparadores", "nombre", vivos:="AND activo IS NULL")
    End Sub

    <Fact>
    Public Sub EmpresasDeEntrega()
        Catalogo(Of frmEntregas)("btn190", "tblEmpresas_entrega", "nombre_empresa_entrega")
    End Sub

    <Fact>
    Public Sub Condiciones()
        Catalogo(Of frmCondiciones)("btn191", "tblCondiciones", "nombre_condicion")
    End Sub

    <Fact>
    Public Sub Conceptos()
        Catalogo(Of frmConceptos)("btn192", "tblConceptos_salidas", "nombre_concepto_salida")
    End Sub

    <Fact>
    Public Sub Pasillos()
        Catalogo(Of frmPasillos)("btn198", "tblPasillos", "nombre_pasillo")
    End Sub

    <Fact>
    Public Sub Posiciones()
        Dim pasillo = CInt(Dato($"INSERT INTO tblPasillos (nombre_pasillo) OUTPUT inserted.idpasillos VALUES ('{Nuevo()}')"))
        Catalogo(Of frmPosiciones)("btn199", "tblPosiciones", "nombre", "txtmarca", pasillo)
    End Sub
End Class
