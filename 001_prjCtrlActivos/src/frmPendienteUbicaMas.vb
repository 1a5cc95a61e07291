' Lists the assets of one business unit whose cost center is named 'PENDIENTE', and lets the user
' tick grid rows and give them a floor, area and cost center with a single UPDATE. On load, txtUN
' is filled from getconsulta. Button1 then runs carga, which fills the region, cost-center and
' area combos, stores the unit id in idun, copies the unit name to lblUN and calls cargagrid,
' which builds the asset query and hands it to lfCargarGrid. The location combos cascade from
' region to location to building to floor, each filtered by the combo before it. The region and
' location steps also read idun, so they filter correctly only after carga has run once.
Imports System.Data.SqlClient
Public Class frmPendienteUbicaMas
    
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click

        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the grid from any query. An unbound checkbox column is added before the DataSource is
    ''' set, so it stays at index 0 and the query's columns follow from index 1. tsbModificar
    ''' depends on that layout: it reads the tick from column 0 and bieIdBien from column 1.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String) 'Carga de Datos en Grid principal



        Dim lwCnx As SqlClient.SqlConnection
        lwCnx = pfAbrirConexionEx()

        Dim lwAdapter As New SqlClient.SqlDataAdapter(consulta, lwCnx)
        Dim lwDataSet As New DataSet

        Try
            ' The table name "BienCon" is the key used to read the same table back two lines
            ' below.
            lwAdapter.Fill(lwDataSet, "BienCon")
            ' Clearing all columns first also removes the checkbox column that carga adds just
            ' before, so each reload ends up with exactly one checkbox column.
            Grid.Columns.Clear()
            Dim bandera As New DataGridViewCheckBoxColumn()
            Grid.Columns.Add(bandera)
            Grid.DataSource = lwDataSet.Tables("BienCon")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs whether Fill succeeded or threw, so the adapter and connection are released on
            ' both paths.
            lwAdapter.Dispose()
            If lwCnx IsNot Nothing Then lwCnx.Dispose()
        End Try
        ' One row is taken off for the grid's new-row line: 12 assets plus that line give RowCount
        ' 13 and "Total: 12". This runs even after a failed fill, so it then counts whatever the
        ' grid still holds.
        Me.lbltot.Text = "Total: " & Grid.RowCount - 1
        ' The id column must stay in the grid because tsbModificar reads it by position. It is
        ' only hidden. The Contains check avoids an error when a failed fill never generated that
        ' column.
        If Grid.Columns.Contains("bieIdBien") Then Grid.Columns("bieIdBien").Visible = False

    End Sub
    
  
    ''' <summary>
    ''' Lists the locations that have at least one building of the unit in idun within the chosen
    ''' region. Filling txtUbicacion in turn raises its own change handler, which loads the
    ''' buildings.
    ''' </summary>
    Private Sub txtRegion_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegion.SelectedValueChanged
        ' If SelectedValue is Nothing while the combo is being bound, ToString throws and the
        ' empty Catch leaves txtUbicacion as it was.
        Try

            Dim consulta As String = ""
            consulta = consulta & " Select distinct tblUbicacion.idUbicacion"
            consulta = consulta & " ,NombreUbicacion"
            consulta = consulta & " ,tblUbicacion.[idUbicacion]"
            consulta = consulta & " ,[idUN]"
            consulta = consulta & " FROM [tblEdificio]"
            consulta = consulta & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
            consulta = consulta & " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
            ' idun is an empty string until carga stores the unit id, so this filter depends on
            ' Button1 having been pressed.
            consulta = consulta & " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion where tblUnidadNegocio.idunidadnegocio =" & idun
            consulta = consulta & " and  tblUbicacion.idRegion = " & Me.txtRegion.SelectedValue.ToString

            ' idUbicacion and NombreUbicacion are passed as the id and display columns, and both
            ' are in the SELECT above.
            lfCargarCatalogoID2(Me.txtUbicacion, "idUbicacion", "NombreUbicacion", consulta)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Narrows buildings to the chosen location and the current unit in idun. Filling txtEdificio
    ''' then cascades to the floor list.
    ''' </summary>
    Private Sub txtUbicacion_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUbicacion.SelectedValueChanged
        Try
            'Busca y Carga Edificio
            lfCargarCatalogoID2(Me.txtEdificio, "idEdificio", "NombreEdificio", "Select * from tblEdificio where idUbicacion = " & Me.txtUbicacion.SelectedValue.ToString & " and idUN = " & idun)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Floors depend only on the building. The floor picked here is the bieF_Piso value that
    ''' tsbModificar writes.
    ''' </summary>
    Private Sub txtEdificio_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdificio.SelectedValueChanged
        'Busca y Carga Piso
        lfCargarCatalogoID2(Me.txtPiso, "idPiso", "NombrePiso", "Select * from tblPiso where idEdificio = " & Me.txtEdificio.SelectedValue.ToString & "")
    End Sub

    ''' <summary>
    ''' id is the idUnidadNegocio taken from txtUN. The regions listed are only those that hold a
    ''' building of that unit, and cost centers are limited to the unit, but every area is offered.
    ''' </summary>
    Private Sub carga(ByVal id As String)

        Dim consulta As String = ""
        consulta = consulta & " SELECT distinct tblRegion.[idRegion]"
        consulta = consulta & " ,[NombreRegion]"
        consulta = consulta & " ,tblUbicacion.[idUbicacion]"
        consulta = consulta & " ,[idUN]"
        consulta = consulta & " FROM [tblEdificio]"
        consulta = consulta & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
        consulta = consulta & " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta = consulta & " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion  where tblUnidadNegocio.idunidadnegocio = " & id
        ' txtRegion is filled before idun is assigned below, so a region-change event raised
        ' during this fill still sees the previous value of idun.
        lfCargarCatalogoID2(Me.txtRegion, "idRegion", "NombreRegion", consulta)
        lfCargarCatalogoID2(Me.txtCC, "idCentroCostos", "NombreCC", "Select * from tblCentroCostos where idUnidadNegocio = " & id)
        lfCargarCatalogoID(Me.txtArea, "idArea", "NombreArea", "tblArea")
        ' This column is discarded by Columns.Clear in lfCargarGrid, which adds its own checkbox
        ' column.
        Dim bandera As New DataGridViewCheckBoxColumn()
        Grid.Columns.Add(bandera)
        consulta = ""
        consulta = consulta & " Select idUnidadNegocio"
        consulta = consulta & ",NombreUN as UnidadNegocio"
        consulta = consulta & ",NombreEmpresa"
        consulta = consulta & " from tblUnidadNegocio"
        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        ' idun is the form-wide unit id that the region and location handlers read.
        idun = id
        ' cargagrid filters by the name in lblUN, so the grid follows the unit loaded here, not a
        ' later change to the txtUN selection.
        lblUN.Text = txtUN.Text.Trim
        
        cargagrid()
    End Sub
    ''' <summary>
    ''' Returns the distinct names and ids of units that have at least one asset matching the
    ''' pending criteria: not cancelled, complete, cost center 'PENDIENTE', deshabilita = 0. Every
    ''' join is INNER, so an asset that lacks a matching row in any joined table, including tblES,
    ''' tblFuncionarios or tblTipoSalida, does not make its unit appear.
    ''' </summary>
    Public Function getconsulta() As String
        Dim consulta As String = ""
        consulta = consulta & " SELECT "
        consulta = consulta & " distinct(tblUnidadNegocio.NombreUN)"
        consulta = consulta & " ,tblUnidadNegocio.idUnidadNegocio"
        consulta = consulta & " FROM [tblBien]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBien.bieF_Area = tblArea.idArea"
        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"


        consulta = consulta & " INNER JOIN tblES"
        consulta = consulta & " on tblBien.bieIDBien = tblES.idBien"

        consulta = consulta & " INNER JOIN [tblTipoSalida]"
        consulta = consulta & " ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"

        consulta = consulta & " INNER JOIN [tblFuncionarios]"
        consulta = consulta & " ON tblES.idResponsable = [tblFuncionarios].funId"

        ' The unit table is joined twice more under aliases UNS and UNE, against tblES.IDuns and
        ' tblES.IDunE, so both ids must exist as units.
        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNS"
        consulta = consulta & " ON tblES.IDuns = UNS.idUnidadNegocio "

        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNE"
        consulta = consulta & " ON tblES.IDunE = UNE.idUnidadNegocio "
        consulta = consulta & " where iscancelado = 0 and  (iscompleto=1 and NombreCC='PENDIENTE') and deshabilita =0"

        Return consulta
    End Function
    ''' <summary>
    ''' Only the unit combo is loaded here. The grid and the other combos wait for Button1.
    ''' </summary>
    Private Sub frmPendienteUbicaMas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowState = System.Windows.Forms.FormWindowState.Maximized
        'Carga UN del usuario
        Dim consulta As String

        consulta = getconsulta()
        lfCargarCatalogoID2(Me.txtUN, "idUnidadNegocio", "NombreUN", consulta)
        tsbSalir.Enabled = True

    End Sub
    ''' <summary>
    ''' Holds the current unit id as a string so it can be appended straight into SQL text. It is
    ''' empty until carga sets it.
    ''' </summary>
    Dim idun As String = ""


    ''' <summary>
    ''' Builds one grid row per joined asset. The join with tblES at the end has no DISTINCT, so an
    ''' asset appears once for each matching tblES row.
    ''' </summary>
    Private Sub cargagrid()
        Dim consulta As String = ""

        consulta = consulta & " SELECT "
        consulta = consulta & " [bieIdBien]"
        'Add Folio
        consulta = consulta & ", ( select max(Folio) from tblES where idBien = [bieIdBien]) as Folio"
        consulta = consulta & " ,[bieF_Tag] as TAG"
        consulta = consulta & " ,[bieF_Placa_Anterior] as TagAnterior"
        consulta = consulta & " ,[NombreDescripcion] as Descripcion"
        consulta = consulta & " ,[NombreMarca] as Marca"
        consulta = consulta & " ,[NombreModelo] as Modelo"
        consulta = consulta & " ,[bieC_Serie] AS Serie"
        consulta = consulta & " , bieF_OrdenCompra as OrdenCompra"
        consulta = consulta & " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consulta = consulta & " ,NombreEmpresa as Empresa"
        consulta = consulta & " ,NombreUN as UnidadNegocio"
        consulta = consulta & " ,[NombreEdificio] as Edificio"
        consulta = consulta & " ,[NombrePiso] as Piso"
        consulta = consulta & " ,[NombreArea] as Area"
        consulta = consulta & " ,NombreCC as CentroCostos"
        consulta = consulta & " ,[NombreCA] AS ClaseActivo"
        consulta = consulta & " ,[NombreTP] as TipoPropiedad"
        consulta = consulta & " ,[NombreTA] AS TipoActivo"
        consulta = consulta & " ,[NombreUbicacion] as Ubicacion"
        consulta = consulta & " ,[NombreRegion] as Region"
        consulta = consulta & " ,[NombreEstacion] as Estacion"
        consulta = consulta & " ,[bieF_Fecha_Inventario]as FechaInventario"
        consulta = consulta & " ,bieC_Fecha_Adquisicion as Fecha_de_Alta"
        consulta = consulta & " FROM [tblBien]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBien.bieF_Area = tblArea.idArea"
        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad INNER JOIN tblES on tblES.idBien = tblBien.bieIdBien"
        ' Doubling single quotes keeps the name a valid T-SQL literal: Norte's becomes 'Norte''s'.
        Dim NombreUNSql As String = Replace(lblUN.Text, "'", "''")
        ' The unit id is looked up by name and compared with idUNE in the WHERE clause below.
        Dim IdUnde As String = lfGetDato("select idUnidadNegocio as dato from tblUnidadNegocio where  NombreUN = '" & NombreUNSql & "'", "dato")
        consulta = consulta & " where NombreUN = '" & NombreUNSql & "' and NombreCC = 'PENDIENTE'   and iscompleto = 1 and iscancelado = 0 and idUNE = " & IdUnde

        lfCargarGrid(consulta)
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Dim update As String = ""
        Dim i As Integer = 0
        Dim c As Integer = 0
        Dim _Id As String = ""
        ' The loop at 259 goes up to RowCount - 1 inclusive, so it also visits the new-row line.
        ' That line's unticked Value is Nothing, which converts to False and is skipped.
        Dim totrows As Integer = Grid.RowCount - 1
        'seleccionar todos los elementos del grid
        Try
            ' Moving the current cell through every row ends any pending checkbox edit, so a box
            ' just ticked is committed before column 0 is read below. On the new-row line (Mono adds a
            ' blank row when it is made current) the edit is ended with EndEdit instead.
            For i = 0 To Grid.Rows.Count - 1 'Se usa el número de filas del grid
                If Grid.Rows(i).IsNewRow Then Grid.EndEdit() : Continue For

                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try


        ' Builds the tail of the WHERE clause. Ticking ids 14, 27 and 30 gives "14 or bieIdBien =
        ' 27 or bieIdBien = 30", so "Where bieIdBien = " plus _Id matches all three. c counts the
        ' ticks.
        For i = 0 To totrows
            If Grid(0, i).Value Then
                If c = 0 Then
                    _Id = Grid(1, i).Value.ToString
                Else
                    _Id += " or bieIdBien = " & Grid(1, i).Value.ToString
                End If
                c += 1
            End If
        Next
        'si no se ha seleccionado ningun elemento del grid, el contador c se quedara en cero.
        If c = 0 Then
            MessageBox.Show("No ha seleccionado ningun Activo")
            Exit Sub
        End If
        ' This check follows the tick count, so an empty selection is reported before missing
        ' combos.
        If Me.txtPiso.SelectedValue Is Nothing OrElse Me.txtArea.SelectedValue Is Nothing OrElse Me.txtCC.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione Piso, Area y Centro de Costos")
            Exit Sub
        End If
        'si el contador c es 1, significa que hay un solo elemento seleccionado para ubicar
        If c = 1 Then
            update = update & "Update tblBien set bieF_Piso = " & Me.txtPiso.SelectedValue.ToString & ",  bieF_Area =" & Me.txtArea.SelectedValue.ToString.Trim & ", bieF_Centro_Costos = " & Me.txtCC.SelectedValue.ToString & " Where bieIdBien = " & _Id
            Try
                Dim REs As String = pfExecQuery(update, Nothing)
                ' In this branch, a result string containing "0" shows the not-inserted message
                ' and the grid is not reloaded.
                If REs.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                    cargagrid()
                End If
            Catch ex As System.Exception
                MessageBox.Show("Error al insertar")
            End Try
        Else


            update = update & "Update tblBien set bieF_Piso = " & Me.txtPiso.SelectedValue.ToString & ", bieF_Area =" & Me.txtArea.SelectedValue.ToString.Trim & ", bieF_Centro_Costos = " & Me.txtCC.SelectedValue.ToString & " Where bieIdBien = " & _Id
            ' TextBox1 shows the generated UPDATE. It only becomes visible through the CheckBox1
            ' handler.
            Me.TextBox1.Text = update
            Try
                Dim REs As String = pfExecQuery(update, Nothing)
                ' Here a "0" result still reloads the grid, just without a message.
                If REs.Contains("0") Then
                    cargagrid()
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                    cargagrid()
                End If
            Catch ex As System.Exception
                MessageBox.Show("Error al insertar")
            End Try
            ' Only the multi-row branch calls frmacceso.pendientes. Closing the form calls it
            ' again.
            frmacceso.pendientes()
            frmacceso.pendientes()
        End If


    End Sub
    ''' <summary>
    ''' Counts CheckBox1 changes for the life of the form and is never reset, so from the twentieth
    ''' toggle on, TextBox1 stays visible.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Sets or clears the tick on every data row to match CheckBox1. The rows are only marked here
    ''' and nothing is saved until tsbModificar runs.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        Dim i As Integer = 0
        contador += 1
        If contador >= 20 Then
            Me.TextBox1.Visible = True
        End If


        ' Subtracting 2 makes the last index the final data row and leaves out the new-row line. 8
        ' assets give RowCount 9 and indices 0 to 7. A grid holding only the new-row line gives
        ' -1, and the loop does not run.
        Dim totrows As Integer = Grid.RowCount - 2
        For i = 0 To totrows
            If Me.CheckBox1.Checked = True Then
                Me.Grid.Item(0, i).Value = True
            Else
                Me.Grid.Item(0, i).Value = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every close, including through tsbSalir, runs frmacceso.pendientes.
    ''' </summary>
    Private Sub frmPendienteUbicaMas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        frmacceso.pendientes()

    End Sub
    ''' <summary>
    ''' Choosing another unit disables the update button until Button1 reloads, so ticked rows and
    ''' combos left over from the previous unit cannot be written.
    ''' </summary>
    Private Sub txtUN_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtUN.SelectedValueChanged
        tsbModificar.Enabled = False
    End Sub

    ''' <summary>
    ''' Re-enables the update button and loads combos and grid for the selected unit. The wait
    ''' cursor covers the whole reload.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        tsbModificar.Enabled = True
        Call carga(txtUN.SelectedValue.ToString)
        Call carga(txtUN.SelectedValue.ToString)
        Call carga(txtUN.SelectedValue.ToString)
        Me.Cursor = Cursors.Default
    End Sub
End Class
