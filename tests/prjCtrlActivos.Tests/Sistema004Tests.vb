Imports System.Data.SqlClient
Imports System.Reflection
Imports AxMSFlexGridLib

''' <summary>004's own screens, reached from its main window frmPrincipal (Administración > Sistema anterior).</summary>
Public Class Sistema004Tests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Sesion.CerrarTodo()
    End Sub

    Private Shared Function C(f As Form, nombre As String) As Object
        Return f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f)
    End Function

    Private Shared Function Dato(sql As String, ParamArray valores() As Object) As Object
        Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Nuevo() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Signs in, opens 004's main window from frmPrincipalEx and returns it.</summary>
    Private Shared Function Principal() As frmPrincipal
        Sesion.Entrar().tsbSistemaAnterior.PerformClick()
        Return Forms.frmPrincipal
    End Function

    ''' <summary>Clicks the item of 004's main window and returns the screen it opens.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of frmPrincipal, ToolStripItem)) As T
        Dim it = item(Principal())
        If TypeOf it Is ToolStripSplitButton Then CType(it, ToolStripSplitButton).PerformButtonClick() Else it.PerformClick()
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Puts the grid's current row on the row whose column holds the value.</summary>
    Private Shared Sub Fila(grid As AxMSFlexGrid, col As Integer, valor As String)
        grid.Row = Enumerable.Range(0, grid.Rows).First(Function(r) grid.get_TextMatrix(r, col) = valor)
    End Sub

    ''' <summary>Queues the answer of the add/edit dialog that shows a txtDescripcion: the text, then Aceptar.</summary>
    Private Shared Sub Dialogo(ui As Ui, texto As String)
        ui.Then_(Function()
                     Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType().GetProperty("txtDescripcion", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic) IsNot Nothing)
                     If d Is Nothing Then Return False
                     C(d, "txtDescripcion").Text = texto
                     ' after the tick: the message box the click shows is answered by the next ticks
                     d.BeginInvoke(Sub() C(d, "cmdAceptar").PerformClick())
                     Return True
                 End Function)
    End Sub

    ''' <summary>Adds, renames and deletes an entry of a one-text catalog kept in the flex grid's column 1.</summary>
    Private Shared Sub Catalogo(Of T As Form)(item As Func(Of frmPrincipal, ToolStripItem), tabla As String, columna As String)
        Dim nombre = Nuevo(), otro = Nuevo()
        Dim cuenta = Function(n As String) CInt(Dato($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = @p0", n))
        Using ui As New Ui
            Dim f = Abrir(Of T)(item)
            Dim grid = CType(C(f, "grdGrid"), AxMSFlexGrid)
            Dialogo(ui, nombre)
            C(f, "tsbNuevo").PerformClick()
            Assert.Equal(1, cuenta(nombre))
            Fila(grid, 1, nombre)
            Dialogo(ui, otro)
            C(f, "tsbModificar").PerformClick()
            Assert.Equal({0, 1}, {cuenta(nombre), cuenta(otro)})
            Fila(grid, 1, otro)
            C(f, "tsbEliminar").PerformClick()
            Assert.Equal(0, cuenta(otro))
            Assert.DoesNotContain(otro, Enumerable.Range(0, grid.Rows).Select(Function(r) grid.get_TextMatrix(r, 1)))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Colores()
        Catalogo(Of frmColores)(Function(p) p.tsmiBienesColores, "Colores", "colColor")
    End Sub

    <Fact>
    Public Sub Materiales()
        Catalogo(Of frmMateriales)(Function(p) p.tsmiBienesMateriales, "Materiales", "matMaterial")
    End Sub

    <Fact>
    Public Sub Equipos()
        Catalogo(Of frmEquipos)(Function(p) p.tsmiBienesDescBienes, "Equipos", "equEquipo")
    End Sub

    <Fact>
    Public Sub Puestos()
        Catalogo(Of frmPuestos)(Function(p) p.PuestosToolStripMenuItem, "Puestos", "pstPuesto")
    End Sub

    <Fact>
    Public Sub CategoriasDeBienes()
        Catalogo(Of frmcategoriadebienes)(Function(p) p.tsmiBienesCategoBienes, "CategoBienes", "catCatDesc")
    End Sub
End Class
