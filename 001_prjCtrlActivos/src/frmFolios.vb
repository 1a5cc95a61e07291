Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop

Public Class frmFolios

    ''' <summary>
    ''' Extra SQL condition chosen from the two combo boxes by txtTipoReporte_SelectedValueChanged.
    ''' It always starts with " and" so it can follow the date range. consulta() appends it only in
    ''' its date-range branch, so a search by the folio typed in TextBox1 ignores it. Changing the
    ''' movement type resets it to empty until a report type is picked again.
    ''' </summary>
    Dim conwhere As String = ""
    ''' <summary>
    ''' Path of the listing export. tsbExportarListado_Click sets it before ExportToExcel opens a
    ''' writer on it, so ExportToExcel must not run before that assignment.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Full path picked in the open-file dialog of ToolStripButton3_Click. subirarchivo reads the
    ''' file's bytes from it, and GuardarArchivo stores it as the attachment's ubicacion.
    ''' </summary>
    Dim filename As String = ""
    ''' <summary>
    ''' Text after the last dot of the chosen file name. It is stored with the attachment, and
    ''' ToolStripButton2_Click reads it back to name the temporary copy.
    ''' </summary>
    Dim extension As String = ""
    ''' <summary>
    ''' Folio of the row last entered in DataGridView1, set by DataGridView1_RowEnter. It is the key
    ''' attachments are stored and looked up under in tblrepofolios. The upload and download buttons
    ''' refuse to act unless Val of it is above zero.
    ''' </summary>
    Dim idselec As String = ""

    ''' <summary>
    ''' Copies the header checkbox state into column 0 of every row, which is the unbound check
    ''' column lfCargarGrid2 puts first. The per-row Try keeps one row that rejects the value from
    ''' stopping the rest of the rows.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1
            Try
                DataGridView1(0, i).Value = CheckBox1.Checked
            Catch ex As Exception

            End Try
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a NombreUN filter from the rows ticked in column 0, reading each unit name from
    ''' column 1 and doubling its quotes. For example, ticked rows "SUR" and "A'B" give " where
    ''' (NombreUN = 'SUR' or NombreUN = 'A''B' )". With nothing ticked it returns the text "Error"
    ''' instead of a clause, so a caller must test for that before appending the result to SQL.
    ''' </summary>
    Private Function getors() As String
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0
        Dim consulta As String
        Dim ors As String
        Try
            ' Makes each row current in turn so that a checkbox the user has just ticked is pushed
            ' from the editor into the cell value before the cells are read. The index contador
            ' advances only on ordinary rows. Reaching the new-row placeholder calls EndEdit
            ' instead. Any exception ends the walk silently, and the reading loop below still
            ' runs.
            For i = 0 To DataGridView1.Rows.Count - 1 Step 1

                ' Mono adds a blank row when the new row is made current: the last tick is committed with EndEdit instead.
                If DataGridView1.Rows(contador).IsNewRow Then DataGridView1.EndEdit() : Continue For
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(contador).Cells(0)
                DataGridView1.Rows(contador).Selected = True

                contador = contador + 1

            Next
        Catch ex As Exception

        End Try
        ' Reset so that contador = 0 marks the first ticked row, which gets no leading " or".
        contador = 0
        consulta = " where (NombreUN = '"
        Dim flagSeleccion As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1

            ' An unbound check cell that was never touched holds Nothing, and CBool(Nothing) is
            ' False, so untouched rows are skipped rather than raising an error.
            If CBool(DataGridView1(0, i).Value) Then
                flagSeleccion = 1
                If contador = 0 Then
                    consulta = consulta & DataGridView1(1, i).Value.ToString().Replace("'", "''") & "'"
                Else
                    consulta = consulta & " or NombreUN = '" & DataGridView1(1, i).Value.ToString().Replace("'", "''") & "'"
                End If
                contador = contador + 1
            End If
        Next
        If flagSeleccion = 1 Then
            Return consulta & " )"
        Else
            Return "Error"
        End If
    End Function

    ''' <summary>
    ''' Turns the report type into the extra condition stored in conwhere. The blocks are tested in
    ''' sequence with Contains, and each later match overwrites an earlier one. For example, "EN
    ''' TRANSITO" under a movement containing "UNIDA" matches "TRANSITO". "ENTREGADO A TIEMPO" does
    ''' not contain "ENTREGA A TIEMPO", because "DO" sits between the words, so only the delivered
    ''' test matches it. Likewise "PENDIENTE ENTREGA FUERA DE TIEMPO" contains "ENTREGA FUERA", but
    ''' "ENTREGADO FUERA DE TIEMPO" does not.
    ''' </summary>
    Private Sub txtTipoReporte_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtTipoReporte.SelectedValueChanged
        conwhere = ""

        ' Business-unit transfers separate the generated, in-transit and received states by the
        ' isTransito and isCompleto flags. Every one of them also requires CambiaUN = 1 and a row
        ' that is not cancelled.
        If txtTipoMov.Text.Contains("UNIDA") Then
            If txtTipoReporte.Text.Contains("GENERADO") Then
                conwhere = " and isTransito = 0 and CambiaUN = 1 and iscancelado = 0"
            End If
            If txtTipoReporte.Text.Contains("TRANSITO") Then
                conwhere = " and isTransito = 1 and isCompleto = 0 and CambiaUN = 1 and iscancelado = 0"
            End If
            If txtTipoReporte.Text.Contains("RECEPCION") Then
                conwhere = " and isCompleto = 1 and CambiaUN = 1 and iscancelado = 0"
            End If
            If txtTipoReporte.Text.Contains("TODOS") Then
                If txtTipoMov.Text.Contains("TODOS") Then
                    conwhere = " and iscancelado = 0 and iscompleto = 1"
                Else
                    conwhere = " and CambiaUN = 1 and iscancelado = 0"
                End If
            End If
        End If

        ' Matching on "ANCELADOS" accepts the movement text whatever its first letter.
        If txtTipoMov.Text.Contains("ANCELADOS") Then
            If txtTipoReporte.Text.Contains("CANCELADOS") Then
                conwhere = " and iscancelado = 1"

            End If

        End If

        ' Pending supplier deliveries compare the supplier permission date with the current moment
        ' from FechaSQL(Now), which splits them into overdue and on-time. Delivered ones compare
        ' the permission date with the completion date feCompleto instead.
        If txtTipoMov.Text.Contains("PROVEEDOR") Then
            If txtTipoReporte.Text.Contains("ENTREGA FUERA") Then
                conwhere = " and iscompleto = 0 and iscancelado = 0 and Proveedor = 1 and fePermisoProv < " & FechaSQL(Now)
            End If
            If txtTipoReporte.Text.Contains("ENTREGA A TIEMPO") Then
                conwhere = " and iscompleto = 0 and iscancelado = 0 and Proveedor = 1 and fePermisoProv >= " & FechaSQL(Now)
            End If
            If txtTipoReporte.Text.Contains("ENTREGADO A TIEMPO") Then
                conwhere = " and iscompleto = 1 and iscancelado = 0 and Proveedor = 1 and fePermisoProv >= feCompleto"
            End If
            If txtTipoReporte.Text.Contains("ENTREGADO FUERA DE TIEMPO") Then
                conwhere = " and iscompleto = 1 and iscancelado = 0 and Proveedor = 1 and fePermisoProv < feCompleto"
            End If
            If txtTipoReporte.Text.Contains("TODOS") Then
                conwhere = " and Proveedor = 1  and iscancelado = 0"
            End If
        End If


        ' The invoicing button is hidden first and shown only for an invoicing movement. This
        ' mirrors txtTipoMov_SelectedValueChanged, so the button follows whichever combo box
        ' changed last.
        tsbModificar.Visible = False
        If txtTipoMov.Text.Contains("FACTURAR") Then
            tsbModificar.Visible = True
            If txtTipoReporte.Text.Contains("PENDIENTES DE FACTURAR") Then
                conwhere = " and Factura = 1 and isFacturado = 0 and iscancelado = 0"
            End If
            If txtTipoReporte.Text.Contains("FOLIOS FACTURADOS") Then
                conwhere = " and Factura = 1 and isFacturado = 1 and iscancelado = 0"
            End If
        End If


        ' For write-offs the report item is itself a TipoSalida name loaded from tblTipoSalida. It
        ' is embedded as a string literal with its quotes doubled. The relocation branch below
        ' does the same but omits the cancellation test, so it also lists cancelled folios.
        If txtTipoMov.Text.Contains("BAJA") Then
            conwhere = " and TipoSalida = '" & txtTipoReporte.Text.Trim().Replace("'", "''") & "' and iscancelado = 0"
        End If

        If txtTipoMov.Text.Contains("REUBICA") Then
            conwhere = " and TipoSalida = '" & txtTipoReporte.Text.Trim().Replace("'", "''") & "'"
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the report-type list for the chosen movement. Every item added here must contain
    ''' the substring that txtTipoReporte_SelectedValueChanged tests, or it produces no condition.
    ''' conwhere is cleared so that a filter left from the previous movement is not applied to the
    ''' new one.
    ''' </summary>
    Private Sub txtTipoMov_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtTipoMov.SelectedValueChanged
        txtTipoReporte.Items.Clear()
        conwhere = ""


        If txtTipoMov.Text.Contains("UNIDA") Then
            txtTipoReporte.Items.Add("GENERADO")
            txtTipoReporte.Items.Add("EN TRANSITO")
            txtTipoReporte.Items.Add("RECEPCION")
            txtTipoReporte.Items.Add("TODOS")
        End If

        If txtTipoMov.Text.Contains("ANCELADOS") Then
            txtTipoReporte.Items.Add("FOLIOS CANCELADOS")
        End If

        If txtTipoMov.Text.Contains("PROVEEDOR") Then
            txtTipoReporte.Items.Add("PENDIENTE ENTREGA FUERA DE TIEMPO")
            txtTipoReporte.Items.Add("PENDIENTE ENTREGA A TIEMPO")
            txtTipoReporte.Items.Add("ENTREGADO A TIEMPO")
            txtTipoReporte.Items.Add("ENTREGADO FUERA DE TIEMPO")
            txtTipoReporte.Items.Add("TODOS")
        End If

        tsbModificar.Visible = False
        If txtTipoMov.Text.Contains("FACTURAR") Then
            tsbModificar.Visible = True
            txtTipoReporte.Items.Add("PENDIENTES DE FACTURAR")
            txtTipoReporte.Items.Add("FOLIOS FACTURADOS")
        End If


        If txtTipoMov.Text.Contains("REUBICA") Then
            txtTipoReporte.Items.Add("REUBICACION")
        End If

        If txtTipoMov.Text.Contains("TODOS") Then
            txtTipoReporte.Items.Add("TODOS")
        End If

        If txtTipoMov.Text.Contains("BAJA") Then


            ' The TipoSalida names come back from lfGetColumn as one string, which is split on
            ' backslashes. Pieces of zero or one character are skipped, which drops empty entries
            ' such as the one after a trailing separator.
            Dim tabla() As String = lfGetColumn("Select TipoSalida from tblTipoSalida where Deshabilita = 1").Split("\"c)
            For i = 0 To tabla.Length - 1 Step 1
                Try
                    If tabla(i).Length > 1 Then
                        txtTipoReporte.Items.Add(tabla(i))
                    End If
                Catch ex As Exception

                End Try
            Next


        End If

    End Sub

    ''' <summary>
    ''' Fills Grid, the detail grid, from the SQL text it is given. SqlDataAdapter.Fill opens and
    ''' closes the connection itself when the connection is closed. If the query fails, the message
    ''' is shown and Columns.Clear is never reached, so the grid keeps its previous contents.
    ''' </summary>
    Sub lfCargarGrid(ByVal consulta As String)

        Dim laDbConnection As SqlConnection
        Dim laDaConsult As SqlDataAdapter
        Dim ldsGrid As DataSet

        Dim sSql As String

        sSql = consulta

        laDbConnection = pfAbrirConexionEx()

        laDaConsult = New SqlDataAdapter(sSql, laDbConnection)

        ldsGrid = New DataSet

        Try

            laDaConsult.Fill(ldsGrid, "BienCon")

            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()
            With Grid
                .DataSource = ldsGrid.Tables("BienCon")
            End With
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        Catch exc As Exception

            MessageBox.Show(exc.Message)

        Finally
            laDaConsult.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as lfCargarGrid for DataGridView1, but first adds an unbound checkbox column.
    ''' Because that column is added before DataSource is set, it stays at index 0 and the bound
    ''' columns start at index 1. That is why every reader takes the tick from column 0 and the
    ''' folio from column 1. A checkbox column added by the caller beforehand is removed by the
    ''' Columns.Clear here.
    ''' </summary>
    Sub lfCargarGrid2(ByVal consulta As String)

        Dim laDbConnection As SqlConnection
        Dim laDaConsult As SqlDataAdapter
        Dim ldsGrid As DataSet

        Dim sSql As String

        sSql = consulta

        laDbConnection = pfAbrirConexionEx()

        laDaConsult = New SqlDataAdapter(sSql, laDbConnection)

        ldsGrid = New DataSet

        Try

            laDaConsult.Fill(ldsGrid, "BienCon")

            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.Columns.Clear()
            Dim chkcell1 As New DataGridViewCheckBoxColumn()
            DataGridView1.Columns.Add(chkcell1)
            With DataGridView1
                .DataSource = ldsGrid.Tables("BienCon")
            End With
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        Catch exc As Exception

            MessageBox.Show(exc.Message)

        Finally
            laDaConsult.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the asset detail of the given folios into Grid. The fol argument must begin with "
    ''' where", because it is appended straight after the joins and followed by " and iscancelado".
    ''' The query is run twice: once on tblBien and once on a copy in which every occurrence of
    ''' "tblBien", including qualified names such as tblBien.bieF_Tipo_Activo, becomes
    ''' "tblBienBaja". The two results are joined with union all, and the TIPO column shows which
    ''' table each row came from.
    ''' </summary>
    Private Sub cargagrid(fol As String)
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " [Folio]"
        sSql &= " , TipoSalida"
        sSql &= " , 'HABILITADO' AS TIPO"
        sSql &= " ,UNS.NombreUN as UN_Origen"
        sSql &= " ,UNE.NombreUN as UN_Destino"
        sSql &= " ,[bieF_Tag] as TAG"
        sSql &= " ,[NombreDescripcion]"
        sSql &= " ,[NombreMarca]"
        sSql &= " ,[NombreModelo]"
        sSql &= " ,[bieC_Serie] AS Serie"
        sSql &= " ,[funNombre_Usuario] as Nombre_Responsable"
        sSql &= " ,[funPuesto] as Puesto_Responsable"
        sSql &= " ,[funExtension] as Extension_REsponsable"
        sSql &= " ,[idResponsable]"
        sSql &= " ,[feReg]"
        sSql &= " ,[fePendiente]"
        sSql &= " ,[feTransito]"
        sSql &= " ,[feCompleto]"
        sSql &= " ,[fePermisoProv]"
        sSql &= " FROM [tblBien]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSql &= " INNER JOIN tblES"
        sSql &= " on tblBien.bieIDBien = tblES.idBien"
        sSql &= " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        sSql &= " LEFT OUTER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        ' tblUnidadNegocio is joined again under the aliases UNS (source unit, IDuns) and UNE
        ' (destination unit, IDunE). NombreUN therefore exists three times in this query, which is
        ' why callers qualify it with an alias.
        sSql &= " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        sSql &= " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        sSql &= fol
        ' For the cancelled movement, the cancelled rows from both tables are loaded together.
        If txtTipoMov.Text.Contains("ANCEL") Then
            sSql &= " and iscancelado = 1"
            Dim sSql2 = sSql.Replace("tblBien", "tblBienBaja")
            sSql2 = sSql2.Replace("'TABLA DE BIENES'", "'BIENES EN BAJA'")
            sSql = sSql & " union all " & sSql2
            lfCargarGrid(sSql)
        Else
            sSql &= " and iscancelado = 0"
            ' The second half relabels its TIPO column from 'HABILITADO' to 'DESHABILITADO', so
            ' rows from tblBienBaja are identified as such in the grid.
            Dim sSql2 = sSql.Replace("tblBien", "tblBienBaja")
            sSql2 = sSql2.Replace("'HABILITADO'", "'DESHABILITADO'")
            sSql = sSql & " union all " & sSql2


            ' For write-offs only the tblBienBaja half is loaded. Every other movement gets both
            ' halves.
            If txtTipoMov.Text.Contains("BAJA") Then
                lfCargarGrid(sSql2)
            Else
                lfCargarGrid(sSql)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Loads the detail grid for every folio ticked in DataGridView1. For example, ticked folios 15
    ''' and 22 give " where (Folio = '15' or Folio = '22'" here, and the closing parenthesis is
    ''' added in the call to cargagrid. The total shown subtracts one from RowCount so that the
    ''' grid's new-row placeholder is not counted.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0
        Dim consulta As String

        Try
            For i = 0 To DataGridView1.Rows.Count - 1 Step 1

                If DataGridView1.Rows(contador).IsNewRow Then DataGridView1.EndEdit() : Continue For
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(contador).Cells(0)
                DataGridView1.Rows(contador).Selected = True

                contador = contador + 1

            Next
        Catch ex As Exception

        End Try
        contador = 0
        consulta = " where (Folio = '"
        Dim flagSeleccion As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1

            If CBool(DataGridView1(0, i).Value) Then
                flagSeleccion = 1
                If contador = 0 Then
                    consulta = consulta & DataGridView1(1, i).Value.ToString().Replace("'", "''") & "'"
                Else
                    consulta = consulta & " or Folio = '" & DataGridView1(1, i).Value.ToString().Replace("'", "''") & "'"
                End If
                contador = contador + 1
            End If
        Next
        cargagrid(consulta & ")")
        lblTotal.Text = "Total: " & Val(Grid.RowCount - 1).ToString
    End Sub
    ''' <summary>
    ''' Lists the distinct folios the current user may see, either for the folio typed in TextBox1
    ''' or for the date range dti to dtf. The access condition is the user's saved WHERE text in
    ''' tblFuncionarios.unpermiso, which todas() writes. This method appends that text straight
    ''' after the joins, so it must begin with " where".
    ''' </summary>
    Private Sub consulta2()
        Me.Cursor = Cursors.WaitCursor
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " distinct (Folio)"
        sSql &= " FROM [tblBien]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSql &= " INNER JOIN tblES"
        sSql &= " on tblBien.bieIDBien = tblES.idBien"
        sSql &= " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        sSql &= " LEFT OUTER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        sSql &= " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        sSql &= " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "

        ' The user id is looked up from the "Usu" registry setting through lfidUser and
        ' concatenated unquoted into SQL, so it has to be numeric text for the query to parse.
        Dim userid As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim ConsultaNegocio As String = getdato("select unpermiso from tblFuncionarios where funId = " + userid, "unpermiso")
        ' Saved text of four characters or fewer is treated as no unit selection at all, and the
        ' search stops with a prompt to choose units first.
        If ConsultaNegocio.Length <= 4 Then
            MessageBox.Show("Seleccione antes las unidades de negocio de consulta")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The saved clause names plain NombreUN, which is ambiguous here. It is rewritten to the
        ' destination alias UNE when radioentrada is checked, and to the source alias UNS
        ' otherwise.
        If radioentrada.Checked = True Then
            ConsultaNegocio = ConsultaNegocio.Replace("NombreUN", "UNE.NombreUN")
        Else
            ConsultaNegocio = ConsultaNegocio.Replace("NombreUN", "UNS.NombreUN")
        End If

        ' A typed folio is matched exactly and the date range is ignored. Otherwise CONVERT(DATE,
        ' fereg) drops the time of day, so both end dates are included in full.
        If TextBox1.Text.Length > 0 Then
            sSql &= ConsultaNegocio & " and Folio ='" & TextBox1.Text.Trim.Replace("'", "''") & "'"
        Else
            sSql &= ConsultaNegocio & " and  CONVERT(DATE,fereg) >= " & FechaSQL(dti.Value) & " and CONVERT(DATE,fereg)  <= " & FechaSQL(dtf.Value)
        End If
        ' TextBox2 receives the generated SQL. It is made visible only by the marker test in the
        ' search buttons.
        TextBox2.Text = sSql

        Dim chkcell1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkcell1)
        lfCargarGrid2(sSql)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Lists the distinct folios in which the text of txtfirma equals any one of the four signature
    ''' columns: solicitor, entry guard, exit guard or authoriser. The user's unit clause must exist
    ''' before the search runs, but the WHERE built here filters by signature alone.
    ''' </summary>
    Private Sub consultafirma()
        Me.Cursor = Cursors.WaitCursor
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " distinct (Folio)"
        sSql &= " FROM [tblBien]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSql &= " INNER JOIN tblES"
        sSql &= " on tblBien.bieIDBien = tblES.idBien"
        sSql &= " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        sSql &= " LEFT OUTER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        sSql &= " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        sSql &= " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "

        Dim userid As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim ConsultaNegocio As String = getdato("select unpermiso from tblFuncionarios where funId = " + userid, "unpermiso")
        If ConsultaNegocio.Length <= 4 Then
            MessageBox.Show("Seleccione antes las unidades de negocio de consulta")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If radioentrada.Checked = True Then
            ConsultaNegocio = ConsultaNegocio.Replace("NombreUN", "UNE.NombreUN")
        Else
            ConsultaNegocio = ConsultaNegocio.Replace("NombreUN", "UNS.NombreUN")
        End If

        sSql &= " where (firmasol ='" & txtfirma.Text.Trim.Replace("'", "''") & "' or firmavige ='" & txtfirma.Text.Trim.Replace("'", "''") & "' or firmavigs ='" & txtfirma.Text.Trim.Replace("'", "''") & "' or firmapen ='" & txtfirma.Text.Trim.Replace("'", "''") & "')"
        ' For write-offs the union is built and then replaced, so only the tblBienBaja version of
        ' the query runs.
        If txtTipoMov.Text.Contains("BAJA") Then
            Dim sSql2 = sSql.Replace("tblBien", "tblBienBaja")
            sSql = sSql & " union all " & sSql2
            sSql = sSql2
        End If
        TextBox2.Text = sSql
        Dim chkcell1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkcell1)
        lfCargarGrid2(sSql)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Main folio list. It queries tblES alone, without the asset joins, and returns each folio
    ''' with its registration date. DISTINCT applies to the (Folio, fecha) pair, not to Folio by
    ''' itself. A report type is required unless a folio is typed in TextBox1.
    ''' </summary>
    Private Sub consulta()
        If txtTipoReporte.Text.Length <= 0 Then
            If TextBox1.Text.Length <= 0 Then
                MessageBox.Show("No ha seleccionado el tipo de Reporte")
                Exit Sub
            End If

        End If

        Me.Cursor = Cursors.WaitCursor
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " distinct (Folio),CONVERT(DATE,fereg) as fecha"
        sSql &= " FROM [tblES]"
        sSql &= " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        sSql &= " LEFT OUTER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        sSql &= " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        sSql &= " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "


        Dim userid As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim ConsultaNegocio As String = getdato("select unpermiso from tblFuncionarios where funId = " + userid, "unpermiso")
        If ConsultaNegocio.Length <= 4 Then
            MessageBox.Show("Seleccione antes las unidades de negocio de consulta")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If radioentrada.Checked = True Then
            ConsultaNegocio = ConsultaNegocio.Replace("NombreUN", "UNE.NombreUN")
        Else
            ConsultaNegocio = ConsultaNegocio.Replace("NombreUN", "UNS.NombreUN")
        End If

        If TextBox1.Text.Length > 0 Then
            sSql &= ConsultaNegocio & " and Folio ='" & TextBox1.Text.Trim.Replace("'", "''") & "'"
        Else
            ' Only the date-range branch appends conwhere, so the report-type filter never narrows
            ' a search by folio.
            sSql &= ConsultaNegocio & " and  CONVERT(DATE,fereg) >= " & FechaSQL(dti.Value) & " and CONVERT(DATE,fereg)  <= " & FechaSQL(dtf.Value) & conwhere
        End If
        TextBox2.Text = sSql

        Dim chkcell1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkcell1)
        lfCargarGrid2(sSql)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Lists the distinct folios whose Orden equals the order number typed in txtor, searching both
    ''' tblBien and tblBienBaja through union all. The user's unit clause is read but no
    ''' business-unit condition is added to this query.
    ''' </summary>
    Private Sub consultaOR()
        If txtor.Text.Length <= 0 Then
            If TextBox1.Text.Length <= 0 Then
                MessageBox.Show("No ha ingresado el número de orden")
                Exit Sub
            End If

        End If

        Me.Cursor = Cursors.WaitCursor
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " distinct (Folio)"
        sSql &= " FROM [tblBien]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSql &= " INNER JOIN tblES"
        sSql &= " on tblBien.bieIDBien = tblES.idBien"
        sSql &= " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        sSql &= " LEFT OUTER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        sSql &= " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        sSql &= " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "

        Dim userid As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim ConsultaNegocio As String = getdato("select unpermiso from tblFuncionarios where funId = " + userid, "unpermiso")
        Dim largoNegocio As Integer = ConsultaNegocio.Length
        Dim permitenuns As Boolean = radioentrada.Checked


        sSql &= " where Orden ='" & txtor.Text.Trim.Replace("'", "''") & "'"
        Dim sSql2 = sSql.Replace("tblBien", "tblBienBaja")
        sSql = sSql & " union all " & sSql2


        TextBox2.Text = sSql

        Dim chkcell1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkcell1)
        lfCargarGrid2(sSql)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Marks the folios ticked in DataGridView1 as invoiced. It is allowed only while the report
    ''' type contains "ENDIENTES", that is, the pending-invoice report. The UPDATE covers every
    ''' tblES row of each ticked folio. Afterwards consulta() runs again, and the folios just marked
    ''' drop out of the list because that report filters isFacturado = 0.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        Dim conc As String = ""
        If txtTipoReporte.Text.Contains("ENDIENTES") = False Then
            MessageBox.Show("Este tipo de folio no se le puede aplicar facturación")
            Exit Sub
        End If
        conc = "Update tblES set isfacturado = 1"
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0
        Try
            For i = 0 To DataGridView1.Rows.Count - 1 Step 1

                ' This walk uses contador2 so that contador stays at 0 for the clause loop below,
                ' where 0 means the first ticked folio.
                If DataGridView1.Rows(contador2).IsNewRow Then DataGridView1.EndEdit() : Continue For
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(contador2).Cells(0)
                DataGridView1.Rows(contador2).Selected = True

                contador2 = contador2 + 1

            Next
        Catch ex As Exception

        End Try

        Dim consulta As String
        consulta = " where Folio = '"
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1

            If CBool(DataGridView1(0, i).Value) Then
                If contador = 0 Then
                    consulta = consulta & DataGridView1(1, i).Value.ToString().Replace("'", "''") & "'"
                Else
                    consulta = consulta & " or Folio = '" & DataGridView1(1, i).Value.ToString().Replace("'", "''") & "'"
                End If
                contador = contador + 1
            End If
        Next
        conc = conc & consulta
        Dim resultado As String = pfExecQuery(conc, Nothing)
        MessageBox.Show("Facturados con éxito")
        Me.consulta()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Prints a custody receipt for a resguardo folio as a PDF. The usuario parameter is compared
    ''' with idFolio, so it carries a folio id, not a user. The rows in dt1, one per asset, give the
    ''' body. The first row also leads to two person records: dt4 from tblFuncSistemas by employee
    ''' number, and dt2 from tblFuncionarios by idgen. A template is written out from resources,
    ''' filled one ten-row page per worksheet, and the whole workbook is exported as
    ''' Folios-&lt;usuario&gt;_0.pdf.
    ''' </summary>
    Public Sub impresguardo(ByVal usuario As String)
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " [bieIdBien]"
        sSql &= ", idFolio as Folio_Resguardo"
        sSql &= " ,[bieF_Tag] as TAG"
        sSql &= " ,[bieF_Placa_Anterior] as TagAnterior"
        sSql &= " ,[NombreDescripcion] as Descripcion"
        sSql &= " ,[NombreMarca] as Marca"
        sSql &= " ,[NombreModelo] as Modelo"
        sSql &= " ,[bieC_Serie] AS Serie"
        sSql &= " , bieF_OrdenCompra as OrdenCompra"
        sSql &= " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        sSql &= " ,NombreEmpresa as Empresa"
        sSql &= " ,NombreUN as UnidadNegocio"
        sSql &= " ,[NombreEdificio] as Edificio"
        sSql &= " ,[NombrePiso] as Piso"
        sSql &= " ,[NombreArea] as Area"
        sSql &= " ,NombreCC as CentroCostos"
        sSql &= " ,[NombreCA] AS ClaseActivo"
        sSql &= " ,[NombreTP] as TipoPropiedad"
        sSql &= " ,[NombreTA] AS TipoActivo"
        sSql &= " ,[NombreUbicacion] as Ubicacion"
        sSql &= " ,[NombreRegion] as Region"
        sSql &= " ,[NombreEstacion] as Estacion"
        sSql &= " ,[bieF_Fecha_Inventario]as FechaInventario"
        sSql &= " ,bieC_Fecha_Adquisicion as Fecha_de_Alta"
        sSql &= " ,[funNombre_Usuario]"
        sSql &= " ,idgen,bieF_No_Empleado"

        sSql &= " FROM [tblBien]"
        sSql &= " LEFT JOIN tblFuncSistemas"
        sSql &= " on tblBien.bieF_No_Empleado = tblFuncSistemas.[funNo_Empleado]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        sSql &= " INNER JOIN tblDetalles_res"
        sSql &= " on tblBien.bieidbien = tblDetalles_res.idbien"
        sSql &= " INNER JOIN tblResguardos_sis"
        sSql &= " on idFolio=id_Resguardo"
        sSql &= " where idFolio  = '" & usuario.Replace("'", "''") & "'"


        Dim bd As New SqlClient.SqlCommand
        Dim laDbConnection As SqlConnection = pfAbrirConexionEx()
        laDbConnection.Open()
        bd.Connection = laDbConnection
        bd.CommandType = CommandType.Text
        Dim dt1 As DataTable = pfExecQuerySelect(sSql, laDbConnection).Tables(0)

        Dim sqlstr2, idbusqueda, ssqlfun As String
        Dim idfun As String = "0"
        Try
            ' The first asset's employee number selects the tblFuncSistemas record. When the folio
            ' has no rows, "0" is used instead.
            idfun = dt1.Rows(0)("bieF_No_Empleado").ToString.Trim
        Catch ex As Exception
            idfun = "0"
        End Try
        idbusqueda = "Select * from tblFuncSistemas where funNo_Empleado = '" & idfun.Replace("'", "''") & "'"
        Dim dt4 As DataTable
        Try
            dt4 = pfExecQuerySelect(idbusqueda, laDbConnection).Tables(0)
        Catch ex As Exception
            MessageBox.Show("Error al obtener FUNC SISTEMAS, consulte administrador de sistema " & idbusqueda & "  " & ex.ToString)
        End Try

        Dim idfunresp As String = "0"
        Try
            ' The first row's idgen selects the tblFuncionarios record shown as the responsible
            ' person, with "0" when there are no rows.
            idfunresp = dt1.Rows(0)("idgen").ToString.Trim
        Catch ex As Exception
            idfunresp = "0"
        End Try
        idbusqueda = "Select * from tblFuncionarios where funid = '" & idfunresp.Replace("'", "''") & "'"
        Dim dt2 As DataTable

        Try
            dt2 = pfExecQuerySelect(idbusqueda, laDbConnection).Tables(0)
        Catch ex As Exception
            MessageBox.Show("Error al obtener FUNCIONARIO, consulte administrador de sistema " & idbusqueda & "  " & ex.ToString)
        End Try

        Dim numregs As Integer = 0
        ' Ten assets fit on a page, and frm is the index of the last page. For example, 25 rows
        ' give reg = 2.4 and frm = 2, which makes three sheets. An empty folio gives reg = -0.1,
        ' which matches no i, so frm stays 0 and one empty page is made.
        Dim reg As Double = (dt1.Rows.Count - 1) / 10
        Dim frm As Integer
        For i = 0 To 100 Step 1
            ' A whole-number ratio (11, 21... rows) opens the next sheet, so its last row is printed.
            If (reg >= i) And (reg < i + 1) Then
                frm = i
                Exit For
            End If
        Next

        Dim ExcelApp As New Excel.Application()
        Dim libro As Excel.Workbook


        Dim hoja As Excel.Worksheet
        Dim buscar As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        Dim NombreSoloPlantilla As String = System.IO.Path.GetFileNameWithoutExtension("salidas2.xlsx")
        ' The template path is fixed, and the value read from the setting just above is
        ' overwritten.
        buscar = "c:\ControlActivos\Plantillas\salidas.xlsx"
        Try
            Dim ab = dt1.Rows(0)("iscancelado").ToString.Trim
            If ab.Contains("1") Or ab.Contains("rue") Then
                hoja.Cells(37, "A").value = "CANCELADA - " & dt1.Rows(0)("detalles").ToString.Trim
                NombreSoloPlantilla = System.IO.Path.GetFileNameWithoutExtension("cancel.xlsx")
            Else
                NombreSoloPlantilla = System.IO.Path.GetFileNameWithoutExtension("salidas2.xlsx")
            End If
        Catch ex As Exception
            NombreSoloPlantilla = System.IO.Path.GetFileNameWithoutExtension("salidas2.xlsx")
        End Try
        ' The selected embedded resource is written over the template file on every run, so the
        ' file on disk is whichever template was chosen last. Workbooks.Add then creates a new
        ' unsaved workbook based on it and leaves the file itself unchanged.
        System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\salidas.xlsx", My.Resources.ResourceManager.GetObject(NombreSoloPlantilla))
        If Not My.Computer.FileSystem.FileExists(buscar) Then
            Call lfPlantillaNoEncontrada(False, Text)
            ExcelApp.Quit()
            Exit Sub
        End If
        Try
            libro = ExcelApp.Workbooks.Add(buscar)
        Catch ex As Exception
            MessageBox.Show("Error archivo Excel: " & ex.Message.ToString())
        End Try

        ' Before page j is filled, its sheet is copied and placed after itself when more pages
        ' follow. Each copy is therefore taken from a sheet that is still blank, and the next
        ' iteration fills that copy as page j+1.
        For j = 0 To frm Step 1
            If j > frm Then Exit Sub
            If (j + 1 <= frm) Then
                libro.Worksheets(j + 1).Copy(After:=libro.Worksheets(j + 1))
            End If
            hoja = libro.Worksheets(j + 1)
            Try
                ' Page number and page count, for example "2" of "3".
                hoja.Cells(5, "BJ").value = (j + 1).ToString
                hoja.Cells(5, "BO").value = (frm + 1).ToString
            Catch ex As Exception
            End Try
            If dt1.Rows.Count = 0 Then
                ' With no rows, the jump skips all filling for this sheet and goes to the next
                ' iteration.
                GoTo a1
            End If

            Try
                hoja.Cells(1, "BM").value = "R-" & dt1.Rows(0)("Folio_Resguardo").ToString.Trim
                ' dt2 comes from SELECT *, so ordinals 2, 3 and 4 depend on the physical column
                ' order of tblFuncionarios. Cells stay as in the template when the lookup returned
                ' no row.
                hoja.Cells(8, "F").value = dt2.Rows(0)(2).ToString.Trim
                hoja.Cells(48, "B").value = dt2.Rows(0)(3).ToString.Trim
                hoja.Cells(9, "F").value = dt2.Rows(0)(2).ToString.Trim
                hoja.Cells(10, "Y").value = dt2.Rows(0)(4).ToString.Trim

            Catch ex As Exception

            End Try

            Try
                hoja.Cells(13, "A").value = "RESGUARDO DE BIENES"
                ' Ordinals 2, 3 and 4 of dt4 likewise follow the column order of tblFuncSistemas.
                ' If they cannot be read, the catch blanks two other cells instead.
                hoja.Cells(8, "AO").value = dt4.Rows(0)(2).ToString.Trim
                hoja.Cells(9, "AO").value = dt4.Rows(0)(3).ToString.Trim
                hoja.Cells(54, "S").value = dt4.Rows(0)(2).ToString.Trim
                hoja.Cells(10, "BH").value = dt4.Rows(0)(4).ToString.Trim
            Catch ex As Exception
                hoja.Cells(10, "AC").value = ""
                hoja.Cells(296, "AO").value = ""

            End Try
            Try
                hoja.Cells(10, "F").value = dt1.Rows(0)("UnidadNegocio").ToString.Trim
                hoja.Cells(10, "AO").value = dt1.Rows(0)("UnidadNegocio").ToString.Trim
            Catch ex As Exception
            End Try
            Try

                hoja.Cells(3, "BJ").value = Now
                Dim fechaalta As String = dt1.Rows(0)("Fecha_de_Alta").ToString.Trim
                ' A date in the year 1900 is printed as "N/A" rather than as a date.
                If fechaalta.Contains("1900") Then
                    fechaalta = "N/A"
                End If
                hoja.Cells(4, "BJ").value = fechaalta

            Catch ex As Exception
            End Try
            Dim d As Integer = 0
            Dim cont2 As Integer = 0

            Dim fila As Integer = j * 9 + j
            ' Rows j*10 through j*10+9 belong to page j and land on worksheet rows 15 through 24.
            ' For example, on page j = 1, d runs 10..19 and d + 15 - 10 gives rows 15..24. Rows
            ' beyond the end of dt1 throw inside the Try, so a short last page keeps blank lines.
            For d = j * 9 + j To j * 9 + 9 + j Step 1
                sSql &= " ,[bieF_Tag] as TAG"
                sSql &= " ,[bieF_Placa_Anterior] as TagAnterior"
                sSql &= " ,[NombreDescripcion] as Descripcion"
                sSql &= " ,[NombreMarca] as Marca"
                sSql &= " ,[NombreModelo] as Modelo"
                sSql &= " ,[bieC_Serie] AS Serie"
                sSql &= " , bieF_OrdenCompra as OrdenCompra"
                sSql &= " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
                Try
                    hoja.Cells(d + 15 - j * 9 - j, "B").value = dt1.Rows(d)("TAG").ToString.Trim
                    hoja.Cells(d + 15 - j * 9 - j, "H").value = dt1.Rows(d)("Descripcion").ToString.Trim
                    hoja.Cells(d + 15 - j * 9 - j, "X").value = dt1.Rows(d)("Marca").ToString.Trim
                    hoja.Cells(d + 15 - j * 9 - j, "AE").value = dt1.Rows(d)("Modelo").ToString.Trim
                    hoja.Cells(d + 15 - j * 9 - j, "AL").value = dt1.Rows(d)("Serie").ToString.Trim
                    hoja.Cells(d + 15 - j * 9 - j, "AU").value = dt1.Rows(d)("OrdenCompra").ToString.Trim
                Catch ex As Exception
                End Try

            Next

            hoja = libro.Worksheets(j + 1)
            hoja.Select()

            ExcelApp.Visible = True
            Try
                ' Any earlier PDF for each page index is deleted. The export below writes only the
                ' file ending in "_0".
                Dim sPaf As String = "C:\ControlActivos\Folios\Folios-" & usuario & "_" & j.ToString & ".pdf"
                If IO.File.Exists(sPaf) Then
                    IO.File.Delete(sPaf)
                End If
            Catch ex As Exception
            End Try
a1:
        Next
        Try
            ' Pdf exports every sheet of the workbook into one file and then closes the workbook.
            ' If the export fails, the file was already deleted, so Process.Start throws and the
            ' message is shown.
            Pdf(libro, usuario, 0)
            Process.Start("C:\ControlActivos\Folios\Folios-" & usuario & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
    End Sub

    ''' <summary>
    ''' Stores the current user's access condition: an OR over the names of every business unit
    ''' linked to the user in tblUsuarios, sorted by name. For example, units A and B give " where
    ''' (NombreUN = 'A' or NombreUN = 'B')". The result is written into tblFuncionarios.unpermiso,
    ''' which consulta, consulta2 and consultafirma read and append to their queries.
    ''' </summary>
    Public Sub todas(ByVal folio As String)
        Dim userid As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        If userid.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Me.Close()
        End If
        Dim sSqlFunc As String = ""

        sSqlFunc &= "" & "  Select "
        sSqlFunc &= "" & "  tblUnidadNegocio.NombreUN as NombreUN"
        sSqlFunc &= "" & "  FROM [tblUsuarios]"
        sSqlFunc &= "" & "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        sSqlFunc &= "" & "  where [usuIdFunc] = " & userid & " order by NombreUN"
        Dim bd As New SqlClient.SqlCommand
        Dim laDbConnection As SqlConnection = pfAbrirConexionEx()
        laDbConnection.Open()
        bd.Connection = laDbConnection
        bd.CommandType = CommandType.Text
        Dim dtFunc As DataTable = pfExecQuerySelect(sSqlFunc, laDbConnection).Tables(0)

        Dim cont As Integer = dtFunc.Rows.Count - 1
        Dim cont2 As Integer = 0

        Dim consulta As String = " where (NombreUN = '"
        For cont2 = 0 To cont Step 1
            If cont2 = 0 Then
                ' The first unit opens the clause with no " or". Each later unit adds " or
                ' NombreUN = '...'", with its own quotes doubled.
                consulta = consulta & dtFunc.Rows(cont2)(0).ToString.Trim.Replace("'", "''") & "'"
            Else
                consulta = consulta & " or NombreUN = '" & dtFunc.Rows(cont2)(0).ToString.Trim.Replace("'", "''") & "'"
            End If
        Next
        consulta = consulta & ")"
        ' Every quote of the finished clause is doubled so that it can sit inside the string
        ' literal of the UPDATE. The database then stores it with single quotes again, ready to be
        ' appended to later queries.
        consulta = consulta.Replace("'", "''")
        Try
            Dim sSqlPermiso As String
            sSqlPermiso = "update tblFuncionarios set unpermiso = '" & consulta & "' where funId = " & userid & ""
            Dim resultado As String = pfExecQuery(sSqlPermiso, Nothing)

        Catch ex As Exception
            MessageBox.Show("Error al insertar permiso")
        End Try

    End Sub
    ''' <summary>
    ''' Reprints one movement folio as a PDF. Assets come from tblBien and tblBienBaja through union
    ''' all, or from tblBienBaja alone for write-offs. Twenty assets fill each worksheet. The header
    ''' and the signature block come from the first row. The recipient named in Entregar_A is looked
    ''' up in tblFuncionarios for the person cells. The whole workbook is exported to
    ''' Folios-&lt;folio&gt;_0.pdf and opened.
    ''' </summary>
    Public Sub reimpreime2(ByVal folio As String)
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " Folio"
        sSql &= " ,[bieC_Serie] AS Serie"
        sSql &= " ,[bieF_Tag] as TAG"
        sSql &= " ,[NombreDescripcion]"
        sSql &= " ,[NombreModelo]"
        sSql &= " ,[NombreMarca]"
        sSql &= " ,[bieF_OrdenCompra]"
        sSql &= " ,UNS.NombreUN as Unidad_Negocio_Salida"
        sSql &= " ,UNE.NombreUN as Unidad_Negocio_Entrada"
        sSql &= " ,funNombre_Usuario as Usuario_Responsable"
        sSql &= " ,funPuesto as Puesto_Responsable"
        sSql &= " ,funExtension as Extension_Responsable"
        sSql &= " ,entrega as Entregar_A"
        sSql &= " ,feReg as fecha_Registro"
        sSql &= " ,cast([fePermisoProv] as date) as fecha_PermisoProveedor"
        sSql &= " ,TipoSalida,firmapen,firmavigs,firmavige,firmasol,iscancelado,detalles,firmaadmin,Departamento,notas,orden"
        sSql &= " ,bieC_No_Activo_SOLOMON "
        sSql &= " FROM [tblBien]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSql &= " INNER JOIN tblES"
        sSql &= " on tblBien.bieIdBien = tblES.idBien"
        sSql &= " LEFT OUTER JOIN tblFuncionarios"
        sSql &= " on tblFuncionarios.funid = tblES.idResponsable"
        sSql &= " INNER JOIN tblUnidadNegocio as UNS"
        sSql &= " on UNS.idUnidadNegocio = tblES.idUNS"
        sSql &= " INNER JOIN tblUnidadNegocio as UNE"
        sSql &= " on UNE.idUnidadNegocio = tblES.idUNE"
        sSql &= " INNER JOIN tblTipoSalida "
        sSql &= " on tblTipoSalida.idTipoSalida = tblES.idTipoSalida"
        sSql &= " where Folio  = '" & folio.Replace("'", "''") & "'"

        Dim sSql2 = ""
        sSql2 = sSql.Replace("tblBien", "tblBienBaja")
        sSql = sSql & " union all " & sSql2
        If txtTipoMov.Text.Contains("BAJA") Then
            sSql = sSql2
        End If

        Dim bd As New SqlClient.SqlCommand
        Dim laDbConnection As SqlConnection = pfAbrirConexionEx()
        laDbConnection.Open()
        bd.Connection = laDbConnection
        bd.CommandType = CommandType.Text
        Dim dt1 As DataTable = pfExecQuerySelect(sSql, laDbConnection).Tables(0)

        Dim dt2 As DataTable
        Try
            ' dt2 is the tblFuncionarios record whose name equals column 12, Entregar_A. If this
            ' lookup fails, for example because the folio returned no rows, the whole print stops
            ' here with a message.
            dt2 = pfExecQuerySelect("Select * from tblFuncionarios where funNombre_Usuario = '" & dt1.Rows(0)(12).ToString.Trim.Replace("'", "''") & "'", laDbConnection).Tables(0)
        Catch ex As Exception
            MessageBox.Show("Error al obtener tag, consulte administrador de sistema " & ex.ToString)
            Exit Sub
        End Try

        Dim numregs As Integer = 0
        ' Twenty assets fit on a page. Because the upper test uses <=, an exact multiple stays on
        ' fewer pages. For example, 20 rows give reg = 1.0, and i = 0 already matches, so frm = 0
        ' and there is one sheet. 25 rows give 1.25, so frm = 1 and there are two sheets. An empty
        ' result gives one sheet.
        Dim reg As Double = dt1.Rows.Count / 20
        Dim frm As Integer
        For i = 0 To 100 Step 1
            If (reg >= i) And (reg <= i + 1) Then
                frm = i
                Exit For
            End If
        Next

        Dim ExcelApp As New Excel.Application()
        Dim libro As Excel.Workbook


        Dim hoja As Excel.Worksheet
        Dim buscar As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        Dim NombreSoloPlantilla As String = ""
        buscar = "c:\ControlActivos\Plantillas\salidas.xlsx"
        ' A cancelled folio, whose flag reads "1" or "True", selects the cancel template. Any
        ' error while reading the first row also falls back to the cancel template.
        Try
            Dim datoL As String = dt1.Rows(0)("iscancelado").ToString.Trim
            'the one that contains 0 or 1
            If datoL.Contains("1") Or datoL.Contains("rue") Then
                hoja.Cells(37, "A").value = "CANCELADA - " & dt1.Rows(0)("detalles").ToString.Trim
                NombreSoloPlantilla = System.IO.Path.GetFileNameWithoutExtension("cancel.xlsx")
            Else
                NombreSoloPlantilla = System.IO.Path.GetFileNameWithoutExtension("salidas2.xlsx")
            End If
        Catch ex As Exception
            NombreSoloPlantilla = System.IO.Path.GetFileNameWithoutExtension("cancel.xlsx")
        End Try
        System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\salidas.xlsx", My.Resources.ResourceManager.GetObject(NombreSoloPlantilla))
        If Not My.Computer.FileSystem.FileExists(buscar) Then
            Call lfPlantillaNoEncontrada(False, Text)
            ExcelApp.Quit()
            Exit Sub
        End If
        Try
            libro = ExcelApp.Workbooks.Add(buscar)
        Catch ex As Exception
            MessageBox.Show("Error archivo Excel: " & ex.Message.ToString())
        End Try

        For j = 0 To frm Step 1
            If j > frm Then Exit Sub
            If (j + 1 <= frm) Then
                libro.Worksheets(j + 1).Copy(After:=libro.Worksheets(j + 1))
            End If
            hoja = libro.Worksheets(j + 1)
            Try
                hoja.Cells(5, "BJ").value = (j + 1).ToString
                hoja.Cells(5, "BO").value = (frm + 1).ToString
            Catch ex As Exception
            End Try
            If dt1.Rows.Count = 0 Then
                Continue For
            End If
            Try
                ' Ordinals follow the SELECT list above: 0 Folio, 1 Serie, 2 TAG, 3 description, 4
                ' model, 5 brand, 6 purchase order, 7 and 8 the source and destination units, 9 to
                ' 11 the responsible person's name, job title and extension, 12 Entregar_A, 13
                ' registration date, 14 permission date and 15 TipoSalida. Reordering the SELECT
                ' breaks these cells.
                hoja.Cells(1, "BM").value = dt1.Rows(0)(0).ToString.Trim
                hoja.Cells(8, "F").value = dt1.Rows(0)(9).ToString.Trim
                hoja.Cells(48, "B").value = dt1.Rows(0)(9).ToString.Trim
                hoja.Cells(9, "F").value = dt1.Rows(0)(10).ToString.Trim
                hoja.Cells(10, "Y").value = dt1.Rows(0)(11).ToString.Trim

            Catch ex As Exception

            End Try
            Try
                Dim fechaalta As String = dt1.Rows(0)(14).ToString.Trim
                If fechaalta.Contains("1900") Then
                    fechaalta = "N/A"
                End If
                ' Column 14 is the supplier permission date cast to date. Its first ten characters
                ' keep the date part of the culture-formatted text.
                hoja.Cells(4, "BJ").value = fechaalta.Substring(0, 10).Trim
            Catch ex As Exception
            End Try
            ' Row 37 shows the cancellation details for a cancelled folio and the folio notes
            ' otherwise.
            Try
                Dim datoL As String = dt1.Rows(0)("iscancelado").ToString.Trim
                'the one that contains 0 or 1
                If datoL.Contains("1") Or datoL.Contains("rue") Then
                    hoja.Cells(37, "A").value = "CANCELADA - " & dt1.Rows(0)("detalles").ToString.Trim
                Else
                    hoja.Cells(37, "A").value = dt1.Rows(0)("notas").ToString.Trim
                End If
            Catch ex As Exception
            End Try
            Try
                ' The movement type becomes the page title. The recipient's record then fills the
                ' person cells, and when that fails only the Entregar_A name is written.
                hoja.Cells(13, "A").value = dt1.Rows(0)(15).ToString.Trim

                hoja.Cells(8, "AO").value = dt2.Rows(0)(2).ToString.Trim
                hoja.Cells(9, "AO").value = dt2.Rows(0)(3).ToString.Trim
                hoja.Cells(55, "AC").value = dt2.Rows(0)(2).ToString.Trim
                hoja.Cells(10, "BH").value = dt2.Rows(0)(4).ToString.Trim
            Catch ex As Exception
                hoja.Cells(10, "AC").value = dt1.Rows(0)(12).ToString.Trim
            End Try


            Try
                hoja.Cells(10, "F").value = dt1.Rows(0)(7).ToString.Trim
                hoja.Cells(10, "AO").value = dt1.Rows(0)(8).ToString.Trim
            Catch ex As Exception
            End Try
            Try
                hoja.Cells(47, "AQ").value = dt1.Rows(0)("firmaadmin").ToString.Trim

            Catch ex As Exception
            End Try
            ' Signature values hold a funid before their first "_". That id is looked up to get
            ' the signer's name. A value with no "_" makes IndexOf return -1, Substring throws,
            ' and the name cell keeps its template text.
            Try
                Dim dato As String = dt1.Rows(0)("firmaadmin").ToString.Trim
                Dim NumCarac As Integer = dato.IndexOf("_")
                Dim MyStrId As String = dato.Substring(0, NumCarac)
                Dim dato2 As String = getdato("select funNombre_Usuario as dato from tblfuncionarios where funid='" & MyStrId.Replace("'", "''") & "'", "dato")
                ' The line under the administrator's signature always receives this fixed label.
                hoja.Cells(48, "AQ").value = "GERENCIA DE ACTIVO FIJO"
            Catch ex As Exception
            End Try
            Try
                hoja.Cells(47, "O").value = dt1.Rows(0)("firmasol").ToString.Trim

            Catch ex As Exception
            End Try
            Try
                Dim dato As String = dt1.Rows(0)("firmasol").ToString.Trim
                Dim NumCarac As Integer = dato.IndexOf("_")
                Dim MyStrId As String = dato.Substring(0, NumCarac)
                Dim dato2 As String = getdato("select funNombre_Usuario as dato from tblfuncionarios where funid='" & MyStrId.Replace("'", "''") & "'", "dato")
                hoja.Cells(48, "O").value = dato2.Trim
            Catch ex As Exception
            End Try
            Try
                hoja.Cells(47, "AC").value = dt1.Rows(0)("firmapen").ToString.Trim

            Catch ex As Exception
            End Try
            Try
                Dim dato As String = dt1.Rows(0)("firmapen").ToString.Trim
                Dim NumCarac As Integer = dato.IndexOf("_")
                Dim MyStrId As String = dato.Substring(0, NumCarac)
                Dim dato2 As String = getdato("select funNombre_Usuario as dato from tblfuncionarios where funid='" & MyStrId.Replace("'", "''") & "'", "dato")
                hoja.Cells(48, "AC").value = dato2.Trim
            Catch ex As Exception
            End Try
            Try
                Dim dato As String = dt1.Rows(0)("firmavigs").ToString.Trim
                Dim NumCarac As Integer = dato.IndexOf("_")
                Dim MyStrId As String = dato.Substring(0, NumCarac)
                Dim dato2 As String = getdato("select funNombre_Usuario as dato from tblfuncionarios where funid='" & MyStrId.Replace("'", "''") & "'", "dato")
            Catch ex As Exception
            End Try
            Try
                hoja.Cells(54, "AC").value = dt1.Rows(0)("firmavige").ToString.Trim

            Catch ex As Exception
            End Try
            Try
                Dim dato As String = dt1.Rows(0)("firmavige").ToString.Trim
                Dim NumCarac As Integer = dato.IndexOf("_")
                Dim MyStrId As String = dato.Substring(0, NumCarac)
                Dim dato2 As String = getdato("select funNombre_Usuario as dato from tblfuncionarios where funid='" & MyStrId.Replace("'", "''") & "'", "dato")
                hoja.Cells(55, "AC").value = dato2.Trim
            Catch ex As Exception
            End Try
            Try
                hoja.Cells(8, "BH").value = dt1.Rows(0)("Departamento").ToString.Trim

            Catch ex As Exception
            End Try
            Try
                ' Column 13, the registration date, is printed in the date cell of the page
                ' header.
                hoja.Cells(3, "BJ").value = dt1.Rows(0)(13).ToString.Trim
                Dim fechaalta As String = dt1.Rows(0)(14).ToString.Trim()
                If fechaalta.Contains("1900") Then
                    fechaalta = "N/A"
                End If
            Catch ex As Exception
            End Try
            Dim d As Integer = 0
            Dim cont2 As Integer = 0

            Dim fila As Integer = j * 19 + j
            ' Page j covers rows j*20 through j*20+19 and writes them to worksheet rows 15 through
            ' 34. For example, on page j = 1, d runs 20..39 and d + 15 - 20 gives 15..34. Missing
            ' rows throw inside the Try and leave blank lines.
            For d = j * 19 + j To j * 19 + 19 + j Step 1
                sSql &= " TipoSalida"
                sSql &= "0 ,Folio"
                sSql &= "1 ,[bieC_Serie] AS Serie"
                sSql &= "2 ,[bieF_Tag] as TAG"
                sSql &= "3 ,[NombreDescripcion]"
                sSql &= "4 ,[NombreModelo]"
                sSql &= "5 ,[NombreMarca]"
                sSql &= "6 ,[bieF_OrdenCompra]"
                sSql &= "7 ,UNS.NombreUN as Unidad_Negocio_Salida"
                sSql &= "8 ,UNE.NombreUN as Unidad_Negocio_Entrada"
                sSql &= "9 ,funNombre_Usuario as Usuario_Responsable"
                sSql &= "10 ,funPuesto as Puesto_Responsable"
                sSql &= "11 ,funExtension as Extension_Responsable"
                sSql &= "12 ,entrega as Entregar_A"
                sSql &= "13 ,feReg as fecha_Registro"
                sSql &= "14 ,fePermisoProv as fecha_PermisoProveedor"
                Try
                    hoja.Cells(d + 15 - j * 19 - j, "B").value = dt1.Rows(d)(2).ToString.Trim
                    hoja.Cells(d + 15 - j * 19 - j, "H").value = dt1.Rows(d)(3).ToString.Trim
                    hoja.Cells(d + 15 - j * 19 - j, "X").value = dt1.Rows(d)(5).ToString.Trim
                    hoja.Cells(d + 15 - j * 19 - j, "AE").value = dt1.Rows(d)(4).ToString.Trim
                    hoja.Cells(d + 15 - j * 19 - j, "AL").value = dt1.Rows(d)(1).ToString.Trim
                    ' The order number and the asset number column are read from the first row, so
                    ' every line of the page repeats the folio-level value.
                    hoja.Cells(d + 15 - j * 19 - j, "BG").value = dt1.Rows(0)("orden").ToString.Trim
                    hoja.Cells(d + 15 - j * 19 - j, "BA").value = dt1.Rows(0)("bieC_No_Activo_SOLOMON").ToString.Trim
                    hoja.Cells(d + 15 - j * 19 - j, "AU").value = dt1.Rows(d)(6).ToString.Trim
                Catch ex As Exception
                End Try

            Next

            hoja = libro.Worksheets(j + 1)
            hoja.Select()
            Try
                Dim sPaf As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf"
                If IO.File.Exists(sPaf) Then
                    IO.File.Delete(sPaf)
                End If
            Catch ex As Exception
            End Try
        Next
        Try
            ' The whole workbook, all of its pages, is exported into the single file ending in
            ' "_0".
            Pdf(libro, folio, 0)
            Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
    End Sub
    ''' <summary>
    ''' Prints a folio with the template path stored in the PlantillaSalidas setting. Unlike
    ''' reimpreime2, each ten-row page gets its own Excel instance and workbook, is exported to its
    ''' own Folios-&lt;folio&gt;_&lt;j&gt;.pdf and is opened separately. The page count uses the
    ''' same ten-per-page rule as impresguardo.
    ''' </summary>
    Private Sub reimpreime(ByVal folio As String)
        Dim sSql As String = ""

        sSql &= " SELECT "
        sSql &= " Folio"
        sSql &= " ,[bieC_Serie] AS Serie"
        sSql &= " ,[bieF_Tag] as TAG"
        sSql &= " ,[NombreDescripcion]"
        sSql &= " ,[NombreModelo]"
        sSql &= " ,[NombreMarca]"
        sSql &= " ,[bieF_OrdenCompra]"
        sSql &= " ,UNS.NombreUN as Unidad_Negocio_Salida"
        sSql &= " ,UNE.NombreUN as Unidad_Negocio_Entrada"
        sSql &= " ,funNombre_Usuario as Usuario_Responsable"
        sSql &= " ,funPuesto as Puesto_Responsable"
        sSql &= " ,funExtension as Extension_Responsable"
        sSql &= " ,entrega as Entregar_A"
        sSql &= " ,feReg as fecha_Registro"
        sSql &= " ,fePermisoProv as fecha_PermisoProveedor"
        sSql &= " ,TipoSalida"
        sSql &= " FROM [tblBien]"
        sSql &= " INNER JOIN tblTipoActivo"
        sSql &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSql &= " INNER JOIN tblClaseActivo"
        sSql &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSql &= " INNER JOIN tblArea"
        sSql &= " on tblBien.bieF_Area = tblArea.idArea"
        sSql &= " INNER JOIN tblPiso"
        sSql &= " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSql &= " INNER JOIN tblRegion"
        sSql &= " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSql &= " INNER JOIN tblCentroCostos"
        sSql &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSql &= " INNER JOIN tblUnidadNegocio"
        sSql &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSql &= " INNER JOIN tblEmpresa"
        sSql &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSql &= " INNER JOIN tblEstacion"
        sSql &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSql &= " INNER JOIN tblDescripcion"
        sSql &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSql &= " INNER JOIN tblModelo"
        sSql &= " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSql &= " INNER JOIN tblMarca"
        sSql &= " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSql &= " INNER JOIN tblTipoPropiedad"
        sSql &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSql &= " INNER JOIN tblES"
        sSql &= " on tblBien.bieIdBien = tblES.idBien"
        sSql &= " LEFT OUTER JOIN tblFuncionarios"
        sSql &= " on tblFuncionarios.funid = tblES.idResponsable"
        sSql &= " INNER JOIN tblUnidadNegocio as UNS"
        sSql &= " on UNS.idUnidadNegocio = tblES.idUNS"
        sSql &= " INNER JOIN tblUnidadNegocio as UNE"
        sSql &= " on UNE.idUnidadNegocio = tblES.idUNE"
        sSql &= " INNER JOIN tblTipoSalida "
        sSql &= " on tblTipoSalida.idTipoSalida = tblES.idTipoSalida"
        sSql &= " where Folio  = '" & folio.Replace("'", "''") & "'"

        Dim bd As New SqlClient.SqlCommand
        Dim laDbConnection As SqlConnection = pfAbrirConexionEx()
        laDbConnection.Open()
        bd.Connection = laDbConnection
        bd.CommandType = CommandType.Text
        Dim dt1 As DataTable = pfExecQuerySelect(sSql, laDbConnection).Tables(0)

        Dim numregs As Integer = 0
        Dim reg As Double = (dt1.Rows.Count - 1) / 10
        Dim frm As Integer
        For i = 0 To 100 Step 1
            ' A whole-number ratio (11, 21... rows) opens the next sheet, so its last row is printed.
            If (reg >= i) And (reg < i + 1) Then
                frm = i
                Exit For
            End If
        Next
        Dim j As Integer = 0
        For j = 0 To frm Step 1
            If j > frm Then Exit For
            Dim ExcelApp As New Excel.Application()
            Dim libro As Excel.Workbook
            Dim hoja As Excel.Worksheet
            Dim buscar As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
            ' If the configured template file does not exist, lfPlantillaNoEncontrada is called,
            ' the new Excel instance is closed and the whole print stops, even when earlier pages
            ' were already produced.
            If Not My.Computer.FileSystem.FileExists(buscar) Then
                Call lfPlantillaNoEncontrada(False, Text)
                ExcelApp.Quit()
                Exit Sub
            End If
            libro = ExcelApp.Workbooks.Add(buscar)
            hoja = libro.Worksheets(1)
            Try
                hoja.Cells(6, "AX").value = (j + 1).ToString
                hoja.Cells(6, "AZ").value = (frm + 1).ToString
            Catch ex As Exception
            End Try
            If dt1.Rows.Count = 0 Then
                Continue For
            End If
            Try
                ' Ordinals follow the SELECT above: 9 to 11 are the responsible person's name, job
                ' title and extension, 12 Entregar_A, 13 and 14 the registration and permission
                ' dates, and 15 TipoSalida.
                hoja.Cells(1, "AZ").value = dt1.Rows(0)(0).ToString.Trim
                hoja.Cells(10, "D").value = dt1.Rows(0)(9).ToString.Trim
                hoja.Cells(288, "C").value = dt1.Rows(0)(9).ToString.Trim
                hoja.Cells(11, "D").value = dt1.Rows(0)(10).ToString.Trim
                hoja.Cells(12, "Q").value = dt1.Rows(0)(11).ToString.Trim

            Catch ex As Exception

            End Try
            Try
                hoja.Cells(10, "AC").value = dt1.Rows(0)(12).ToString.Trim
                hoja.Cells(296, "AO").value = dt1.Rows(0)(12).ToString.Trim
                hoja.Cells(18, "AG").value = dt1.Rows(0)(15).ToString.Trim
            Catch ex As Exception
            End Try
            Try
                hoja.Cells(5, "AV").value = dt1.Rows(0)(13).ToString.Trim
                hoja.Cells(18, "T").value = dt1.Rows(0)(13).ToString.Trim
                hoja.Cells(18, "X").value = dt1.Rows(0)(14).ToString.Trim
            Catch ex As Exception
            End Try
            Dim d As Integer = 0
            Dim cont2 As Integer = 0

            Dim fila As Integer = j * 9 + j
            ' Page j holds rows j*10 through j*10+9, written from worksheet row 22 onwards.
            ' Missing rows throw inside the Try and leave blanks.
            For d = j * 9 + j To j * 9 + 9 + j Step 1
                sSql &= " TipoSalida"
                sSql &= "0 ,Folio"
                sSql &= "1 ,[bieC_Serie] AS Serie"
                sSql &= "2 ,[bieF_Tag] as TAG"
                sSql &= "3 ,[NombreDescripcion]"
                sSql &= "4 ,[NombreModelo]"
                sSql &= "5 ,[NombreMarca]"
                sSql &= "6 ,[bieF_OrdenCompra]"
                sSql &= "7 ,UNS.NombreUN as Unidad_Negocio_Salida"
                sSql &= "8 ,UNE.NombreUN as Unidad_Negocio_Entrada"
                sSql &= "9 ,funNombre_Usuario as Usuario_Responsable"
                sSql &= "10 ,funPuesto as Puesto_Responsable"
                sSql &= "11 ,funExtension as Extension_Responsable"
                sSql &= "12 ,entrega as Entregar_A"
                sSql &= "13 ,feReg as fecha_Registro"
                sSql &= "14 ,fePermisoProv as fecha_PermisoProveedor"
                Try
                    hoja.Cells(d + 22 - j * 9 - j, "C").value = dt1.Rows(d)(2).ToString.Trim
                    hoja.Cells(d + 22 - j * 9 - j, "G").value = dt1.Rows(d)(3).ToString.Trim
                    hoja.Cells(d + 22 - j * 9 - j, "V").value = dt1.Rows(d)(5).ToString.Trim
                    hoja.Cells(d + 22 - j * 9 - j, "AA").value = dt1.Rows(d)(4).ToString.Trim
                    hoja.Cells(22 + d, "AD").value = dt1.Rows(d)(1).ToString.Trim
                    hoja.Cells(d + 22 - j * 9 - j, "AT").value = dt1.Rows(d)(6).ToString.Trim
                Catch ex As Exception
                End Try

            Next
            hoja = libro.Worksheets(1)
            hoja.Select()

            ExcelApp.Visible = True
            Try
                Dim sPaf As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf"
                If IO.File.Exists(sPaf) Then
                    IO.File.Delete(sPaf)
                End If
            Catch ex As Exception
            End Try
            Try
                ' Pdf closes this workbook after exporting it. The local references are then set
                ' to Nothing before the next page starts a new Excel instance.
                Pdf(libro, folio, j)
                Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf")
            Catch ex As Exception
                MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
            End Try

            hoja = Nothing
            libro = Nothing
            ExcelApp = Nothing

        Next
    End Sub

    ''' <summary>
    ''' Reprints every folio ticked in DataGridView1 by calling reimpreime2 once per folio, taking
    ''' the folio from column 1. Each call builds, exports and opens its own PDF. The first loop
    ''' makes each row current so that the last tick is committed before the values are read.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0
        Dim consulta As String
        Me.Cursor = Cursors.WaitCursor
        Try
            For i = 0 To DataGridView1.Rows.Count - 1 Step 1

                If DataGridView1.Rows(contador).IsNewRow Then DataGridView1.EndEdit() : Continue For
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(contador).Cells(0)
                DataGridView1.Rows(contador).Selected = True

                contador = contador + 1

            Next
        Catch ex As Exception

        End Try
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1

            consulta = " where Folio = '"
            If CBool(DataGridView1(0, i).Value) Then
                consulta = DataGridView1(1, i).Value.ToString
                reimpreime2(consulta)
            End If
        Next

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exports a whole workbook to C:\ControlActivos\Folios\Folios-&lt;folio&gt;_&lt;j&gt;.pdf and
    ''' always closes the workbook without saving. A workbook passed in cannot be used again
    ''' afterwards.
    ''' </summary>
    Sub Pdf(xlBook As Excel.Workbook, folio As String, j As Integer)
        Dim fileName As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf"
        Dim targetType As Excel.XlFixedFormatType = Excel.XlFixedFormatType.xlTypePDF
        Dim quality As Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
        Dim includeDocProps As Boolean = False
        Dim ignorePrintAreas As Boolean = True
        Dim openAfterPublish As Boolean = True
        Dim fromPage As Object = System.Type.Missing
        Dim toPage As Object = System.Type.Missing

        Try
            If Not (xlBook Is Nothing) Then
                ' Export errors are swallowed. A caller that then opens the expected file gets the
                ' failure from Process.Start instead.
                xlBook.ExportAsFixedFormat(targetType, fileName, quality, ignorePrintAreas, openAfterPublish, fromPage,
                                           toPage, includeDocProps)
            End If
        Catch ex As Exception

        Finally
            If Not (xlBook Is Nothing) Then
                xlBook.Close(False)
            End If
            ' Collecting and waiting twice lets the runtime callable wrappers of the Excel COM
            ' objects be finalized, so their references are released as soon as possible.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the given SQL text into a DataSet table named TipoSal and reads the Deshabilita column
    ''' of its first row into a local variable. Every error, including an empty result, is
    ''' swallowed.
    ''' </summary>
    Public Sub cargaimpresion(folio As String)

        Dim laDbConnection As SqlConnection
        Dim laDaConsult As SqlDataAdapter
        Dim ldsGrid As DataSet

        Dim sSql As String

        sSql = folio
        laDbConnection = pfAbrirConexionEx()

        laDaConsult = New SqlDataAdapter(sSql, laDbConnection)

        ldsGrid = New DataSet
        Try
            laDaConsult.Fill(ldsGrid, "TipoSal")
            Dim datoes As String = ldsGrid.Tables(0).Rows(0)("Deshabilita").ToString
            'the one that contains 0 or 1
        Catch exc As Exception
        Finally
            laDaConsult.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens maximized and makes sure C:\ControlActivos\Folios exists, the folder where Pdf writes
    ''' and the print methods delete their files. A failure is ignored.
    ''' </summary>
    Private Sub frmFolios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            WindowState = FormWindowState.Maximized
            If Not Directory.Exists("C:\ControlActivos\Folios") Then
                Directory.CreateDirectory("C:\ControlActivos\Folios")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtTipoMov_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipoMov.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Searches folios by date range with consulta2, after clearing the folio box. The detail grid
    ''' is first reloaded with folio '-1', so it keeps its columns for the new search. The header
    ''' checkbox is also reset to unticked.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        TextBox1.Text = ""
        Try
            cargagrid(" where folio = '-1'")
        Catch ex As Exception

        End Try

        CheckBox1.Checked = False
        ' When the folio box holds this marker text, TextBox2 with the last generated SQL is shown
        ' and no search runs.
        If TextBox1.Text.Contains("usr010101") Then
            TextBox2.Visible = True
            Exit Sub
        End If
        consulta2()
    End Sub

    ''' <summary>
    ''' Writes the detail grid to C:\ControlActivos\CONSULTA.xls and opens it. An existing file is
    ''' deleted first. If the delete fails, for example because the file is open, the export stops
    ''' with a prompt to close the document.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click

        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"

        Try

            If System.IO.File.Exists(Flnm) = True Then
                System.IO.File.Delete(Flnm)
            End If

        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The export runs only when the grid has at least one real row. A grid whose only row is
        ' the new-row placeholder is skipped, and the old file has already been deleted.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If

        Try

            Process.Start("C:\ControlActivos\CONSULTA.xls")

        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the grid as an XML Spreadsheet 2003 document: a header row of column titles, then one
    ''' row of string cells for each data row. The three styles are header (hdr), row (ksg) and
    ''' bordered cell (isi). The five fixed Column widths apply only to the first five columns.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)

        Dim wr As New IO.StreamWriter(Flnm, False)
        Dim i As Integer
        Dim j As Integer

        wr.WriteLine("<?xml version=""1.0""?>")

        wr.WriteLine("<?mso-application progid=""Excel.Sheet""?>")

        wr.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        wr.WriteLine("    <Styles>")
        wr.WriteLine("        <Style ss:ID=""hdr"">")
        wr.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        wr.WriteLine("            <Borders>")
        wr.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("            </Borders>")
        wr.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        wr.WriteLine("        </Style>")
        wr.WriteLine("        <Style ss:ID=""ksg"">")
        wr.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        wr.WriteLine("            <Borders/>")
        wr.WriteLine("            <Font ss:FontName=""Calibri""/>")
        wr.WriteLine("        </Style>")
        wr.WriteLine("        <Style ss:ID=""isi"">")
        wr.WriteLine("            <Borders>")
        wr.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("            </Borders>")
        wr.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        wr.WriteLine("        </Style>")
        wr.WriteLine("    </Styles>")
        wr.WriteLine("    <Worksheet ss:Name=""Pendientes"">")
        wr.WriteLine("        <Table>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")

        wr.WriteLine("            <Row ss:StyleID=""ksg"">")
        For j = 0 To (DGV.Columns.Count - 1) Step 1

            wr.WriteLine("            <Cell ss:StyleID=""hdr"">")

            wr.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(j).HeaderText)

            wr.WriteLine("            </Cell>")

        Next

        wr.WriteLine("            </Row>")


        ' RowCount - 2 stops before the last row, which is the new-row placeholder. An empty grid
        ' gives a bound of -1, so no data rows are written.
        For i = 0 To (DGV.RowCount - 2) Step 1

            wr.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For j = 0 To (DGV.Columns.Count - 1) Step 1

                wr.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try

                    ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into XML
                    ' entities so that cell text cannot break the markup. A Nothing value makes
                    ' ToString throw, and the cell is written empty.
                    wr.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(j, i).Value.ToString().Trim()))

                Catch ex As Exception
                    wr.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                wr.WriteLine("        </Cell>")

            Next

            wr.WriteLine("        </Row>")

        Next

        wr.WriteLine("        </Table>")
        wr.WriteLine("    </Worksheet>")
        wr.WriteLine("</Workbook>")

        wr.Close()

        wr = Nothing

    End Sub

    ''' <summary>
    ''' Shows who owns the signature typed in txtfirma, then lists the folios that carry it. The
    ''' roles are tested in a fixed order: authoriser (firmapen), entry guard (firmavige), exit
    ''' guard (firmavigs) and solicitor (firmasol). The first role with any matching tblES row
    ''' decides the role text and the date column shown. If no role matches, the method stops after
    ''' a message.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            cargagrid(" where folio = '-1'")
        Catch ex As Exception

        End Try
        Dim conc As String = ""
        CheckBox1.Checked = False
        Dim msg As String = "La firma consultada es del usuario: " & vbCrLf
        Dim fechadato As String = ""
        Dim iddatoinicio As String = getdato("select count (folio) as dato from tbles where firmapen='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
        Dim ROL As String = ""
        If Val(iddatoinicio) > 0 Then
            ROL = "Rol: Autoriza movimiento" & vbCrLf
            conc = getdato("select firmapen as dato from tbles where firmapen='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
            fechadato = getdato("select fePendiente as dato from tbles where firmapen='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
        ElseIf Val(getdato("select count (folio) as dato from tbles where firmavige='" & txtfirma.Text.Replace("'", "''") & "'", "dato")) > 0 Then
            ROL = "Rol: Autoriza entrada de vigilancia" & vbCrLf
            conc = getdato("select firmavige as dato from tbles where firmavige='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
            fechadato = getdato("select feCompleto as dato from tbles where firmavige='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
        ElseIf Val(getdato("select count (folio) as dato from tbles where firmavigs='" & txtfirma.Text.Replace("'", "''") & "'", "dato")) > 0 Then
            ROL = "Rol: Autoriza salida de vigilancia" & vbCrLf
            conc = getdato("select firmavigs as dato from tbles where firmavigs='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
            fechadato = getdato("select feTransito as dato from tbles where firmavigs='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
        ElseIf Val(getdato("select count (folio) as dato from tbles where firmasol='" & txtfirma.Text.Replace("'", "''") & "'", "dato")) > 0 Then
            ROL = "Rol: Solicita movimiento" & vbCrLf
            conc = getdato("select firmasol as dato from tbles where firmasol='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
            fechadato = getdato("select feReg as dato from tbles where firmasol='" & txtfirma.Text.Replace("'", "''") & "'", "dato")
        Else
            MessageBox.Show("La firma no coincide con algún folio registrado")
            Exit Sub
        End If
        ' The signature text holds the signer's funid before its first "_". A value without "_"
        ' makes IndexOf return -1, and Substring then throws out of this handler.
        Dim NumCarac As Integer = conc.IndexOf("_")
        Dim MyStrId As String = conc.Substring(0, NumCarac)

        ' getdatosmail returns the three requested fields joined by "|": employee number, name and
        ' mail. Index 1 is therefore the name and index 2 the mail.
        Dim datosuser() As String = getdatosmail("select [funNo_Empleado],[funNombre_Usuario],[fun_mail] from tblfuncionarios where funid='" & MyStrId.Replace("'", "''") & "'", 3).Split("|"c)
        msg = msg + "Nombre: " & datosuser(1) & vbCrLf
        msg = msg & ROL
        msg = msg + "Mail: " & datosuser(2) & vbCrLf
        msg = msg + "Fecha : " & fechadato & vbCrLf

        MessageBox.Show(msg, "TortebexTrack detalles de firma")
        If TextBox1.Text.Contains("usr010101") Then
            TextBox2.Visible = True
            Exit Sub
        End If
        consultafirma()
    End Sub

    ''' <summary>
    ''' Prints every ticked folio through reimpreime2, in the same way as Button3_Click. Each folio
    ''' gets its own PDF.
    ''' </summary>
    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0
        Dim consulta As String
        Me.Cursor = Cursors.WaitCursor
        Try
            For i = 0 To DataGridView1.Rows.Count - 1 Step 1

                If DataGridView1.Rows(contador).IsNewRow Then DataGridView1.EndEdit() : Continue For
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(contador).Cells(0)
                DataGridView1.Rows(contador).Selected = True

                contador = contador + 1

            Next
        Catch ex As Exception

        End Try
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1

            consulta = " where Folio = '"
            If CBool(DataGridView1(0, i).Value) Then
                consulta = DataGridView1(1, i).Value.ToString
                reimpreime2(consulta)
            End If
        Next

        Me.Cursor = Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows frmUNS as an MDI child of frmPrincipalEx at a manual position. This form only opens it
    ''' and does not wait for it to close.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor

        With frmUNS
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Attaches a file to the current folio. The folio must be a positive number, because the
    ''' attachment is stored under idselec. The file's extension is taken from the text after its
    ''' last dot, so "C:\docs\acta.pdf" gives "pdf". For a name without a dot, LastIndexOf returns
    ''' -1 and Substring(0) returns the whole path.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione el dato de la tabla nuevamente")
            Exit Sub
        End If
        If Val(idselec) <= 0 Then
            MessageBox.Show("Seleccione el dato de la tabla nuevamente")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim ifd As New OpenFileDialog
        If ifd.ShowDialog = DialogResult.OK Then

            filename = ifd.FileName

            Dim temp1 As Integer = 0
            temp1 = filename.LastIndexOf(".")

            Try
                extension = filename.Substring(temp1 + 1)
            Catch ex As Exception
                MessageBox.Show("No se pudo obtener la extension")
            End Try

            subirarchivo()

        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads the chosen file's bytes and stores them for idselec. Read or save errors are reported
    ''' in a message box. A name of one character or less is refused before any read.
    ''' </summary>
    Public Sub subirarchivo()
        If filename.Length <= 1 Then
            MessageBox.Show("Seleccione nuevamente el archivo")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Try
            Dim file1 As Byte() = EncodeFile(filename)
            GuardarArchivo(file1, idselec, filename, "", extension)
        Catch ex As Exception
            MessageBox.Show("Error decodificando el archivo " & ex.Message.ToString())
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Keeps one attachment per folio. Any earlier row for the same id is deleted, then the new
    ''' bytes, path, description and extension are inserted through SQL parameters. It returns True
    ''' only when the insert affected a row. Insert errors are shown and return False.
    ''' </summary>
    Public Function GuardarArchivo(archivo As Byte(), idbien As String, ubicacion As String, descripcion As String, extension As String) As Boolean
        Dim sSqlsav As String
        sSqlsav = pfExecQuery("delete from tblrepofolios where idrepofolios='" & idbien.Replace("'", "''") & "'", Nothing)
        Dim laDbConnection As SqlConnection = pfAbrirConexionEx()
        laDbConnection.Open()
        Dim sSql As String = "insert into tblrepofolios(archivo,idrepofolios,ubicacion,descripcion,extension)values(@archivo,@idrepofolios,@ubicacion,@descripcion,@extension)"
        Dim bd As New SqlClient.SqlCommand(sSql, laDbConnection)
        bd.Parameters.AddWithValue("@archivo", archivo)
        bd.Parameters.AddWithValue("@idrepofolios", idbien)
        bd.Parameters.AddWithValue("@ubicacion", ubicacion)
        bd.Parameters.AddWithValue("@descripcion", descripcion)
        bd.Parameters.AddWithValue("@extension", extension)
        Try
            If bd.ExecuteNonQuery() > 0 Then
                MessageBox.Show("¡Acción realizada!", "Tortebex-Track", MessageBoxButtons.OK)
                Return True
            Else
                MessageBox.Show("¡Error al actualizar el repositorio!", "Tortebex-Track", MessageBoxButtons.OK)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("¡Error al actualizar repositorio! " & ex.Message.ToString(), "Tortebex-Track", MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the file's raw bytes, with no encoding applied, read with one Read call into an
    ''' array sized from the stream length. CInt limits this to files under 2 GB.
    ''' </summary>
    Function EncodeFile(srcFile As String)
        Dim fs As FileStream = New FileStream(srcFile, FileMode.Open)
        Dim FileByteArray As Byte() = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(FileByteArray, 0, fs.Length)
        fs.Close()
        Return FileByteArray
    End Function

    ''' <summary>
    ''' Writes the bytes to destFile. Any existing file is deleted first, because FileMode.CreateNew
    ''' throws when the file already exists.
    ''' </summary>
    Public Sub DecodeFile(bt64 As Byte(), destFile As String)
        If System.IO.File.Exists(destFile) Then
            System.IO.File.Delete(destFile)
        End If
        Dim fs_ As FileStream = New FileStream(destFile, FileMode.CreateNew)
        fs_.Write(bt64, 0, bt64.Length)
        fs_.Close()
    End Sub

    ''' <summary>
    ''' Records the folio of the row being entered in idselec. For a positive folio, it shows the
    ''' open-attachment button only when tblrepofolios holds a row for it. Any failure, such as a
    ''' grid without a Folio column or an empty cell, hides the button.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Try
            idselec = DataGridView1.Rows(e.RowIndex).Cells("Folio").Value
            If Val(idselec) > 0 Then
                If Val(getdato2("select count(extension) as dato from tblrepofolios where idrepofolios='" & idselec.Replace("'", "''") & "'", "dato")) > 0 Then
                    ToolStripButton2.Visible = True
                Else
                    ToolStripButton2.Visible = False
                End If
            End If
        Catch ex As Exception
            ToolStripButton2.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the attachment stored for idselec. The bytes are written to a randomly named file in
    ''' the temp folder, using the stored extension, and that file is started with its associated
    ''' program. Nothing is opened unless exactly one row exists and its content is not null.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione el dato de la tabla nuevamente")
            Exit Sub
        End If
        If Val(idselec) <= 0 Then
            MessageBox.Show("Seleccione el dato de la tabla nuevamente")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim consulta As String = "SELECT archivo FROM tblrepofolios where idrepofolios = '" & idselec.Replace("'", "''") & "'"
            Dim bdsel As DataTable
            bdsel = pfExecQuerySelect(consulta, Nothing).Tables(0)
            Dim extension = getdato2("select extension as dato from tblrepofolios where idrepofolios='" & idselec.Replace("'", "''") & "'", "dato")
            Dim sPaf As String = Path.GetTempPath() & IO.Path.GetRandomFileName() & "." & extension
            If bdsel.Rows.Count = 1 Then
                If Not IsDBNull(bdsel.Rows(0)(0)) Then
                    Dim bytes = CType(bdsel.Rows(0)(0), Byte())
                    Call DecodeFile(bytes, sPaf)
                    Try
                        Process.Start(sPaf)
                    Catch ex As Exception
                        Console.WriteLine(ex.Message)
                    End Try
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error al obtener datos e: " & ex.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the folio list (consulta) with the current folio box and combo boxes, after reloading
    ''' the detail grid with folio '-1' and unticking the header checkbox.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            cargagrid(" where folio = '-1'")
        Catch ex As Exception

        End Try

        CheckBox1.Checked = False
        If TextBox1.Text.Contains("usr010101") Then
            TextBox2.Visible = True
            Exit Sub
        End If

        consulta()
    End Sub

    ''' <summary>
    ''' Same as Button5_Click, but it clears the folio box first, so the list is always built from
    ''' the date range and the report-type filter.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        TextBox1.Text = ""
        Try
            cargagrid(" where folio = '-1'")
        Catch ex As Exception

        End Try

        CheckBox1.Checked = False
        If TextBox1.Text.Contains("usr010101") Then
            TextBox2.Visible = True
            Exit Sub
        End If
        consulta()
    End Sub

    Private Sub txtfirma_TextChanged(sender As Object, e As EventArgs) Handles txtfirma.TextChanged

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    ''' <summary>
    ''' Lists folios with consulta unless the marker text is present. It then always loads the asset
    ''' detail of the folio typed in TextBox1 into Grid. For example, "120" gives " where Folio =
    ''' '120'". The total subtracts the grid's new-row placeholder.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim consultafol As String
        Try
            cargagrid(" where folio = '-1'")
        Catch ex As Exception

        End Try

        CheckBox1.Checked = False
        If TextBox1.Text.Contains("usr010101") Then
            TextBox2.Visible = True
        Else
            consulta()
        End If
        consultafol = " where Folio = '"


        consultafol = consultafol & TextBox1.Text.Replace("'", "''") & "'"

        cargagrid(consultafol)
        lblTotal.Text = "Total: " & Val(Grid.RowCount - 1).ToString
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
