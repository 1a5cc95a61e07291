' Lists asset duplicate reports from tblDuplicados, joined with each asset's catalogue data, and
' lets the user relocate or dismiss the checked ones. cargagrid builds the pending or attended
' query, and lfCargarGrid binds it behind a checkbox column at index 0. cmdBusquedaNext rebinds a
' filtered version of the list. btnAplicar moves each checked asset to the 'PENDIENTE' cost center
' of the unit that found it through reubica, which first records a tblES transfer built by setmov,
' and then marks the duplicate attended and applied; btnOmitir only marks it attended. The
' form-level flag movFallido carries a failed transfer back from reubica to btnAplicar, and
' idselec carries the tag of the last entered row to ToolStripButton1.
Imports Microsoft.VisualBasic.Compatibility

Public Class BienesDuplicados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies the connection that cmdBusquedaNext builds its command on; lfCargarGrid gets its
    ''' connection from pfAbrirConexionEx instead.
    ''' </summary>
    Dim AccesoSQL As New AccesoBD
    Dim colsel As String = ""
    ''' <summary>
    ''' Tag of the row last entered in the grid, set by lfCargarItemDesdeGrid and read by
    ''' ToolStripButton1; it stays empty until a row has been entered.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Set by reubica when setmov cannot build a movement. btnAplicar clears it before each call
    ''' and skips marking that duplicate when it comes back True.
    ''' </summary>
    Dim movFallido As Boolean = False
    Private Sub BienesDuplicados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Fills the filter combo with the grid's header texts, starting at index 1 so the checkbox
    ''' column is left out. A header such as 'Serie (x)' is cut at ' (' to 'Serie', and a
    ''' 'Restringido' header is skipped. Each item keeps its grid column index as VB6 item data, so
    ''' combo positions and column indexes differ once a header is skipped.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim intIndex As Integer
        Dim intComboIndex As Integer
        Dim strHeaderText As String

        For intIndex = 1 To dgrdbienes.ColumnCount - 1
            strHeaderText = dgrdbienes.Columns(intIndex).HeaderText
            If InStr(strHeaderText, " (") <> 0 Then
                strHeaderText = Microsoft.VisualBasic.Left(strHeaderText, InStr(strHeaderText, " (") - 1)
            End If
            If strHeaderText <> "Restringido" Then
                intComboIndex = cboFiltroColumna.Items.Add(strHeaderText)
                VB6.SetItemData(cboFiltroColumna, intComboIndex, intIndex)
            End If

        Next
    End Sub


    ''' <summary>
    ''' Builds the duplicate listing query and loads it through lfCargarGrid. The rbatendida option
    ''' picks attended (isatendido = 1) or pending (0) rows and adds FUE_APLICADO only for attended
    ''' ones. It also hides Aplicar and Omitir for attended rows, so those cannot be processed
    ''' again. The aliases TAG, UnidadNegocioEncontrado and idDuplicados are read by name in
    ''' btnAplicar and btnOmitir.
    ''' </summary>
    Private Sub cargagrid()

        Dim stringSql As String = ""
        stringSql &= " SELECT "
        ' Folio_Pendiente is the highest tblES folio of the asset that is neither cancelled nor
        ' complete, or NULL when there is none. A movement inserted by setmov is marked complete,
        ' so it never shows here.
        stringSql &= " ( select max(Folio) from tblES where idBien = [bieIdBien] and iscancelado=0 and iscompleto=0) as Folio_Pendiente"
        stringSql &= " ,IDUNE.NombreUN AS UnidadNegocioEncontrado"
        stringSql &= " ,IDUNR.NombreUN AS UnidadNegocioOrigen"
        stringSql &= " ,fecha AS Fecha_Registro"
        If rbatendida.Checked Then
            stringSql &= " ,[isaplicado] as FUE_APLICADO"
        End If
        stringSql &= " ,[bieF_Tag] as TAG"
        stringSql &= " ,[bieF_Placa_Anterior] as TagAnterior"
        stringSql &= " ,[NombreDescripcion] as Descripcion"
        stringSql &= " ,[NombreMarca] as Marca"
        stringSql &= " ,[NombreModelo] as Modelo"
        stringSql &= " ,[bieC_Serie] AS Serie"
        stringSql &= " , bieF_OrdenCompra as OrdenCompra"
        stringSql &= " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        stringSql &= " ,NombreEmpresa as Empresa"
        stringSql &= " ,tblUnidadNegocio.NombreUN as UnidadNegocio"
        stringSql &= " ,[NombreEdificio] as Edificio"
        stringSql &= " ,[NombrePiso] as Piso"
        stringSql &= " ,[NombreArea] as Area"
        stringSql &= " ,NombreCC as CentroCostos"
        stringSql &= " ,[NombreCA] AS ClaseActivo"
        stringSql &= " ,[NombreTP] as TipoPropiedad"
        stringSql &= " ,[NombreTA] AS TipoActivo"
        stringSql &= " ,[bieF_Fecha_Inventario]as FechaInventario"
        stringSql &= " ,[NombreUbicacion] as Ubicacion"
        stringSql &= " ,[NombreRegion] as Region"
        stringSql &= " ,[NombreEstacion] as Estacion"
        stringSql &= " ,idDuplicados"
        stringSql &= " FROM [tblDuplicados]"

        stringSql &= " INNER JOIN tblBien"
        stringSql &= " on tblBien.bieF_Tag = tblDuplicados.TAG"

        stringSql &= " INNER JOIN tblTipoActivo"
        stringSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        stringSql &= " INNER JOIN tblClaseActivo"
        stringSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        stringSql &= " INNER JOIN tblArea"
        stringSql &= " on tblBien.bieF_Area = tblArea.idArea"

        stringSql &= " INNER JOIN tblPiso"
        stringSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"

        stringSql &= " INNER JOIN tblEdificio"
        stringSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"

        stringSql &= " INNER JOIN tblUbicacion"
        stringSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        stringSql &= " INNER JOIN tblRegion"
        stringSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"

        stringSql &= " INNER JOIN tblCentroCostos"
        stringSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        stringSql &= " INNER JOIN tblUnidadNegocio"
        stringSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        stringSql &= " INNER JOIN tblEmpresa"
        stringSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        stringSql &= " INNER JOIN tblEstacion"
        stringSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        stringSql &= " INNER JOIN tblDescripcion"
        stringSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        stringSql &= " INNER JOIN tblModelo"
        stringSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"

        stringSql &= " INNER JOIN tblMarca"
        stringSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"

        stringSql &= " INNER JOIN tblTipoPropiedad"
        stringSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        'Relacion por unidad de negocio que encontro el activo
        stringSql &= " INNER JOIN tblUnidadNegocio as IDUNE"
        stringSql &= " on tblDuplicados.idUnidadNegocio = IDUNE.idUnidadNegocio"

        'Relacion por unidad de negocio que registro el activo
        stringSql &= " INNER JOIN tblUnidadNegocio as IDUNR"
        stringSql &= " on tblDuplicados.[idUNRegistrado] = IDUNR.idUnidadNegocio"

        If rbatendida.Checked Then
            stringSql &= " where isatendido = 1"
            btnAplicar.Visible = False
            btnOmitir.Visible = False
        Else
            stringSql &= " where isatendido = 0"
            btnAplicar.Visible = True
            btnOmitir.Visible = True
        End If

        'agregar la columna check para marca dencualquier cosa
        Dim chek_ As New DataGridViewCheckBoxColumn()

        ' Only adds the checkbox when the grid has no columns; lfCargarGrid clears the columns and
        ' re-adds it after a successful fill anyway.
        If dgrdbienes.Columns.Count = 0 Then
            dgrdbienes.Columns.Add(chek_)
        End If

        lfCargarGrid(stringSql)
    End Sub
    ''' <summary>
    ''' Fills a DataSet table from the query and binds it to the grid. Columns are cleared and the
    ''' unbound checkbox column is added before binding, so it sits at index 0, the index btnAplicar
    ''' and btnOmitir read. The fill runs first, so a failing query shows its message and leaves the
    ''' previous grid contents in place.
    ''' </summary>
    Sub lfCargarGrid(ByVal consulta As String)
        Dim SQL_ As String = consulta
        Dim cn As SqlClient.SqlConnection = pfAbrirConexionEx()

        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(SQL_, cn)
        Dim ds As New DataSet
        Try
            ' DataAdapter.Fill opens the connection if it is closed and returns it to its prior
            ' state when done.
            da.Fill(ds, "BienCon")

            dgrdbienes.Columns.Clear()

            'agregar la columna check para marca dencualquier cosa
            Dim chek_ As New DataGridViewCheckBoxColumn()

            dgrdbienes.Columns.Add(chek_)

            dgrdbienes.DataSource = ds.Tables("BienCon")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()
        End Try


    End Sub


    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click

        Cursor = Cursors.WaitCursor

        Dim strFiltroSQL As String = ""

        If cboFiltroColumna.Text.Length <= 0 Then
            MessageBox.Show("No ha seleccionado opción de búsqueda")
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim strselCol As String = cboFiltroColumna.Text

        If cboFiltroColumna.Text.Contains("Serie") Then
            strselCol = "bieC_Serie"
        End If
        If cboFiltroColumna.Text.Contains("TipoActivo") Then
            strselCol = "NombreTA"
        End If

        If cboFiltroColumna.Text.Contains("ClaseActivo") Then
            strselCol = "NombreCA"
        End If
        If cboFiltroColumna.Text.Contains("CentroCostos") Then
            strselCol = "NombreCC"
        End If
        If cboFiltroColumna.Text.Contains("UnidadNegocio") Then
            strselCol = "tblUnidadNegocio.NombreUN"
        End If
        If cboFiltroColumna.Text.Contains("TagAnterior") Then
            strselCol = "bieF_Placa_Anterior"
        End If
        If cboFiltroColumna.Text.Contains("Observacion") Then
            strselCol = "bieF_Observ"
        End If
        If cboFiltroColumna.Text.Contains("TipoPropiedad") Then
            strselCol = "NombreTP"
        End If
        If cboFiltroColumna.Text.Contains("Descripcion") Then
            strselCol = "NombreDescripcion"
        End If
        If cboFiltroColumna.Text.Contains("Marca") Then
            strselCol = "NombreMarca"
        End If
        If cboFiltroColumna.Text.Contains("Modelo") Then
            strselCol = "NombreModelo"
        End If
        If cboFiltroColumna.Text.Contains("Area") Then
            strselCol = "NombreArea"
        End If
        If cboFiltroColumna.Text.Contains("Region") Then
            strselCol = "NombreRegion"
        End If
        If cboFiltroColumna.Text.Contains("Edificio") Then
            strselCol = "NombreEdificio"
        End If
        If cboFiltroColumna.Text.Contains("Piso") Then
            strselCol = "NombrePiso"
        End If
        If cboFiltroColumna.Text.Contains("Empresa") Then
            strselCol = "NombreEmpresa"
        End If
        If cboFiltroColumna.Text.Contains("Ubicacion") Then
            strselCol = "NombreUbicacion"
        End If
        If cboFiltroColumna.Text.Contains("Estacion") Then
            strselCol = "NombreEstacion"
        End If
        If cboFiltroColumna.Text.Contains("FechaInventario") Then
            strselCol = "bieF_Fecha_Inventario"
        End If
        If cboFiltroColumna.Text.Contains("OrdenCompra") Then
            strselCol = "bieF_OrdenCompra"
        End If
        ' 'TAG' is tested last. Contains is case-sensitive, so 'TagAnterior' does not match it and
        ' keeps bieF_Placa_Anterior.
        If cboFiltroColumna.Text.Contains("TAG") Then
            strselCol = "bieF_Tag"
        End If
        ' Keeps the TAG, UnidadNegocioEncontrado and idDuplicados aliases, so Aplicar and Omitir
        ' work on search results too. It lacks some of cargagrid's columns, such as
        ' Folio_Pendiente and UnidadNegocioOrigen.
        strFiltroSQL &= " SELECT "
        strFiltroSQL &= " tblDuplicados.[idUnidadNegocio]"
        strFiltroSQL &= " ,IDUNE.NombreUN AS UnidadNegocioEncontrado"
        strFiltroSQL &= " ,[bieF_Tag] as TAG"
        strFiltroSQL &= " ,[bieF_Placa_Anterior] as TagAnterior"
        strFiltroSQL &= " ,[NombreDescripcion]"
        strFiltroSQL &= " ,[bieC_Serie] AS Serie"
        strFiltroSQL &= " ,[NombreMarca]"
        strFiltroSQL &= " ,[NombreModelo]"
        strFiltroSQL &= " ,[bieF_Observ] as Observacion"
        strFiltroSQL &= " ,NombreEmpresa"
        strFiltroSQL &= " ,tblUnidadNegocio.NombreUN as UnidadNegocio"
        strFiltroSQL &= " ,[NombreEdificio]"
        strFiltroSQL &= " ,[NombrePiso]"
        strFiltroSQL &= " ,[NombreArea]"
        strFiltroSQL &= " ,NombreCC as CentroCostos"
        strFiltroSQL &= " ,[NombreCA] AS ClaseActivo"
        strFiltroSQL &= " ,[NombreTP] as TipoPropiedad"
        strFiltroSQL &= " ,[NombreTA] AS TipoActivo"
        strFiltroSQL &= " ,[bieF_Fecha_Inventario]as FechaInventario"
        strFiltroSQL &= " ,[NombreUbicacion]"
        strFiltroSQL &= " ,[NombreRegion]"
        strFiltroSQL &= " ,[NombreEstacion]"
        strFiltroSQL &= " ,idDuplicados"
        strFiltroSQL &= " FROM [tblDuplicados]"
        strFiltroSQL &= " INNER JOIN tblBien"
        strFiltroSQL &= " on tblBien.bieF_Tag = tblDuplicados.TAG"

        strFiltroSQL &= " INNER JOIN tblTipoActivo"
        strFiltroSQL &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        strFiltroSQL &= " INNER JOIN tblClaseActivo"
        strFiltroSQL &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        strFiltroSQL &= " INNER JOIN tblArea"
        strFiltroSQL &= " on tblBien.bieF_Area = tblArea.idArea"

        strFiltroSQL &= " INNER JOIN tblPiso"
        strFiltroSQL &= " on tblBien.bieF_Piso = tblPiso.idPiso"

        strFiltroSQL &= " INNER JOIN tblEdificio"
        strFiltroSQL &= " on tblEdificio.idEdificio = tblPiso.idEdificio"

        strFiltroSQL &= " INNER JOIN tblUbicacion"
        strFiltroSQL &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        strFiltroSQL &= " INNER JOIN tblRegion"
        strFiltroSQL &= " on tblUbicacion.idRegion = tblRegion.idRegion"

        strFiltroSQL &= " INNER JOIN tblCentroCostos"
        strFiltroSQL &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        strFiltroSQL &= " INNER JOIN tblUnidadNegocio"
        strFiltroSQL &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        strFiltroSQL &= " INNER JOIN tblEmpresa"
        strFiltroSQL &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        strFiltroSQL &= " INNER JOIN tblEstacion"
        strFiltroSQL &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        strFiltroSQL &= " INNER JOIN tblDescripcion"
        strFiltroSQL &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        strFiltroSQL &= " INNER JOIN tblModelo"
        strFiltroSQL &= " on tblBien.bieF_Modelo = tblModelo.idModelo"

        strFiltroSQL &= " INNER JOIN tblMarca"
        strFiltroSQL &= " on tblMarca.idMarca = tblBien.bieF_Marca"

        strFiltroSQL &= " INNER JOIN tblTipoPropiedad"
        strFiltroSQL &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        strFiltroSQL &= " INNER JOIN tblUnidadNegocio as IDUNE"
        strFiltroSQL &= " on tblDuplicados.idUnidadNegocio = IDUNE.idUnidadNegocio"

        If checkexacto.Checked Then
            strFiltroSQL &= " WHERE " + strselCol + "=@busqueda "
        Else
            strFiltroSQL &= " WHERE " + strselCol + " " & "LIKE '%' + @busqueda + '%' "
        End If
        ' The attended filter is appended with AND, so the search stays within the list the radio
        ' buttons currently select.
        If rbatendida.Checked Then
            strFiltroSQL &= " AND isatendido = 1"
        Else
            strFiltroSQL &= " AND isatendido = 0"
        End If

        Dim conn As SqlClient.SqlConnection
        conn = AccesoSQL.CadenaSQL()
        Dim Tabla As New DataTable
        ' The connection is opened explicitly and closed in Finally, so it is closed even when the
        ' fill throws; the Using blocks dispose the command and adapter.
        Using cmd As New SqlClient.SqlCommand(strFiltroSQL, conn)
            cmd.Parameters.AddWithValue("@busqueda", txtBusqueda.Text)
            Using da As New SqlClient.SqlDataAdapter(cmd)
                cmd.Connection.Open()
                Try
                    da.Fill(Tabla)
                Finally
                    cmd.Connection.Close()
                End Try
            End Using
        End Using
        dgrdbienes.DataSource = Tabla

        Cursor = Cursors.Default

        ' Subtraction binds tighter than '&', so this shows Rows.Count - 1, one less for the
        ' grid's new-row line. With 5 data rows plus the new row, it shows 'Total: 5'.
        lblTot.Text = "Total: " & dgrdbienes.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Copies the clicked column's header text into the filter combo, so the next search uses that
    ''' column; sender is used late-bound.
    ''' </summary>
    Private Sub TimersDGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        colsel = sender.columns(e.ColumnIndex).headercell.value
        cboFiltroColumna.Text = colsel

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the list for the chosen pending or attended view and recounts the total the same way
    ''' as the search.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        cargagrid()

        lblTot.Text = "Total: " & dgrdbienes.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Moves the asset with tag Tag to cost center ceco, recording a tblES transfer from its
    ''' current business unit to the unit named UND when one is due. With no open tblES rows, a
    ''' transfer is added only if the units differ. With open rows, a last folio already entering
    ''' UND is completed; otherwise the open rows are cancelled and a new transfer is added from
    ''' that folio's exit unit. Example: a tag under unit 3, found by unit 7 with no open rows, gets
    ''' an entry with idUNS 3 and idUNE 7.
    ''' </summary>
    Private Sub reubica(ByVal Tag As String, ByVal ceco As String, ByVal UND As String)

        ' The found unit's id is looked up by name, and Val turns an empty result into 0.
        Dim idune As Integer = Val(lfGetDato("Select idUnidadNegocio from tblUnidadNegocio where NombreUN ='" & Replace(UND, "'", "''") & "'", "idUnidadNegocio"))

        Dim sSQL_ As String = ""
        sSQL_ = ""

        sSQL_ = sSQL_ & " UPDATE tblBien SET "
        sSQL_ = sSQL_ & " bieF_Centro_Costos = '" & Replace(ceco, "'", "''") & "'"

        Dim idunActual As Integer

        ' The current business unit is read from the asset's cost center before that cost center
        ' is overwritten at the end. Moving that update earlier would make idunActual equal idune, and
        ' no movement would be recorded.
        idunActual = Val(lfGetDato("select tblUnidadNegocio.idUnidadNegocio as dato from tblBien" &
                                " inner join tblCentroCostos" &
                                 " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
                               "  inner join tblUnidadNegocio" &
                                " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos .idUnidadNegocio" &
                                    " where bieF_Tag = '" & Replace(Tag, "'", "''") & "'", "dato"))


        ' idunActual is 0 when the tag has no row or its cost center has no business unit. In that case
        ' no movement is recorded, but the cost center is still updated below.
        If idunActual > 0 Then
            ' The asset id is read once and spliced into the tblES queries below.
            Dim strQry As String = "select bieIdBien as idbien from tblbien where bief_Tag = '" & Replace(Tag, "'", "''") & "'"
            Dim idb As String = lfGetDato(strQry, "idbien")
            ' Counts open entries: not cancelled and either not in transit or not complete. An
            ' entry from setmov has both flags at 1, so it is not counted on a later run.
            strQry = "select count(*) as conteo from tbles where idBien =" & idb & " and isCancelado =0 and (isTransito= 0 or isCompleto=0)"
            ' getfolio is called on every path through this block, whether or not a movement is
            ' then inserted.
            Dim folio As String = getfolio().ToString
            If Val(lfGetDato(strQry, "conteo")) = 0 Then

                ' Equal units mean the asset is already registered where it was found, so only the
                ' cost center changes.
                If idunActual <> idune Then
                    ' setmov takes the entering unit before the exit unit: the found unit enters
                    ' and the current one exits.
                    sSQL_ = setmov(idb, idune, idunActual, folio)
                    ' 'Error' is setmov's signal that no user id was found. Leaving here also
                    ' skips the cost center update at the end.
                    If sSQL_ = "Error" Then
                        movFallido = True
                        Exit Sub
                    End If
                    sSQL_ = pfExecQuery(sSQL_, Nothing)
                    If sSQL_.Contains("0") Then
                    End If
                End If
            Else

                '------------------------------------Verificar el log del bien
                'Si la coincidencia que encontro esta en transito entonces cancelar la salida
                strQry = "update tblES set iscancelado =1 "
                strQry = strQry & " where idBien =" & idb & " and iscompleto = 0 and (isTransito= 0 or isCompleto=0)"

                ' The count is non-zero on this branch, so the asset has tblES rows and these
                ' top-1 reads of the latest folio find a row.
                If CInt(lfGetDato("select top 1 Folio, idUNE as conteo  from tblES where idBien = " & idb & " order by Folio desc ", "conteo")) = idune Then
                    'si la ultima entrada es la entrada que repite entonces completar ese folio y ya no cancelar, mandar a 1 el iscompleto
                    sSQL_ = pfExecQuery("update tblES set iscompleto = 1  where idBien =" & idb & " and iscompleto = 0", Nothing)
                    If sSQL_.Contains("0") Then

                    End If
                Else
                    ' Cancels the asset's open entries before a new transfer replaces them.
                    sSQL_ = pfExecQuery(strQry, Nothing)


                    sSQL_.Contains("0")

                    'hacer el movimiento si es que la penultima entrada es diferente a lo que esta ingresando ahorita

                    Dim salida As Integer = CInt(lfGetDato("select top 1 Folio, idUNS as conteo  from tblES where idBien = " & idb & " order by Folio desc ", "conteo"))

                    ' The new transfer goes from the latest folio's exit unit (idUNS) to the found
                    ' unit.
                    If CInt(lfGetDato("select top 1 Folio, idUNE as conteo  from tblES where idBien = " & idb & " order by Folio desc ", "conteo")) <> idune Then
                        ' The cancellation does not change which folio is latest, since the order
                        ' is by Folio alone, so the exit unit read above is still that folio's
                        ' idUNS.
                        sSQL_ = setmov(idb, CStr(idune), CStr(salida), folio)
                        If sSQL_ = "Error" Then
                            movFallido = True
                            Exit Sub
                        End If
                        sSQL_ = pfExecQuery(sSQL_, Nothing)
                        If sSQL_.Contains("0") Then

                        End If
                    End If

                End If


                '---------------------------------------fin de verificacion entre movimientos del bien

            End If
        Else

            MessageBox.Show("es nuevo")
        End If

        ' This update runs on every path except a movement that could not be built, including a
        ' new tag and a completed or cancelled folio.
        sSQL_ = ""
        sSQL_ = ""

        sSQL_ = sSQL_ & " UPDATE tblBien SET "
        sSQL_ = sSQL_ & " bieF_Centro_Costos = '" & Replace(ceco, "'", "''") & "'" & " where  bief_Tag = '" & Replace(Tag, "'", "''") & "'"

        sSQL_ = pfExecQuery(sSQL_, Nothing)

        sSQL_.Contains("0")

        ' Lets the form repaint between checked rows, since btnAplicar calls this once per row.
        Application.DoEvents()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Builds, without running it, the INSERT for one tblES movement of asset idbien from unit
    ''' salida to unit entrada under folio fol, with the current user as responsible. It returns
    ''' 'Error' instead when the user id cannot be found, and the caller executes the text
    ''' otherwise.
    ''' </summary>
    Private Function setmov(ByVal idbien As String, ByVal entrada As String, ByVal salida As String, ByVal fol As String) As String

        Dim ssSQLS_ As String
        Dim foliouno As String = fol
        ' The user name comes from the VB registry setting ControldeActivos/General/Usu, empty if
        ' unset, and lfidUser maps it to an id.
        Dim idFun As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        If idFun.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Return "Error"
        End If


        ssSQLS_ = "INSERT INTO tblES (" &
        " [Folio], [idBien], [ispendiente], [istransito], [iscompleto], [isfacturado], [iscambiofolio], [iscancelado]," &
        " [idPisoS], [idUNS], [idUNE], [idResponsable], [idTipoSalida], [feReg], [fePendiente], [feTransito]" &
        " ,[feCompleto],[fePermisoProv] ,[folioAnt] " &
        ", entrega" &
        ") VALUES ("

        'Campos
        ssSQLS_ = ssSQLS_ & foliouno
        ssSQLS_ = ssSQLS_ & ",'" & idbien & "'"   'idbien
        ' The values follow the column list: ispendiente, istransito and iscompleto are 1, then
        ' isfacturado, iscambiofolio, iscancelado and idPisoS are 0. The entry is therefore
        ' already complete, which keeps it out of the open-entry count in reubica and out of the
        ' Folio_Pendiente column.
        ssSQLS_ = ssSQLS_ & ",1"
        ssSQLS_ = ssSQLS_ & ",1"
        ssSQLS_ = ssSQLS_ & ",1"
        ssSQLS_ = ssSQLS_ & ",0"
        ssSQLS_ = ssSQLS_ & ",0"
        ssSQLS_ = ssSQLS_ & ",0"
        ssSQLS_ = ssSQLS_ & ",0"
        ssSQLS_ = ssSQLS_ & ", " & salida
        ssSQLS_ = ssSQLS_ & ", " & entrada
        ssSQLS_ = ssSQLS_ & ", " & idFun

        ' 20 goes into idTipoSalida, then the current time goes into feReg, fePendiente,
        ' feTransito and feCompleto.
        ssSQLS_ = ssSQLS_ & ", 20"
        ssSQLS_ = ssSQLS_ & "," & pfFechaSQL(Date.Now) & ""
        ssSQLS_ = ssSQLS_ & "," & pfFechaSQL(Date.Now) & ""
        ssSQLS_ = ssSQLS_ & "," & pfFechaSQL(Date.Now) & ""
        ssSQLS_ = ssSQLS_ & "," & pfFechaSQL(Date.Now) & ""
        ' fePermisoProv is empty, folioAnt is 0 and entrega is 'REUBICACION'.
        ssSQLS_ = ssSQLS_ & ",''"
        ssSQLS_ = ssSQLS_ & ",0"
        ssSQLS_ = ssSQLS_ & ",'" & "REUBICACION" & "')"

        Return ssSQLS_
    End Function

    ''' <summary>
    ''' Relocates each checked duplicate and marks it attended and applied, then reloads the list.
    ''' </summary>
    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        Dim ie As Integer = 0
        Dim sSQL_ As String
        Try
            ' Walking the current cell through every row ends any pending cell edit, so a checkbox
            ' just ticked is committed to Value before the rows are read. It also fires RowEnter,
            ' which leaves idselec on the last row's tag. The new-row line is skipped and the edit
            ' ended with EndEdit: on Mono, making its cell current adds a blank row, which the
            ' reload's painting throws on.
            For ie = 0 To dgrdbienes.Rows.Count - 1
                If dgrdbienes.Rows(ie).IsNewRow Then dgrdbienes.EndEdit() : Continue For

                dgrdbienes.ClearSelection()
                dgrdbienes.CurrentCell = dgrdbienes.Rows.Item(ie).Cells(0)
                dgrdbienes.Rows.Item(ie).Selected = True
            Next
        Catch ex As Exception

        End Try

        For ie = 0 To dgrdbienes.Rows.Count - 1

            ' Column 0 is the checkbox added by lfCargarGrid. An untouched cell holds Nothing,
            ' which VB converts to False, so only ticked rows are processed.
            If dgrdbienes.Item(0, ie).Value Then

                Dim Tag As String = dgrdbienes.Rows(ie).Cells("TAG").Value
                Dim UNE As String = dgrdbienes.Rows(ie).Cells("UnidadNegocioEncontrado").Value

                'Buscar un CECO dentro de la unidad de negocio encontrada
                Dim icecoene As String

                ' The target cost center is the one named 'PENDIENTE' in the unit that found the
                ' asset. A unit without one gives an empty result, which Val turns into 0, so the
                ' row is skipped and stays pending.
                icecoene = lfGetDato(" select idcentrocostos from tblCentroCostos inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
                               " where NombreCC = 'PENDIENTE' and NombreUN = '" & Replace(UNE, "'", "''") & "'", "idcentrocostos")

                If Val(icecoene) <= 0 Then
                    MessageBox.Show("La unidad de negocio del tag:" & Tag & " no tiene centro de costos pendiente, el proceso de este tag se omite")
                    Continue For
                End If

                'aqui realizar la reubicación del tag
                movFallido = False
                reubica(Tag.Trim, icecoene.Trim, UNE.Trim)
                ' A failed movement leaves the duplicate unmarked, so it still appears in the
                ' pending list after the reload.
                If movFallido Then Continue For

                Dim identificador = dgrdbienes.Rows(ie).Cells("idDuplicados").Value.ToString.Trim

                sSQL_ = pfExecQuery(" update tblduplicados set isatendido = 1, isaplicado = 1 where idDuplicados = " & identificador, Nothing)

            End If
        Next

        ' The reload clears and rebuilds the grid columns, so all check marks are dropped.
        cargagrid()

        lblTot.Text = "Total: " & dgrdbienes.Rows.Count - 1

    End Sub

    ''' <summary>
    ''' Marks each checked duplicate attended but not applied, with no relocation and no tblES
    ''' entry, then reloads. The first loop commits a pending checkbox edit the same way as in
    ''' btnAplicar.
    ''' </summary>
    Private Sub btnOmitir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOmitir.Click
        Dim ie As Integer = 0
        Dim sSQL_ As String

        Try
            For ie = 0 To dgrdbienes.Rows.Count - 1
                If dgrdbienes.Rows(ie).IsNewRow Then dgrdbienes.EndEdit() : Continue For

                dgrdbienes.ClearSelection()
                dgrdbienes.CurrentCell = dgrdbienes.Rows.Item(ie).Cells(0)
                dgrdbienes.Rows.Item(ie).Selected = True
            Next
        Catch ex As Exception

        End Try

        For ie = 0 To dgrdbienes.Rows.Count - 1

            If dgrdbienes.Item(0, ie).Value Then

                Dim identificador As String = dgrdbienes.Rows(ie).Cells("idDuplicados").Value
                sSQL_ = pfExecQuery(" update tblduplicados set isatendido = 1, isaplicado = 0 where idDuplicados = " & identificador, Nothing)


            End If
        Next


        cargagrid()

        lblTot.Text = "Total: " & dgrdbienes.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Opens the BienesDup form for the tag in idselec as a child of frmPrincipalEx; the tag must
    ''' first have been set by entering a grid row.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione un elemento de la lista nuevamente")
            Return
        End If

        Cursor = Cursors.WaitCursor

        With BienesDup
            .MdiParent = frmPrincipalEx
            .Tag_ = idselec
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Cursor = Cursors.Default

    End Sub

    Private Sub dgrdbienes_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdbienes.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub

    ''' <summary>
    ''' Stores the tag of the given row in idselec. Any failure, such as a grid without a TAG column
    ''' or a DBNull cell, is swallowed, and idselec keeps its previous value.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        Try
            idselec = dgrdbienes.Rows(pintRowIndex).Cells("TAG").Value
        Catch ex As Exception

        End Try
    End Sub


End Class
