Imports System.Data.SqlClient

''' <summary>
''' Refacciones: stock by line and key, modifying a part, requests, stock-takes and reports,
''' each opened from the main window's Refacciones menu.
''' </summary>
Public Class RefaccionesTests
    Implements IDisposable
    Private ReadOnly u As String = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()

    Private Shared Function Db(sql As String, ParamArray prm() As Object) As Object
        Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlCommand(sql, cn)
            For i = 0 To prm.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, prm(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A part of key K{u}{n} in line L{u}, tag T{u}{n}, in stock; returns its id.</summary>
    Private Function Parte(n As String, Optional condicion As String = "BUENO", Optional serie As String = "1") As Integer
        Dim idpos = Db("INSERT INTO tblPasillos (nombre_pasillo) VALUES (@p0); INSERT INTO tblPosiciones (nombre, idpasillo) OUTPUT inserted.idposiciones VALUES (@p0, SCOPE_IDENTITY())", "P" & u)
        Dim idcon = Db("INSERT INTO tblCondiciones (nombre_condicion) OUTPUT inserted.idcondiciones VALUES (@p0)", condicion)
        Dim idrel = Db("INSERT INTO tblrelacion (clave, linea, descripcion, marca, modelo, llevaserie, modelo_terminal) OUTPUT inserted.idrelacion VALUES (@p0, @p1, @p2, 'MARCA', 'MOD', @p3, 'TERM')", "K" & u & n, "L" & u, "D" & u & n, serie)
        Return CInt(Db("INSERT INTO tblRefacciones (no_inventario, serie, cantidad, idalmacen, idcondicion, idrel, estado_ref, fecha_entrada, estado) OUTPUT inserted.idrefacciones VALUES (@p0, @p1, 1, @p2, @p3, @p4, 0, GETDATE(), '')", "T" & u & n, "S" & u & n, idpos, idcon, idrel))
    End Function

    ''' <summary>Closes the windows a test left open, all but the main one.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not TypeOf x Is frmPrincipalEx).ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>The main window, signed in once for all the tests.</summary>
    Private Shared Function Principal() As frmPrincipalEx
        Return If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Entrar())
    End Function

    Private Shared Function Columna(g As DataGridView, col As String) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(col).Value.ToString())).ToList()
    End Function

    <Fact>
    Public Sub BusquedaPorLineaListaLasPartesDeLaLinea()
        Parte("A")
        Dim p = Principal()
        p.BúsquedaPorLineasToolStripMenuItem.PerformClick()
        Dim f = Forms.frmFiltro
        f.txtSociedad.SelectedItem = "L" & u
        f.cmdBusquedaNext.PerformClick()
        Dim r = Forms.frmRefacciones
        Assert.Contains("T" & u & "A", Columna(r.Grid, "No_inventario"))
        r.Close()
    End Sub

    <Fact>
    Public Sub BusquedaPorClaveFiltraElListadoCompleto()
        Parte("B")
        Parte("C")
        Using ui As New Ui
            Principal().BúsquedaPorLineasToolStripMenuItem.PerformClick()
            Forms.frmFiltro.Button1.PerformClick()
            Dim r = Forms.frmRefacciones
            r.cboFiltroColumna.Text = "clave"
            r.txtBusqueda.Text = "K" & u & "C"
            r.cmdBusquedaNext.PerformClick()
            Assert.Equal({"T" & u & "C"}, Columna(r.Grid, "No_inventario"))
            r.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ModificarDejaElCambioPendienteEnElLog()
        Dim id = Parte("M")
        Using ui As New Ui
            Principal().BúsquedaPorLineasToolStripMenuItem.PerformClick()
            Forms.frmFiltro.txtSociedad.SelectedItem = "L" & u
            Forms.frmFiltro.cmdBusquedaNext.PerformClick()
            Dim r = Forms.frmRefacciones
            r.Grid.CurrentCell = r.Grid.Rows(0).Cells("clave")
            r.tsbModificar.PerformClick()
            r.txtobservaciones.Text = "GOLPEADA"
            r.tsbGuardar.PerformClick()
            Assert.Equal("GOLPEADA", Db("SELECT dato_nuevo FROM tblLogRefacciones WHERE idrefaccion = @p0 AND cambio = 'Observaciones' AND aplicada = 0", id))
            Assert.Empty(ui.Messages)
            r.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DobleClicAbreModificarRefaccionQueAplicaYRegistra()
        Dim id = Parte("N")
        Dim pos = Db("SELECT idalmacen FROM tblRefacciones WHERE idrefacciones = @p0", id)
        Using ui As New Ui
            Principal().BúsquedaPorLineasToolStripMenuItem.PerformClick()
            Forms.frmFiltro.txtSociedad.SelectedItem = "L" & u
            Forms.frmFiltro.cmdBusquedaNext.PerformClick()
            Dim r = Forms.frmRefacciones
            r.Grid.CurrentCell = r.Grid.Rows(0).Cells("clave")
            Dim m = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            m.Invoke(r.Grid, {New DataGridViewCellEventArgs(2, 0)})
            Dim f = Forms.frmModificarRefaccion
            Assert.Equal("T" & u & "N", f.txtTag1.Text)
            f.txtSerie1.Text = "NUEVA" & u
            f.tsbGuardar.PerformClick()
            Assert.Equal("NUEVA" & u, Db("SELECT serie FROM tblRefacciones WHERE idrefacciones = @p0", id))
            Assert.Equal(pos, Db("SELECT idalmacen FROM tblRefacciones WHERE idrefacciones = @p0", id))
            Assert.Equal("S" & u & "N", Db("SELECT dato_anterior FROM tblLogRefacciones WHERE idrefaccion = @p0 AND cambio = 'Serie'", id))
            Assert.Empty(ui.Messages)
            r.Close()
        End Using
    End Sub
End Class
