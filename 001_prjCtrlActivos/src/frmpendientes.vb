' Lists the asset movements that still need action for the business unit stored in the
' ControldeActivos registry setting idUnidadNegocio. The user can export the list, print a folio,
' or mark checked folios complete. The form's load and the search button build WHERE fragments
' from that setting and pass them to cargagrid2 or cargagrid. Those two assemble SQL text over
' tblES, tblBien and its archive copy tblBienBaja, and hand it to lfCargarGrid2 for binding.
' lfCargarGrid2 puts a hidden checkbox column at index 0, which getorsfolio reads to filter the
' completion update and which the export skips. The fields lastfol and Flnm carry state between
' handlers: RowEnter sets lastfol for the print button, and the export button sets Flnm before
' ExportToExcel writes to it.
Imports System.IO
Imports System.Data.SqlClient
Public Class frmpendientes
    ''' <summary>
    ''' Counts clicks on Label29; once it reaches 20 the hidden TextBox1 is shown.
    ''' </summary>
    Dim cont As Integer = 0
    ''' <summary>
    ''' Path of the export file; the export button assigns it before calling ExportToExcel, which
    ''' opens its writer on this value, so that order must be kept.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Trimmed folio of the row most recently entered in the grid, set by dgrdBienes_RowEnter and
    ''' passed on by the print button.
    ''' </summary>
    Dim lastfol As String = ""
    Private Sub load()
    End Sub
    ''' <summary>
    ''' Maximizes the form and fills the grid from the same unit filters the search button builds,
    ''' so the list is populated before any user action.
    ''' </summary>
    Private Sub frmpendientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Dim fol2 As String
        Dim fol As String
        ' Both fragments quote the registry unit id; with idUnidadNegocio = 5 this yields fol = "
        ' where (idUNE = '5')" and fol2 = " where ((idUNE = '5' and
        ' tblUnidadNegocio.idUnidadNegocio = '5'))".
        fol = " where (idUNE = '"
        fol2 = " where ((idUNE = '"
        fol += GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + "'"
        fol2 += GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + "' and tblUnidadNegocio.idUnidadNegocio = '" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + "')"
        fol += "" + ")"
        fol2 += ")"
        cargagrid2(fol, fol2)
        load()
    End Sub
    ''' <summary>
    ''' Runs the given SELECT text, binds the result table BienCon to dgrdBienes and refreshes the
    ''' total label. If Fill throws, the exception message is shown and the grid keeps its earlier
    ''' columns and data. The adapter is disposed on both paths.
    ''' </summary>
    Public Sub lfCargarGrid2(ByVal consulta As String)
        Dim strSQL As String
        Dim cnx As SqlConnection
        Dim daBase As SqlDataAdapter
        Dim dsBase As DataSet
        strSQL = consulta
        cnx = pfAbrirConexionEx()
        daBase = New SqlDataAdapter(strSQL, cnx)
        dsBase = New DataSet
        Try
            daBase.Fill(dsBase, "BienCon")
            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            dgrdBienes.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' Clearing removes the previous checkbox column and the bound columns, so the checkbox
            ' column added next sits at index 0; getorsfolio and the export both rely on that
            ' index.
            dgrdBienes.Columns.Clear()

            Dim selectCol As New DataGridViewCheckBoxColumn
            dgrdBienes.Columns.Add(selectCol)

            ' Binding after the checkbox column is added makes the generated data columns follow
            ' it, so grid column 1 holds the first column of the query's select list.
            dgrdBienes.DataSource = dsBase.Tables("BienCon")
            dgrdBienes.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            daBase.Dispose()
        End Try
        Try
            ' Hides the checkbox column; the Try absorbs the error raised when the grid has no
            ' columns at all, for example after a failed fill on a grid that was never loaded.
            dgrdBienes.Columns(0).Visible = False
        Catch
        End Try
        ' The last grid row is left out of the count, matching the export loop that stops at
        ' RowCount - 2; a grid of 11 rows shows "Total: 10".
        lblTotal.Text = "Total: " + Val((dgrdBienes.RowCount - 1)).ToString
    End Sub

    ''' <summary>
    ''' Builds a filter on idUNE from the registry unit id, unquoted, and otherwise returns the
    ''' literal "Error" depending on the test of i.
    ''' </summary>
    Private Function getors() As String
        Dim tempresult As String
        Dim FolCons As String
        Dim i As Integer = 0
        FolCons = " where (idUNE = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        FolCons += ""
        If i = 1 Then
            tempresult = FolCons + " ) and iscompleto = 0"
        Else
            tempresult = "Error"
        End If
        Return tempresult
    End Function

    ''' <summary>
    ''' Turns the checked rows into a WHERE clause matching their folios among incomplete movements,
    ''' or returns "Error" when no row is checked. Example: rows with folios A1 and B'2 checked give
    ''' " where (Folio = 'A1' or Folio = 'B''2' ) and iscompleto = 0".
    ''' </summary>
    Private Function getorsfolio() As String
        Dim tempresult As String
        Dim FolCons As String
        Dim i As Integer = 0
        Dim contchk As Integer
        Dim isChecked As Integer

        Try
            ' Moving the current cell through every row takes the grid out of editing the previous
            ' cell, so a checkbox the user just clicked has its value committed before the values
            ' are read below. Any exception from this pass is ignored and the scan still runs.
            For i = 0 To dgrdBienes.Rows.Count - 1 Step 1
                Me.dgrdBienes.ClearSelection()
                Me.dgrdBienes.CurrentCell = dgrdBienes.Rows(i).Cells(0)
                Me.dgrdBienes.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try
        contchk = 0
        FolCons = " where (Folio = '"
        isChecked = 0
        For k = 0 To dgrdBienes.Rows.Count - 1 Step 1
            ' Column 0 is the checkbox column lfCargarGrid2 inserts; a never-touched cell holds
            ' Nothing, which converts to False, so only ticked rows count. Column 1 is read as the
            ' folio.
            Dim temp As Boolean = dgrdBienes.Item(0, k).Value

            Dim num1 As Boolean = dgrdBienes(0, k).Value
            If num1 = True Then
                isChecked = 1
                If contchk = 0 Then
                    ' Single quotes in the folio are doubled so the value stays inside its SQL
                    ' string literal. The first match opens the list, and each later one adds an
                    ' "or Folio" term.
                    FolCons += dgrdBienes(1, k).Value.ToString.Replace("'", "''") & "'"
                Else
                    FolCons += " or Folio = '" + dgrdBienes(1, k).Value.ToString.Replace("'", "''") & "'"
                End If
                contchk = contchk + 1
            End If
        Next
        ' isChecked records whether any row was ticked; with none, callers receive the literal
        ' "Error" in place of a clause.
        If isChecked = 1 Then
            tempresult = FolCons + " ) and iscompleto = 0"
        Else
            tempresult = "Error"
        End If
        Return tempresult
    End Function

    ''' <summary>
    ''' Saves getors' result unchanged in the UNPermisos registry value, then confirms and closes
    ''' the form.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        SaveSetting("ControldeActivos", "General", "UNPermisos", getors())
        MessageBox.Show("Unidades seleccionadas para reportes")
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBox.Show("Seleccion Cancelada")
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Marks the checked movements as pending, in transit and complete in one UPDATE, stamping
    ''' feCompleto with the current date. It then reports the outcome, refreshes this form and calls
    ''' frmacceso.pendientes.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim consulta As String
        ' getorsfolio supplies the WHERE clause; with no row checked it appends "Error" instead of
        ' a filter.
        consulta = "update tblES set iscompleto= 1,istransito=1,ispendiente=1, feCompleto =" + pfFechaSQL(Date.Now()) + " " + getorsfolio()
        Me.Cursor = Cursors.WaitCursor
        ' The text returned by pfExecQuery replaces the statement. A result containing the
        ' character 0 is treated as failure; otherwise it is shown as the number of updated
        ' records.
        consulta = pfExecQuery(consulta, Nothing)
        If consulta.Contains("0") Then
            MessageBox.Show("Se produjo un error al actualizar el estado de los movimientos, reintente o contacte al administrador del sistema")
        Else
            MessageBox.Show("Se acualizaron correctamente " + consulta + " registros")
            ' The user name stored under the Usu setting is looked up as an employee id; an empty
            ' id shows an error and closes the form.
            Dim idFunc As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            If Not idFunc.Length > 0 Then
                MessageBox.Show("Error obteniendo idFuncionario")
                Me.Close()
            End If
            Dim strSQL As String
            strSQL = ""
            strSQL += "  Select "
            strSQL += "  distinct (tblUnidadNegocio.NombreUN),"
            strSQL += "  tblUnidadNegocio.idUnidadNegocio as id"
            strSQL += "  FROM [tblUsuarios]"
            strSQL += "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
            strSQL += "  INNER JOIN tblES on tblES.idUNE = tblUnidadNegocio.idUnidadNegocio"
            strSQL += "  where [usuIdFunc] = " + idFunc + " and isCompleto = 0"

            Dim selectCol As New DataGridViewCheckBoxColumn
        End If
        ' The cursor is restored and the refresh calls run on both the success and the failure
        ' branch.
        Me.Cursor = Cursors.Default
        Me.load()
        frmacceso.pendientes()
    End Sub
    ''' <summary>
    ''' Each click adds one to cont; from the twentieth click on, TextBox1 is made visible.
    ''' </summary>
    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cont = cont + 1
        If cont >= 20 Then
            Me.TextBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Re-runs the search through cargagrid with the same unit filters the form load builds.
    ''' txtopcion must hold more than two characters; empty or shorter text stops with a prompt.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim fol2 As String
        Dim fol As String

        If txtopcion.Text.Length <= 2 Then
            MessageBox.Show("Seleccione opción de consulta")
            Exit Sub
        End If

        fol = " where (idUNE = '"
        fol2 = " where ((idUNE = '"
        fol += GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + "'"
        fol2 += GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + "' and tblUnidadNegocio.idUnidadNegocio = '" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + "')"
        fol += "" + ")"
        fol2 += ")"
        cargagrid(fol, fol2)
    End Sub

    ''' <summary>
    ''' Builds the grid query for the registry unit and hands it to lfCargarGrid2. The text passed
    ''' on is the four-branch UNION ALL assembled last. Each branch selects getcad's column list
    ''' over getjoin's joins for one stage of the unit's pending work.
    ''' </summary>
    Private Sub cargagrid2(ByVal fol As String, ByVal fol2 As String)

        ' fol11 turns the destination filter into an origin filter, and fol1 rewrites it as an AND
        ' term on the cost-center unit. With fol = " where (idUNE = '5')" they become " where
        ' (idUNS = '5')" and " and (tblUnidadNegocio.idUnidadNegocio = '5')".
        Dim fol11 As String = fol.Replace("idUNE", "idUNS")
        Dim fol1 As String = fol.Replace("idUNE", "tblUnidadNegocio.idUnidadNegocio")
        fol1 = fol1.Replace("where", "and")
        Dim consulta As String
        consulta = "" + " SELECT "
        consulta += " [Folio]"
        ' Transcurrido counts day boundaries between feReg and the date text pfFechaSQL gives for
        ' now; a movement registered three days ago shows 3.
        consulta += ", DATEDIFF(day,feReg," + pfFechaSQL(Date.Now) + ") as Transcurrido"
        consulta += " , 'ACTIVO' AS TIPO"
        ' estado labels incomplete movements as arrival or in transit, and completed ones whose
        ' cost center is named PENDIENTE as awaiting location; anything else gets an empty string.
        consulta += " ,IIF(iscompleto = 0, 'ENTRADA DE VIGILANCIA / EN TRANSITO', IIF(NombreCC = 'PENDIENTE', 'PENDIENTE DE UBICACION','')) as estado"
        consulta += " ,TipoSalida"
        consulta += " ,UNS.NombreUN as UN_Origen"
        consulta += " ,UNE.NombreUN as UN_Destino"
        consulta += " ,[bieF_Tag] as TAG"
        consulta += " ,[bieF_Placa_Anterior] as TagAnterior"
        consulta += " ,[NombreDescripcion] as Descripcion"
        consulta += " ,[NombreMarca] as Marca"
        consulta += " ,[NombreModelo] as Modelo"
        consulta += " ,[bieC_Serie] AS Serie"
        consulta += " , bieF_OrdenCompra as OrdenCompra"
        consulta += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consulta += " ,[funNombre_Usuario] as Nombre_Responsable"
        consulta += " ,[funPuesto] as Puesto_Responsable"
        consulta += " ,[funExtension] as Extension_REsponsable"
        consulta += " ,[idResponsable]"
        consulta += " ,[feReg]"
        consulta += " ,[fePendiente]"
        consulta += " ,[feTransito]"
        consulta += " ,[feCompleto]"
        consulta += " ,[fePermisoProv]"
        consulta += " FROM [tblBien]"
        consulta += " INNER JOIN tblTipoActivo"
        consulta += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta += " INNER JOIN tblClaseActivo"
        consulta += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta += " INNER JOIN tblArea"
        consulta += " on tblBien.bieF_Area = tblArea.idArea"
        consulta += " INNER JOIN tblPiso"
        consulta += " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta += " INNER JOIN tblEdificio"
        consulta += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta += " INNER JOIN tblUbicacion"
        consulta += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta += " INNER JOIN tblRegion"
        consulta += " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta += " INNER JOIN tblCentroCostos"
        consulta += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta += " INNER JOIN tblUnidadNegocio"
        consulta += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta += " INNER JOIN tblEmpresa"
        consulta += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta += " INNER JOIN tblEstacion"
        consulta += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta += " INNER JOIN tblDescripcion"
        consulta += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta += " INNER JOIN tblModelo"
        consulta += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta += " INNER JOIN tblMarca"
        consulta += " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta += " INNER JOIN tblTipoPropiedad"
        consulta += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        consulta += " INNER JOIN tblES"
        consulta += " on tblBien.bieIDBien = tblES.idBien"
        consulta += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consulta += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        consulta += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consulta += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        ' fol2 opens the WHERE clause with the destination-unit test. The fixed conditions after
        ' it keep only uncancelled, enabled, authorized and dispatched movements that are either
        ' incomplete or completed into a PENDIENTE cost center.
        consulta += fol2
        consulta += " and tblES.iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and ispendiente = 1 and istransito = 1"

        ' The same statement is reused for tblBienBaja by text replacement, which renames every
        ' occurrence of tblBien, column qualifiers included. The TIPO label changes so the two
        ' sources stay distinguishable, and UNION ALL accepts the copy because its columns match.
        Dim consulta2 As String = consulta.Replace("tblBien", "tblBienBaja")
        consulta2 = consulta2.Replace("'ACTIVO'", "'DESHABILITADO'")
        consulta += " union all " + consulta2
        Dim consultatransito As String

        consultatransito = "" + " SELECT "
        consultatransito += " [Folio]"
        consultatransito += ", DATEDIFF(day,feReg," + pfFechaSQL(Date.Now) + ") as Transcurrido"
        consultatransito += " , 'ACTIVO' AS TIPO"
        ' Here estado tests the flags in order: ispendiente = 0 gives the exit permit stage, then
        ' istransito = 0 the guard exit, then the two labels of the arrival query. For example,
        ' ispendiente = 1 and istransito = 0 give 'SALIDA DE VIGILANCIA'.
        consultatransito += " ,IIF(ispendiente = 0 , 'PERMISO DE SALIDA', IIF(istransito = 0, 'SALIDA DE VIGILANCIA', IIF(iscompleto = 0, 'ENTRADA DE VIGILANCIA / EN TRANSITO', IIF(NombreCC = 'PENDIENTE', 'PENDIENTE DE UBICACION','')))) as estado"
        consultatransito += " ,TipoSalida"
        consultatransito += " ,UNS.NombreUN as UN_Origen"
        consultatransito += " ,UNE.NombreUN as UN_Destino"
        consultatransito += " ,[bieF_Tag] as TAG"
        consultatransito += " ,[bieF_Placa_Anterior] as TagAnterior"
        consultatransito += " ,[NombreDescripcion] as Descripcion"
        consultatransito += " ,[NombreMarca] as Marca"
        consultatransito += " ,[NombreModelo] as Modelo"
        consultatransito += " ,[bieC_Serie] AS Serie"
        consultatransito += " , bieF_OrdenCompra as OrdenCompra"
        consultatransito += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consultatransito += " ,[funNombre_Usuario] as Nombre_Responsable"
        consultatransito += " ,[funPuesto] as Puesto_Responsable"
        consultatransito += " ,[funExtension] as Extension_REsponsable"
        consultatransito += " ,[idResponsable]"
        consultatransito += " ,[feReg]"
        consultatransito += " ,[fePendiente]"
        consultatransito += " ,[feTransito]"
        consultatransito += " ,[feCompleto]"
        consultatransito += " ,[fePermisoProv]"
        consultatransito += " FROM [tblBien]"
        consultatransito += " INNER JOIN tblTipoActivo"
        consultatransito += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consultatransito += " INNER JOIN tblClaseActivo"
        consultatransito += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consultatransito += " INNER JOIN tblArea"
        consultatransito += " on tblBien.bieF_Area = tblArea.idArea"
        consultatransito += " INNER JOIN tblPiso"
        consultatransito += " on tblBien.bieF_Piso = tblPiso.idPiso"
        consultatransito += " INNER JOIN tblEdificio"
        consultatransito += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consultatransito += " INNER JOIN tblUbicacion"
        consultatransito += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consultatransito += " INNER JOIN tblRegion"
        consultatransito += " on tblUbicacion.idRegion = tblRegion.idRegion"
        consultatransito += " INNER JOIN tblCentroCostos"
        consultatransito += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consultatransito += " INNER JOIN tblUnidadNegocio"
        consultatransito += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consultatransito += " INNER JOIN tblEmpresa"
        consultatransito += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consultatransito += " INNER JOIN tblEstacion"
        consultatransito += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consultatransito += " INNER JOIN tblDescripcion"
        consultatransito += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consultatransito += " INNER JOIN tblModelo"
        consultatransito += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consultatransito += " INNER JOIN tblMarca"
        consultatransito += " on tblMarca.idMarca = tblBien.bieF_Marca"
        consultatransito += " INNER JOIN tblTipoPropiedad"
        consultatransito += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        consultatransito += " INNER JOIN tblES"
        consultatransito += " on tblBien.bieIDBien = tblES.idBien"
        consultatransito += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consultatransito += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        consultatransito += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consultatransito += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "

        ' This half filters by origin unit through fol11 and keeps movements not yet authorized or
        ' not yet dispatched.
        consultatransito += fol11
        consultatransito += " and tblES.iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and (ispendiente = 0 or istransito = 0)"

        Dim consultatransito2 As String = consultatransito.Replace("tblBien", "tblBienBaja")
        consultatransito2 = consultatransito2.Replace("'ACTIVO'", "'DESHABILITADO'")

        consultatransito += " union all " + consultatransito2
        ' Any occurrence of fol1's text is removed from the transit half before it is appended
        ' after the arrival half. The whole union is sorted by folio, descending.
        consultatransito = consultatransito.Replace(fol1, "")
        consulta += " union all " + consultatransito + " order by folio desc"

        ' Each branch selects a constant stage label and getcad's columns through getjoin,
        ' skipping cancelled rows. The first three filter tblES by the registry unit as origin or
        ' destination and by the stage flags. With unit 5, the first branch keeps exit requests
        ' from unit 5 that still have ispendiente = 0.
        consulta = "" + " (select " + getcad("Autorización de salida(Gerente)") + " from tblES inner join tblbien ON bieIdBien = idbien " + getjoin() + " where idUNS = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and ispendiente =0  and tblES.iscancelado =0) "
        consulta += " UNION ALL (select " + getcad("Salida de vigilancia(Ejecutivo)") + " from tblES inner join tblbien ON bieIdBien = idbien " + getjoin() + " where idUNS = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and ispendiente =1 and istransito=0  and tblES.iscancelado =0)  "
        consulta += " UNION ALL (select " + getcad("Autorización de Entrada(Gerente)") + " from tblES inner join tblbien ON bieIdBien = idbien " + getjoin() + " where idUNE = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and ispendiente =1 and istransito=1 and iscompleto = 0  and tblES.iscancelado =0)  "
        ' This branch starts from tblbien and joins tblES before getjoin, because getjoin's UNS
        ' and UNE joins refer to tblES columns. Its extra alias renames only this branch's last
        ' column; a UNION takes its column names from the first branch, so the grid still shows
        ' funNombre_Usuario.
        consulta += " UNION ALL (select " + getcad("Pendientes de ubicación(Ejecutivo)") + " as Pendientes_Ubicacion from tblbien  "
        consulta += " INNER JOIN tblES on tblES.idBien = tblBien.bieIdBien " + getjoin() + " "
        ' Keeps completed movements whose asset now sits in a cost center named PENDIENTE owned by
        ' the registry unit, and whose destination is that same unit.
        consulta += " where  NombreCC = 'PENDIENTE' and tblCentroCostos.idUnidadNegocio = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and iscompleto=1  and tblES.iscancelado = 0 and idUNE=UN_ACTUAL.idUnidadNegocio) "

        lfCargarGrid2(consulta)
        lblTotal.Text = "Total: " + Val((dgrdBienes.RowCount - 1)).ToString

    End Sub

    ''' <summary>
    ''' Returns the select list shared by the four branches of cargagrid2's final query, headed by
    ''' tipo as a constant column named TIPO. It refers to the aliases UNS, UNE and UN_ACTUAL and to
    ''' tblBien, so it works only over a FROM clause that getjoin completes. tipo goes between
    ''' quotes unchanged, and callers pass fixed labels without quotes.
    ''' </summary>
    Public Function getcad(ByVal tipo As String) As String
        Dim result As String
        result = ""
        result += " '" + tipo + "' as TIPO"
        result += ", DATEDIFF(day,feReg," + pfFechaSQL(Date.Now) + ") as Transcurrido"
        result += ", [bieF_Tag] as TAG"
        ' Folio is computed per asset as the highest folio among its uncancelled movements, not
        ' taken from the joined tblES row, so an asset with folios 7 and 9 shows 9 in every branch
        ' where it appears.
        result += ", ( select max(Folio) from tblES where idBien = [bieIdBien] and tblES.iscancelado=0) as Folio"
        result += " ,UNS.NombreUN as UnidadNegocio_Origen"
        result += " ,UNE.NombreUN as UnidadNegocio_Destino"
        result += " ,[bieF_Placa_Anterior] as TagAnterior"
        result += " ,[NombreDescripcion] as Descripcion"
        result += " ,[NombreMarca] as Marca"
        result += " ,[NombreModelo] as Modelo"
        result += " ,[bieC_Serie] AS Serie"
        result += " , bieF_OrdenCompra as OrdenCompra"
        result += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        result += " ,NombreEmpresa as Empresa"
        result += " ,UN_ACTUAL.NombreUN as UnidadNegocio"
        result += " ,[NombreEdificio] as Edificio"
        result += " ,[NombrePiso] as Piso"
        result += " ,[NombreArea] as Area"
        result += " ,NombreCC as CentroCostos"
        result += " ,[NombreCA] AS ClaseActivo"
        result += " ,[NombreTP] as TipoPropiedad"
        result += " ,[NombreTA] AS TipoActivo"
        result += " ,[NombreUbicacion] as Ubicacion"
        result += " ,[NombreRegion] as Region"
        result += " ,[NombreEstacion] as Estacion"
        result += " ,[bieF_Fecha_Inventario]as FechaInventario"
        result += " ,bieC_Fecha_Adquisicion as Fecha_de_Alta"
        result += " ,[funNombre_Usuario]"
        Return result

    End Function
    ''' <summary>
    ''' Returns the join chain from an asset to its lookup tables, to its current unit through the
    ''' cost center, and to the movement's origin and destination units. The result is built by
    ''' assigning to the function name. It must follow a FROM that already includes tblBien and
    ''' tblES.
    ''' </summary>
    Private Function getjoin() As String
        ' The LEFT JOIN keeps assets whose employee number matches no employee, with
        ' funNombre_Usuario then NULL. The other joins are inner, so an asset missing any lookup
        ' row is dropped.
        getjoin = "" + " LEFT JOIN tblFuncionarios"
        getjoin += " on tblBien.bieF_No_Empleado = tblFuncionarios.[funNo_Empleado]"
        getjoin += " INNER JOIN tblTipoActivo"
        getjoin += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        getjoin += " INNER JOIN tblClaseActivo"
        getjoin += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        getjoin += " INNER JOIN tblArea"
        getjoin += " on tblBien.bieF_Area = tblArea.idArea"
        getjoin += " INNER JOIN tblPiso"
        getjoin += " on tblBien.bieF_Piso = tblPiso.idPiso"
        getjoin += " INNER JOIN tblEdificio"
        getjoin += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        getjoin += " INNER JOIN tblUbicacion"
        getjoin += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        getjoin += " INNER JOIN tblRegion"
        getjoin += " on tblUbicacion.idRegion = tblRegion.idRegion"
        getjoin += " INNER JOIN tblCentroCostos"
        getjoin += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        ' UN_ACTUAL is the unit that owns the asset's cost center, separate from the movement's
        ' UNS and UNE aliases; the company join hangs off it.
        getjoin += " INNER JOIN tblUnidadNegocio UN_ACTUAL"
        getjoin += " on UN_ACTUAL.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        getjoin += " INNER JOIN tblEmpresa"
        getjoin += " on UN_ACTUAL.idEmpresa = tblEmpresa.idEmpresa"
        getjoin += " INNER JOIN tblEstacion"
        getjoin += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        getjoin += " INNER JOIN tblDescripcion"
        getjoin += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        getjoin += " INNER JOIN tblModelo"
        getjoin += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        getjoin += " INNER JOIN tblMarca"
        getjoin += " on tblMarca.idMarca = tblBien.bieF_Marca"
        getjoin += " INNER JOIN tblTipoPropiedad"
        getjoin += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        getjoin += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        getjoin += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "

    End Function

    ''' <summary>
    ''' Loads the grid with arrivals for the destination unit (fol2) plus transit items from the
    ''' origin unit (fol11), each taken from both tblBien and tblBienBaja and ordered by folio,
    ''' descending. Unlike cargagrid2, the union built here is the text sent to lfCargarGrid2.
    ''' </summary>
    Private Sub cargagrid(ByVal fol As String, ByVal fol2 As String)

        Dim fol11 As String = fol.Replace("idUNE", "idUNS")
        Dim fol1 As String = fol.Replace("idUNE", "tblUnidadNegocio.idUnidadNegocio")
        fol1 = fol1.Replace("where", "and")
        Dim consulta As String
        consulta = "" + " SELECT "
        consulta += " [Folio]"
        consulta += ", DATEDIFF(day,feReg," + pfFechaSQL(Date.Now) + ") as Transcurrido"
        consulta += " , 'ACTIVO' AS TIPO"
        consulta += " ,IIF(iscompleto = 0, 'ENTRADA DE VIGILANCIA / EN TRANSITO', IIF(NombreCC = 'PENDIENTE', 'PENDIENTE DE UBICACION','')) as estado"
        consulta += " ,TipoSalida"
        consulta += " ,UNS.NombreUN as UN_Origen"
        consulta += " ,UNE.NombreUN as UN_Destino"
        consulta += " ,[bieF_Tag] as TAG"
        consulta += " ,[bieF_Placa_Anterior] as TagAnterior"
        consulta += " ,[NombreDescripcion] as Descripcion"
        consulta += " ,[NombreMarca] as Marca"
        consulta += " ,[NombreModelo] as Modelo"
        consulta += " ,[bieC_Serie] AS Serie"
        consulta += " , bieF_OrdenCompra as OrdenCompra"
        consulta += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consulta += " ,[funNombre_Usuario] as Nombre_Responsable"
        consulta += " ,[funPuesto] as Puesto_Responsable"
        consulta += " ,[funExtension] as Extension_REsponsable"
        consulta += " ,[idResponsable]"


        consulta += " ,[feReg]"
        consulta += " ,[fePendiente]"
        consulta += " ,[feTransito]"
        consulta += " ,[feCompleto]"
        consulta += " ,[fePermisoProv]"
        consulta += " FROM [tblBien]"
        consulta += " INNER JOIN tblTipoActivo"
        consulta += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta += " INNER JOIN tblClaseActivo"
        consulta += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta += " INNER JOIN tblArea"
        consulta += " on tblBien.bieF_Area = tblArea.idArea"
        consulta += " INNER JOIN tblPiso"
        consulta += " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta += " INNER JOIN tblEdificio"
        consulta += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta += " INNER JOIN tblUbicacion"
        consulta += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta += " INNER JOIN tblRegion"
        consulta += " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta += " INNER JOIN tblCentroCostos"
        consulta += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta += " INNER JOIN tblUnidadNegocio"
        consulta += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta += " INNER JOIN tblEmpresa"
        consulta += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta += " INNER JOIN tblEstacion"
        consulta += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta += " INNER JOIN tblDescripcion"
        consulta += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta += " INNER JOIN tblModelo"
        consulta += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta += " INNER JOIN tblMarca"
        consulta += " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta += " INNER JOIN tblTipoPropiedad"
        consulta += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        consulta += " INNER JOIN tblES"
        consulta += " on tblBien.bieIDBien = tblES.idBien"
        consulta += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consulta += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        consulta += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consulta += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        ' The fixed conditions after fol2 repeat those in cargagrid2; changing one copy without
        ' the other makes the two views disagree.
        consulta += fol2
        consulta += " and tblES.iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and ispendiente = 1 and istransito = 1"

        Dim consulta2 As String = consulta.Replace("tblBien", "tblBienBaja")
        consulta2 = consulta2.Replace("'ACTIVO'", "'DESHABILITADO'")
        consulta += " union all " + consulta2
        Dim consultatransito As String

        consultatransito = "" + " SELECT "
        consultatransito += " [Folio]"
        consultatransito += ", DATEDIFF(day,feReg," + pfFechaSQL(Date.Now) + ") as Transcurrido"
        consultatransito += " , 'ACTIVO' AS TIPO"
        consultatransito += " ,IIF(ispendiente = 0 , 'PERMISO DE SALIDA', IIF(istransito = 0, 'SALIDA DE VIGILANCIA', IIF(iscompleto = 0, 'ENTRADA DE VIGILANCIA / EN TRANSITO', IIF(NombreCC = 'PENDIENTE', 'PENDIENTE DE UBICACION','')))) as estado"
        consultatransito += " ,TipoSalida"
        consultatransito += " ,UNS.NombreUN as UN_Origen"
        consultatransito += " ,UNE.NombreUN as UN_Destino"
        consultatransito += " ,[bieF_Tag] as TAG"
        consultatransito += " ,[bieF_Placa_Anterior] as TagAnterior"
        consultatransito += " ,[NombreDescripcion] as Descripcion"
        consultatransito += " ,[NombreMarca] as Marca"
        consultatransito += " ,[NombreModelo] as Modelo"
        consultatransito += " ,[bieC_Serie] AS Serie"
        consultatransito += " , bieF_OrdenCompra as OrdenCompra"
        consultatransito += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consultatransito += " ,[funNombre_Usuario] as Nombre_Responsable"
        consultatransito += " ,[funPuesto] as Puesto_Responsable"
        consultatransito += " ,[funExtension] as Extension_REsponsable"
        consultatransito += " ,[idResponsable]"

        consultatransito += " ,[feReg]"
        consultatransito += " ,[fePendiente]"
        consultatransito += " ,[feTransito]"
        consultatransito += " ,[feCompleto]"
        consultatransito += " ,[fePermisoProv]"
        consultatransito += " FROM [tblBien]"
        consultatransito += " INNER JOIN tblTipoActivo"
        consultatransito += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consultatransito += " INNER JOIN tblClaseActivo"
        consultatransito += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consultatransito += " INNER JOIN tblArea"
        consultatransito += " on tblBien.bieF_Area = tblArea.idArea"
        consultatransito += " INNER JOIN tblPiso"
        consultatransito += " on tblBien.bieF_Piso = tblPiso.idPiso"
        consultatransito += " INNER JOIN tblEdificio"
        consultatransito += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consultatransito += " INNER JOIN tblUbicacion"
        consultatransito += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consultatransito += " INNER JOIN tblRegion"
        consultatransito += " on tblUbicacion.idRegion = tblRegion.idRegion"
        consultatransito += " INNER JOIN tblCentroCostos"
        consultatransito += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consultatransito += " INNER JOIN tblUnidadNegocio"
        consultatransito += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consultatransito += " INNER JOIN tblEmpresa"
        consultatransito += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consultatransito += " INNER JOIN tblEstacion"
        consultatransito += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consultatransito += " INNER JOIN tblDescripcion"
        consultatransito += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consultatransito += " INNER JOIN tblModelo"
        consultatransito += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consultatransito += " INNER JOIN tblMarca"
        consultatransito += " on tblMarca.idMarca = tblBien.bieF_Marca"
        consultatransito += " INNER JOIN tblTipoPropiedad"
        consultatransito += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        consultatransito += " INNER JOIN tblES"
        consultatransito += " on tblBien.bieIDBien = tblES.idBien"
        consultatransito += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consultatransito += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        consultatransito += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consultatransito += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "

        consultatransito += fol11
        consultatransito += " and tblES.iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and (ispendiente = 0 or istransito = 0)"

        Dim consultatransito2 As String = consultatransito.Replace("tblBien", "tblBienBaja")
        consultatransito2 = consultatransito2.Replace("'ACTIVO'", "'DESHABILITADO'")

        consultatransito += " union all " + consultatransito2
        ' As in cargagrid2, fol1's text is stripped from the transit half before the two halves
        ' are joined.
        consultatransito = consultatransito.Replace(fol1, "")
        consulta += " union all " + consultatransito + " order by folio desc"
        ' Folio is the first selected column here, so after binding it lands in grid column 1,
        ' where getorsfolio reads folios.
        lfCargarGrid2(consulta)
        lblTotal.Text = "Total: " + Val((dgrdBienes.RowCount - 1)).ToString

    End Sub
    ''' <summary>
    ''' Deletes any earlier export, writes the grid to a fixed path, and opens the file with the
    ''' program associated with .xls files. A delete that fails, as when the file is still open,
    ''' shows a prompt and aborts with the cursor restored.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        ' ExportToExcel writes to Flnm, so it must be set here first.
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If IO.File.Exists(Flnm) = True Then
                IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try
        ' Exports only when the grid holds a row other than the new-row placeholder. Otherwise the
        ' file stays deleted, and the error from Process.Start is ignored.
        If dgrdBienes.RowCount > 0 AndAlso Not (dgrdBienes.RowCount = 1 AndAlso dgrdBienes.Rows(0).IsNewRow) Then
            ExportToExcel(dgrdBienes)
        End If
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the grid to Flnm as an XML spreadsheet workbook, overwriting any existing file. The
    ''' workbook has three styles, one sheet named Reporte, a header row, and one row per data row,
    ''' with every cell typed as String.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim Lector As StreamWriter
        Lector = New StreamWriter(Flnm, False)

        'Inicio de Documento
        Lector.WriteLine("<?xml version=""1.0""?>")
        Lector.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        Lector.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        'Creacion de Estilos
        Lector.WriteLine("    <Styles>")
        ' hdr styles the header cells (centered, bold, top and side borders), ksg is the row
        ' style, and isi boxes each data cell with all four borders.
        Lector.WriteLine("        <Style ss:ID=""hdr"">")
        Lector.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        Lector.WriteLine("            <Borders>")
        Lector.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("            </Borders>")
        Lector.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        Lector.WriteLine("        </Style>")
        Lector.WriteLine("        <Style ss:ID=""ksg"">")
        Lector.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        Lector.WriteLine("            <Borders/>")
        Lector.WriteLine("            <Font ss:FontName=""Calibri""/>")
        Lector.WriteLine("        </Style>")
        Lector.WriteLine("        <Style ss:ID=""isi"">")
        Lector.WriteLine("            <Borders>")
        Lector.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Lector.WriteLine("            </Borders>")
        Lector.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        Lector.WriteLine("        </Style>")
        Lector.WriteLine("    </Styles>")

        'Inicio de Hoja
        Lector.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        ' Only the first five columns get the fixed width of 100; later columns take the
        ' spreadsheet's default width.
        Lector.WriteLine("        <Table>")

        'Ancho fijo de 100
        Lector.WriteLine("            <Column ss:Width=""100""/>")
        Lector.WriteLine("            <Column ss:Width=""100""/>")
        Lector.WriteLine("            <Column ss:Width=""100""/>")
        Lector.WriteLine("            <Column ss:Width=""100""/>")
        Lector.WriteLine("            <Column ss:Width=""100""/>")

        'Creacion Encabezado

        Lector.WriteLine("            <Row ss:StyleID=""ksg"">")
        ' Starting at 1 skips column 0, the hidden checkbox column, so header and data cells line
        ' up with the query's columns.
        For j As Integer = 1 To DGV.Columns.Count - 1
            ' DoEvents lets the form keep processing messages during a long export, which also
            ' means other handlers can run while the writer is open.
            Application.DoEvents()
            Lector.WriteLine("            <Cell ss:StyleID=""hdr"">")
            Lector.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(j).HeaderText)
            Lector.WriteLine("            </Cell>")
        Next
        Lector.WriteLine("            </Row>")

        'Creacion Detalle
        For i As Integer = 0 To DGV.RowCount - 2
            ' The row loop stops at RowCount - 2, leaving out the same last row the total label
            ' excludes; a grid of 11 rows writes 10.
            Application.DoEvents()
            Lector.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For k As Integer = 1 To DGV.Columns.Count - 1
                Application.DoEvents()
                Lector.WriteLine("        <Cell ss:StyleID=""isi"">")

                Try
                    ' Values are trimmed and XML-escaped so characters such as < and & keep the
                    ' file well formed. A cell whose Value is Nothing makes ToString throw, and an
                    ' empty Data element is written instead.
                    Lector.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape((DGV(k, i).Value.ToString.Trim)))
                Catch ex As Exception
                    Lector.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                Lector.WriteLine("        </Cell>")
            Next
            Lector.WriteLine("        </Row>")
        Next


        'Final del Documento
        Lector.WriteLine("        </Table>")
        Lector.WriteLine("    </Worksheet>")
        Lector.WriteLine("</Workbook>")
        ' Closing flushes the buffered text to disk; until this point the file may be incomplete.
        Lector.Close()
        Lector = Nothing
    End Sub

    ''' <summary>
    ''' Tracks the folio of the row being entered for the print button: a non-empty folio enables
    ''' the button and shows the folio in its text, while an empty one disables it. Errors, such as
    ''' a result without a Folio column or a Nothing value, are ignored and leave the button as it
    ''' was.
    ''' </summary>
    Private Sub dgrdBienes_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdBienes.RowEnter
        Try
            lastfol = dgrdBienes.Rows(e.RowIndex).Cells("Folio").Value.ToString.Trim
            If lastfol.Length > 0 Then
                btnimprimir.Enabled = True
                btnimprimir.Text = "Imprimir Folio: " + lastfol.Trim
            Else
                btnimprimir.Enabled = False
                btnimprimir.Text = "Imprimir Folio:.."
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reprints through frmFolios.reimpreime2 whatever folio the last RowEnter stored in lastfol.
    ''' </summary>
    Private Sub btnimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimir.Click
        frmFolios.reimpreime2(lastfol)
    End Sub

End Class
