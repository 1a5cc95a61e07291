Imports System.IO
Imports System.Data.SqlClient
Public Class frmUNPendientes
    ''' <summary>
    ''' Counts clicks on Label29; from the twentieth click on, TextBox1 is made visible.
    ''' </summary>
    Dim cont As Integer = 0
    ''' <summary>
    ''' Path of the export file, set by tsbExportarListado_Click before ExportToExcel opens a writer
    ''' on it; ExportToExcel has no path of its own.
    ''' </summary>
    Dim Flnm As String

#Region " Procedimientos Propios "
    ''' <summary>
    ''' Fills the upper grid with the business units of the current user that still have open
    ''' movements, then loads the detail grid with the unit filter idUNE = '-1'. Any ticks in either
    ''' grid are lost each time this runs.
    ''' </summary>
    Private Sub load()
        ' The user id comes from the stored "Usu" setting through lfidUser; an empty result shows
        ' a message and asks the form to close.
        Dim idUsr As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
        If idUsr.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Me.Close()
        End If

        Dim consulta As String = ""

        consulta += "  Select "
        consulta += "  distinct (tblUnidadNegocio.NombreUN) as NombreUN, "
        consulta += "  tblUnidadNegocio.idUnidadNegocio as id"
        consulta += "  FROM [tblUsuarios]"
        consulta += "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        consulta += "  INNER JOIN tblES on tblES.idUNE = tblUnidadNegocio.idUnidadNegocio"
        consulta += "  INNER JOIN tblBien"
        consulta += "  on tblBien.bieIdBien = idBien "
        consulta += "  INNER JOIN tblCentroCostos"
        consulta += "  on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        ' The id is put into the SQL text as a bare number. A movement counts when it is not
        ' cancelled and is either not completed, or completed while its asset's cost centre is
        ' named 'PENDIENTE'. DISTINCT gives one row per unit name and id, sorted by name.
        consulta += "  where [usuIdFunc] = " & idUsr & " and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and isCancelado=0 order by NombreUN"


        Dim chkColum1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkColum1)

        ' lfCargarGrid rebuilds every column, so the grid ends with a checkbox at index 0,
        ' NombreUN at 1 and id at 2. getors, setors and consulta read those fixed indexes.
        lfCargarGrid(consulta)

        Try
            ' Looking up "id" throws when the fill failed and the column is absent; that case is
            ' ignored so the form still opens.
            DataGridView1.Columns("id").Visible = False
        Catch ex As Exception

        End Try

        ' One row is subtracted for the grid's trailing blank new row. For example, 3 units give
        ' RowCount 4 and the label "Total UN: 3".
        lbltot.Text = "Total UN: " & Val(DataGridView1.RowCount - 1).ToString

        Dim vconsulta As String = " where idUNE = '-1' "

        ' The same filter is passed as both the destination filter and the full filter, with stage
        ' 1. Inside cargagrid, the origin part turns it into idUNS = '-1'.
        cargagrid(vconsulta, vconsulta, 1)


    End Sub
    Private Sub frmUNPendientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        load()
    End Sub
    ''' <summary>
    ''' Runs a SELECT on the connection from pfAbrirConexionEx and binds table "BienCon" to the unit
    ''' grid. If Fill throws, the message is shown and the grid keeps its previous columns and rows.
    ''' The adapter is disposed in every case.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)

        Dim strsql As String

        strsql = consulta


        Dim Conn As SqlConnection
        Dim Da As SqlDataAdapter
        Dim ds As DataSet

        Conn = pfAbrirConexionEx()

        Da = New SqlDataAdapter(strsql, Conn)
        ds = New DataSet()

        Try
            Da.Fill(ds, "BienCon")
            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.Columns.Clear()
            Dim chkColum1 As New DataGridViewCheckBoxColumn()

            ' The checkbox column is added before binding, so it stays at index 0 and the bound
            ' columns follow it.
            DataGridView1.Columns.Add(chkColum1)
            DataGridView1.DataSource = ds.Tables("BienCon")
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same as lfCargarGrid but for the detail grid, and it also sets the total label. With the
    ''' columns from cargagrid, index 0 is the checkbox, 1 is Folio and 4 is estado.
    ''' </summary>
    Public Sub lfCargarGrid2(ByVal consulta As String)

        Dim strsql As String

        strsql = consulta


        Dim Conn As SqlConnection
        Dim Da As SqlDataAdapter
        Dim ds As DataSet

        Conn = pfAbrirConexionEx()

        Da = New SqlDataAdapter(strsql, Conn)
        ds = New DataSet()

        Try
            Da.Fill(ds, "BienCon")
            dgrdBienes.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            dgrdBienes.Columns.Clear()
            Dim chkColum1 As New DataGridViewCheckBoxColumn()

            dgrdBienes.Columns.Add(chkColum1)
            dgrdBienes.DataSource = ds.Tables("BienCon")
            dgrdBienes.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Da.Dispose()
        End Try
        ' As in load, one row is subtracted for the blank new row at the end.
        lblTotal.Text = "Total: " & Val(dgrdBienes.RowCount - 1).ToString
    End Sub


    ''' <summary>
    ''' Returns a WHERE fragment built from the ticked units, or the text "Error" when none is
    ''' ticked. First the current cell is moved through every row, which commits a checkbox edit
    ''' still pending in the grid.
    ''' </summary>
    Private Function getors() As String
        Dim i As Integer = 0
        Try

            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next

        Catch ex As Exception
        End Try

        Dim j As Integer = 0
        Dim consulta As String
        consulta = " where (idUNE = '"
        Dim seleccionados As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            ' The id is read from column 2. The first ticked unit adds only an idUNE test; each
            ' later one adds both idUNE and idUNS tests. For example, ticked ids 5 and 7 give "
            ' where (idUNE = '5' or idUNE = '7' or idUNS = '7' ) and iscompleto = 0".
            If DataGridView1(0, i).Value = True Then
                seleccionados = 1
                If j = 0 Then
                    consulta = consulta & DataGridView1(2, i).Value.ToString & "'"
                Else
                    consulta = consulta & " or idUNE = '" & DataGridView1(2, i).Value.ToString & "' or idUNS = '" & DataGridView1(2, i).Value.ToString & "'"
                End If
                j = j + 1
            End If
        Next
        consulta = consulta & ""
        If seleccionados = 1 Then
            Return consulta & " ) and iscompleto = 0"
        Else
            Return "Error"
        End If
    End Function
    ''' <summary>
    ''' Moves each ticked detail row one stage forward in tblES. For each row it writes a flag,
    ''' today's date and a signature. The stage is chosen per row from the estado text in column 4;
    ''' the cual argument is overwritten, so callers' values do not select it. Callers ignore the
    ''' returned text.
    ''' </summary>
    Private Function getorsfolio2(ByVal cual As Integer) As String
        Dim i As Integer = 0
        Try

            For i = 0 To dgrdBienes.Rows.Count - 1
                ' Mono adds a blank row when the new row is made current: the last tick is committed with EndEdit instead.
                If dgrdBienes.Rows(i).IsNewRow Then dgrdBienes.EndEdit() : Continue For
                dgrdBienes.ClearSelection()
                dgrdBienes.CurrentCell = dgrdBienes.Rows(i).Cells(0)
                dgrdBienes.Rows(i).Selected = True
            Next

        Catch ex As Exception
        End Try

        Dim j As Integer = 0
        Dim consulta As String
        consulta = " where (Folio = '"
        Dim seleccionados As Integer = 0
        Dim tipo As String
        For i = 0 To dgrdBienes.Rows.Count - 1
            ' Convert.ToString turns a missing value into an empty string, so a blank estado falls
            ' through to stage 1 instead of throwing.
            tipo = Convert.ToString(dgrdBienes(4, i).Value)
            ' Rows whose estado mentions UBICACION ("PENDIENTE DE UBICACION EJECUTIVO") are never
            ' updated here, even when ticked.
            If Not tipo.Contains("UBICACION") AndAlso dgrdBienes(0, i).Value = True Then
                seleccionados = 1
                Dim md5 As New cMd5Hash
                Dim IDENT As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
                ' The signature is the user id, an underscore, and the hash from Md5FromString.
                ' The hash is taken over user id, folio and "_Vige". For example, user 12 and
                ' folio 345 hash "12_345_Vige" and store "12_" followed by that hash.
                Dim FIRM As String = md5.Md5FromString(IDENT & "_" & dgrdBienes(1, i).Value.ToString & "_Vige")
                FIRM = IDENT & "_" & FIRM

                Dim actualizaastr As String

                ' The estado labels from cargagrid map as follows. "AUTORIZACION DE ENTRADA
                ' GERENTE" gives 3. "SALIDA DE VIGILANCIA EJECUTIVO" gives 2. "AUTORIZACION DE
                ' SALIDA GERENTE" or an empty label gives 1. ENTRADA is tested first.
                If tipo.Contains("ENTRADA") Then
                    cual = 3
                ElseIf tipo.Contains("VIGILANCIA") Then
                    cual = 2
                Else
                    cual = 1
                End If

                ' Stage 1 sets ispendiente, fePendiente and firmapen. Stages 2 and 3 replace the
                ' statement: stage 2 with istransito, feTransito and firmavigs, stage 3 with
                ' iscompleto, feCompleto and firmavige.
                actualizaastr = "update tblES set ispendiente=1, fePendiente =" & pfFechaSQL(Date.Now()) & ",firmapen='" & FIRM & "' where Folio=" & dgrdBienes(1, i).Value.ToString

                ' The wait cursor stays set after this method returns; each caller sets it back to
                ' Default later.
                Me.Cursor = Cursors.WaitCursor

                If cual = 2 Then
                    actualizaastr = "update tblES set istransito=1,feTransito=" & pfFechaSQL(Date.Now()) & ",firmavigs='" & FIRM & "' where Folio=" & dgrdBienes(1, i).Value.ToString
                End If

                If cual = 3 Then
                    actualizaastr = "update tblES set iscompleto=1,feCompleto=" & pfFechaSQL(Date.Now()) & ",firmavige='" & FIRM & "' where Folio=" & dgrdBienes(1, i).Value.ToString
                End If

                actualizaastr = pfExecQuery(actualizaastr, Nothing)

                j = j + 1
            End If
        Next
        consulta = consulta & ""
        ' The count includes every row sent to pfExecQuery, and the message appears even when the
        ' count is zero.
        MessageBox.Show("Se acualizaron correctamente " & j & " registros")
        If seleccionados = 1 Then
            Return consulta & " ) and iscompleto = 0"
        Else
            Return "Error"
        End If
    End Function

    ''' <summary>
    ''' Builds a Folio filter from the ticked detail rows after committing pending ticks in the same
    ''' way as getors. For example, folios 10 and 11 give " where (Folio = '10' or Folio = '11' )
    ''' and iscompleto = 0". It returns "Error" when nothing is ticked.
    ''' </summary>
    Private Function getorsfolio() As String
        Dim i As Integer = 0
        Try

            For i = 0 To dgrdBienes.Rows.Count - 1
                If dgrdBienes.Rows(i).IsNewRow Then dgrdBienes.EndEdit() : Continue For
                dgrdBienes.ClearSelection()
                dgrdBienes.CurrentCell = dgrdBienes.Rows(i).Cells(0)
                dgrdBienes.Rows(i).Selected = True
            Next

        Catch ex As Exception
        End Try

        Dim j As Integer = 0
        Dim consulta As String
        consulta = " where (Folio = '"
        Dim seleccionados As Integer = 0
        For i = 0 To dgrdBienes.Rows.Count - 1
            If dgrdBienes(0, i).Value = True Then
                seleccionados = 1
                If j = 0 Then
                    consulta = consulta & dgrdBienes(1, i).Value.ToString & "'"
                Else
                    consulta = consulta & " or Folio = '" & dgrdBienes(1, i).Value.ToString & "'"
                End If
                j = j + 1
            End If
        Next
        consulta = consulta & ""
        If seleccionados = 1 Then
            Return consulta & " ) and iscompleto = 0"
        Else
            Return "Error"
        End If
    End Function

    ''' <summary>
    ''' Ticks the units listed in the user's unpermiso text in tblFuncionarios, which is read
    ''' through getdato. It adds ticks but never clears existing ones.
    ''' </summary>
    Private Sub setors()
        Dim idUsr As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
        Dim ors As String = getdato("select unpermiso from tblFuncionarios where funId = " & idUsr, "unpermiso")

        Dim i As Integer = 0

        Try
            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next

        Catch ex As Exception
        End Try

        For i = 0 To DataGridView1.Rows.Count - 1
            ' The unit name is trimmed, upper-cased and wrapped in single quotes before the
            ' search. With the quotes, "'NORTE'" is not found inside "'NORTE ESTE'", so one name
            ' cannot match as part of another.
            Dim buscar As String = "'" & DataGridView1(1, i).Value.ToString.Trim.ToUpper & "'"
            ' Units are stored as frmUNS saves them, in mixed case; compared without case.
            If ors.ToUpper().Contains(buscar) Then
                DataGridView1(0, i).Value = True
            End If
        Next

    End Sub

#End Region

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Saves the getors result under the "UNPermisos" setting. When no unit is ticked, the
        ' saved value is the text "Error".
        SaveSetting("ControldeActivos", "General", "UNPermisos", getors)
        MessageBox.Show("Unidades seleccionadas para reportes")
        Me.Close()

    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show("Seleccion Cancelada")
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets every unit row's checkbox to match CheckBox1; a row that rejects the value is skipped.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim i As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            Try
                DataGridView1(0, i).Value = CheckBox1.Checked
            Catch ex As Exception

            End Try

        Next
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setors()
    End Sub

    ''' <summary>
    ''' setors runs on the first tick, and the timer is then disabled so the ticks are applied only
    ''' once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        setors()
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' After the user confirms, the ticked detail rows are advanced, the unit grid is reloaded, and
    ''' frmacceso.pendientes is called. Although 3 is passed, each row's own estado decides its
    ''' stage inside getorsfolio2.
    ''' </summary>
    Private Sub btnentrada_Click(sender As Object, e As EventArgs) Handles btnentrada.Click
        If MessageBox.Show("Desea generar las entradas de los seleccionados?.", "Tortebex-Track", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If


        getorsfolio2(3)
        Me.Cursor = Cursors.WaitCursor

        Dim idUsr As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
        If idUsr.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Me.Close()
        End If

        Dim consulta As String

        consulta = ""
        consulta += "  Select "
        consulta += "  distinct (tblUnidadNegocio.NombreUN),"
        consulta += "  tblUnidadNegocio.idUnidadNegocio as id"
        consulta += "  FROM [tblUsuarios]"
        consulta += "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        consulta += "  INNER JOIN tblES on tblES.idUNE = tblUnidadNegocio.idUnidadNegocio"
        consulta += "  where [usuIdFunc] = " & idUsr & " and isCompleto = 0"

        Dim chkColum1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkColum1)

        lfCargarGrid(consulta)

        Try
            DataGridView1.Columns("id").Visible = False
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

        ' load rebuilds the unit grid and resets the detail grid, so the user must tick units and
        ' run the query again to see the results.
        load()
        frmacceso.pendientes()
    End Sub

    Private Sub Label29_Click(sender As Object, e As EventArgs) Handles Label29.Click
        cont = cont + 1
        If cont >= 20 Then
            TextBox1.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Reloads the detail grid for the ticked units and the option in txtopcion. The option text
    ''' must be longer than two characters. Pending ticks are committed first by moving the current
    ''' cell through every row.
    ''' </summary>
    Private Sub consulta()
        If txtopcion.Text.Length <= 2 Then
            MessageBox.Show("Seleccione opción de consulta")
            Exit Sub
        End If

        Dim i As Integer = 0
        Try

            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next

        Catch ex As Exception
        End Try

        Dim j As Integer = 0
        Dim consulta As String
        Dim consultatot As String
        ' Two filters are built from the ticked unit ids in column 2. The first tests only the
        ' destination unit. The second also requires the asset's cost-centre unit to be that same
        ' unit. For ids 5 and 7 it gives " where ((idUNE = '5' and
        ' tblUnidadNegocio.idUnidadNegocio = '5') or (idUNE = '7' and
        ' tblUnidadNegocio.idUnidadNegocio = '7'))".
        consulta = " where (idUNE = '"
        consultatot = " where ((idUNE = '"
        Dim seleccionados As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1(0, i).Value = True Then
                seleccionados = 1
                If j = 0 Then
                    consulta = consulta & DataGridView1(2, i).Value.ToString & "'"
                    consultatot = consultatot & DataGridView1(2, i).Value.ToString & "' and tblUnidadNegocio.idUnidadNegocio = '" & DataGridView1(2, i).Value.ToString & "')"
                Else
                    consulta = consulta & " or idUNE = '" & DataGridView1(2, i).Value.ToString & "'"
                    consultatot = consultatot & " or (idUNE = '" & DataGridView1(2, i).Value.ToString & "' and tblUnidadNegocio.idUnidadNegocio = '" & DataGridView1(2, i).Value.ToString & "')"
                End If
                j = j + 1
            End If
        Next
        consulta = consulta & ""
        consulta = consulta & ")"

        consultatot = consultatot & ")"
        Me.Cursor = Cursors.WaitCursor
        ' An option containing VIGILANCIA gives stage 1 and SALIDA gives stage 2; anything else
        ' gives stage 3. VIGILANCIA is tested first, so a text containing both words gets stage 1.
        If txtopcion.Text.Contains("VIGILANCIA") Then
            cargagrid(consulta, consultatot, 1)
        ElseIf txtopcion.Text.Contains("SALIDA") Then
            cargagrid(consulta, consultatot, 2)
        Else
            cargagrid(consulta, consultatot, 3)
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        consulta()
    End Sub
    ''' <summary>
    ''' Builds and shows a two-part UNION ALL. fol2 filters the first part, which lists movements
    ''' arriving at the ticked units at stage cual. The second part takes fol with idUNE changed to
    ''' idUNS and lists movements leaving those units that have not yet passed the vigilance exit.
    ''' Both parts must keep the same columns in the same order for the union. A movement matching
    ''' both parts is listed twice, because UNION ALL keeps duplicates.
    ''' </summary>
    Private Sub cargagrid(ByVal fol As String, ByVal fol2 As String, ByVal cual As Integer)

        Dim fols As String = fol.Replace("idUNE", "idUNS")
        Dim folsort As String = fol.Replace("idUNE", "tblUnidadNegocio.idUnidadNegocio")
        ' folsort is fol with the unit column changed to the cost-centre unit and "where" changed
        ' to "and"; it is removed from the second query text further down.
        folsort = folsort.Replace("where", "and")
        Dim strsqlfin As String
        Dim strsql As String
        Dim strsql2 As String


        strsql = ""
        strsql += " SELECT "
        strsql += " [Folio]"
        ' Days from registration until today, using the date as formatted by pfFechaSQL. For
        ' example, a movement registered three days ago shows 3.
        strsql += ", DATEDIFF(day,feReg," & pfFechaSQL(Date.Now()) & ") as Transcurrido"
        strsql += " , 'ACTIVO' AS TIPO"
        ' In this part the label is "AUTORIZACION DE ENTRADA GERENTE" while iscompleto is 0,
        ' otherwise "PENDIENTE DE UBICACION EJECUTIVO" when the cost centre is 'PENDIENTE'.
        ' getorsfolio2 later maps these labels to stage 3 or skips the row.
        strsql += " ,IIF(iscompleto = 0, 'AUTORIZACION DE ENTRADA GERENTE', IIF(NombreCC = 'PENDIENTE', 'PENDIENTE DE UBICACION EJECUTIVO','')) as estado"
        strsql += " ,TipoSalida"
        strsql += " ,UNS.NombreUN as UN_Origen"
        strsql += " ,UNE.NombreUN as UN_Destino"
        strsql += " ,[bieF_Tag] as TAG"
        strsql += " ,[bieF_Placa_Anterior] as TagAnterior"
        strsql += " ,[NombreDescripcion] as Descripcion"
        strsql += " ,[NombreMarca] as Marca"
        strsql += " ,[NombreModelo] as Modelo"
        strsql += " ,[bieC_Serie] AS Serie"
        strsql += " , bieF_OrdenCompra as OrdenCompra"
        strsql += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        strsql += " ,[funNombre_Usuario] as Nombre_Responsable"
        strsql += " ,[funPuesto] as Puesto_Responsable"
        strsql += " ,[funExtension] as Extension_REsponsable"
        strsql += " ,[idResponsable]"
        strsql += " ,[feReg]"
        strsql += " ,[fePendiente]"
        strsql += " ,[feTransito]"
        strsql += " ,[feCompleto]"
        strsql += " ,[fePermisoProv]"
        strsql += " FROM [tblBien]"
        strsql += " INNER JOIN tblTipoActivo"
        strsql += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        strsql += " INNER JOIN tblClaseActivo"
        strsql += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        strsql += " INNER JOIN tblArea"
        strsql += " on tblBien.bieF_Area = tblArea.idArea"
        strsql += " INNER JOIN tblPiso"
        strsql += " on tblBien.bieF_Piso = tblPiso.idPiso"
        strsql += " INNER JOIN tblEdificio"
        strsql += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        strsql += " INNER JOIN tblUbicacion"
        strsql += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        strsql += " INNER JOIN tblRegion"
        strsql += " on tblUbicacion.idRegion = tblRegion.idRegion"
        strsql += " INNER JOIN tblCentroCostos"
        strsql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        strsql += " INNER JOIN tblUnidadNegocio"
        strsql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        strsql += " INNER JOIN tblEmpresa"
        strsql += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        strsql += " INNER JOIN tblEstacion"
        strsql += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        strsql += " INNER JOIN tblDescripcion"
        strsql += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        strsql += " INNER JOIN tblModelo"
        strsql += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        strsql += " INNER JOIN tblMarca"
        strsql += " on tblMarca.idMarca = tblBien.bieF_Marca"
        strsql += " INNER JOIN tblTipoPropiedad"
        strsql += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        strsql += " INNER JOIN tblES"
        strsql += " on tblBien.bieIDBien = tblES.idBien"
        strsql += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        strsql += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        strsql += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        strsql += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        strsql += fol2
        ' The BAJA option adds the same query over tblBienBaja, labelled 'DESHABILITADO', and
        ' disables the entry button.
        If txtopcion.Text.Contains("BAJA") Then
            If cual = 1 Then
                strsql += " and iscancelado = 0 and ispendiente = 0 and deshabilita =1  and deshabilita =0"
            End If
            If cual = 2 Then
                strsql += " and iscancelado = 0 and ispendiente = 1 and istransito = 0 and deshabilita =1  and deshabilita =0"
            End If
            If cual = 3 Then
                strsql += " and iscancelado = 0 and ispendiente = 1 and istransito = 1 and iscompleto=0 and deshabilita =1  and deshabilita =0"
            End If
            btnentrada.Enabled = False

            ' Replacing "tblBien" also renames every tblBien column prefix, so the copied query
            ' reads consistently from tblBienBaja. The copy includes the stage filter just
            ' appended.
            Dim strsql2orginio As String = strsql.Replace("tblBien", "tblBienBaja")
            strsql2orginio = strsql2orginio.Replace("'ACTIVO'", "'DESHABILITADO'")

            strsql += " union all " & strsql2orginio
        Else
            ' Stage 1 keeps rows with neither ispendiente nor istransito set. Stage 2 keeps rows
            ' with ispendiente set but not istransito, and stage 3 keeps rows with both set. All
            ' three also require deshabilita = 0.
            If cual = 1 Then
                strsql += " and iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and ispendiente = 0 and istransito = 0"
            End If
            If cual = 2 Then
                strsql += " and iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and ispendiente = 1 and istransito = 0"
            End If
            If cual = 3 Then
                strsql += " and iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and ispendiente = 1 and istransito = 1"
            End If
            btnentrada.Enabled = True
        End If
        strsql2 = ""

        strsql2 += " SELECT "
        strsql2 += " [Folio]"
        strsql2 += ", DATEDIFF(day,feReg," & pfFechaSQL(Date.Now()) & ") as Transcurrido"
        strsql2 += " , 'ACTIVO' AS TIPO"
        ' The labels cascade by the first unset flag: ispendiente, then istransito, then
        ' iscompleto, then a 'PENDIENTE' cost centre. For example, ispendiente = 1 and istransito
        ' = 0 gives "SALIDA DE VIGILANCIA EJECUTIVO", which getorsfolio2 treats as stage 2.
        strsql2 += " ,IIF(ispendiente = 0 , 'AUTORIZACION DE SALIDA GERENTE', IIF(istransito = 0, 'SALIDA DE VIGILANCIA EJECUTIVO', IIF(iscompleto = 0, 'AUTORIZACION DE ENTRADA GERENTE', IIF(NombreCC = 'PENDIENTE', 'PENDIENTE DE UBICACION EJECUTIVO','')))) as estado"
        strsql2 += " ,TipoSalida"
        strsql2 += " ,UNS.NombreUN as UN_Origen"
        strsql2 += " ,UNE.NombreUN as UN_Destino"
        strsql2 += " ,[bieF_Tag] as TAG"
        strsql2 += " ,[bieF_Placa_Anterior] as TagAnterior"
        strsql2 += " ,[NombreDescripcion] as Descripcion"
        strsql2 += " ,[NombreMarca] as Marca"
        strsql2 += " ,[NombreModelo] as Modelo"
        strsql2 += " ,[bieC_Serie] AS Serie"
        strsql2 += " , bieF_OrdenCompra as OrdenCompra"
        strsql2 += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        strsql2 += " ,[funNombre_Usuario] as Nombre_Responsable"
        strsql2 += " ,[funPuesto] as Puesto_Responsable"
        strsql2 += " ,[funExtension] as Extension_REsponsable"
        strsql2 += " ,[idResponsable]"
        strsql2 += " ,[feReg]"
        strsql2 += " ,[fePendiente]"
        strsql2 += " ,[feTransito]"
        strsql2 += " ,[feCompleto]"
        strsql2 += " ,[fePermisoProv]"
        strsql2 += " FROM [tblBien]"
        strsql2 += " INNER JOIN tblTipoActivo"
        strsql2 += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        strsql2 += " INNER JOIN tblClaseActivo"
        strsql2 += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        strsql2 += " INNER JOIN tblArea"
        strsql2 += " on tblBien.bieF_Area = tblArea.idArea"
        strsql2 += " INNER JOIN tblPiso"
        strsql2 += " on tblBien.bieF_Piso = tblPiso.idPiso"
        strsql2 += " INNER JOIN tblEdificio"
        strsql2 += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        strsql2 += " INNER JOIN tblUbicacion"
        strsql2 += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        strsql2 += " INNER JOIN tblRegion"
        strsql2 += " on tblUbicacion.idRegion = tblRegion.idRegion"
        strsql2 += " INNER JOIN tblCentroCostos"
        strsql2 += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        strsql2 += " INNER JOIN tblUnidadNegocio"
        strsql2 += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        strsql2 += " INNER JOIN tblEmpresa"
        strsql2 += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        strsql2 += " INNER JOIN tblEstacion"
        strsql2 += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        strsql2 += " INNER JOIN tblDescripcion"
        strsql2 += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        strsql2 += " INNER JOIN tblModelo"
        strsql2 += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        strsql2 += " INNER JOIN tblMarca"
        strsql2 += " on tblMarca.idMarca = tblBien.bieF_Marca"
        strsql2 += " INNER JOIN tblTipoPropiedad"
        strsql2 += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        strsql2 += " INNER JOIN tblES"
        strsql2 += " on tblBien.bieIDBien = tblES.idBien"
        strsql2 += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        strsql2 += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        strsql2 += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        strsql2 += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        strsql2 += fols


        If txtopcion.Text.Contains("BAJA") Then
            ' In both branches the origin part keeps only movements where ispendiente or
            ' istransito is still 0. Once a movement has passed the vigilance exit, only the
            ' destination part can show it.
            strsql2 += " and iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =1  and (ispendiente = 0 or istransito = 0)"
            btnentrada.Enabled = False

            Dim strsql2orginio As String = strsql2.Replace("tblBien", "tblBienBaja")
            strsql2orginio = strsql2orginio.Replace("'ACTIVO'", "'DESHABILITADO'")

            strsql2 += " union all " & strsql2orginio
        Else
            strsql2 += " and iscancelado = 0 and ((iscompleto =0) or (iscompleto=1 and NombreCC='PENDIENTE')) and deshabilita =0  and (ispendiente = 0 or istransito = 0)"
            btnentrada.Enabled = True
        End If

        strsql2 = strsql2.Replace(folsort, "")
        ' ORDER BY applies to the whole union, so rows from both parts are mixed by descending
        ' folio.
        strsqlfin = strsql & " union all " & strsql2 & " order by folio desc"

        lfCargarGrid2(strsqlfin)
        ' lfCargarGrid2 sets this label too; it is set again here with the same value.
        lblTotal.Text = "Total: " & Val(dgrdBienes.RowCount - 1).ToString


    End Sub

    ''' <summary>
    ''' Sets every detail row's checkbox to match CheckBox2, under a wait cursor; a row that rejects
    ''' the value is skipped.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer = 0
        For i = 0 To dgrdBienes.Rows.Count - 1
            Try
                dgrdBienes(0, i).Value = CheckBox2.Checked
            Catch ex As Exception

            End Try

        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the detail grid to a fixed file and opens it. The old file is deleted first; if the
    ''' delete fails, usually because the file is still open elsewhere, the export stops with a
    ''' message.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor

        Flnm = "C:\ControlActivos\CONSULTA.xls"

        Try
            If File.Exists(Flnm) Then
                File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The export only runs when at least one real data row exists. A grid whose only row is
        ' the blank new row writes nothing; the open attempt below then fails and the error is
        ' ignored.
        If dgrdBienes.RowCount > 0 AndAlso Not (dgrdBienes.RowCount = 1 AndAlso dgrdBienes.Rows(0).IsNewRow) Then
            ExportToExcel(dgrdBienes)
        End If

        Try
            ' Process.Start opens the file with whatever application the system associates with
            ' .xls.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the grid as an XML spreadsheet with string-typed cells. Three styles are defined:
    ''' "hdr" for headers, "ksg" for rows and "isi" for bordered data cells. Only the first five
    ''' columns get a fixed width of 100.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As System.Windows.Forms.DataGridView)

        Dim writer As StreamWriter = New StreamWriter(Flnm, False)

        writer.WriteLine("<?xml version=""1.0""?>")
        writer.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        writer.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        writer.WriteLine("    <Styles>")
        writer.WriteLine("        <Style ss:ID=""hdr"">")
        writer.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        writer.WriteLine("            <Borders>")
        writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("            </Borders>")
        writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        writer.WriteLine("        </Style>")
        writer.WriteLine("        <Style ss:ID=""ksg"">")
        writer.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        writer.WriteLine("            <Borders/>")
        writer.WriteLine("            <Font ss:FontName=""Calibri""/>")
        writer.WriteLine("        </Style>")
        writer.WriteLine("        <Style ss:ID=""isi"">")
        writer.WriteLine("            <Borders>")
        writer.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("            </Borders>")
        writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        writer.WriteLine("        </Style>")
        writer.WriteLine("    </Styles>")
        writer.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        writer.WriteLine("        <Table>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Row ss:StyleID=""ksg"">")

        ' Column 0 is the checkbox, so both the header loop and the cell loop start at index 1.
        For i As Integer = 1 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint and handle input between cells during a long export.
            System.Windows.Forms.Application.DoEvents()
            writer.WriteLine("            <Cell ss:StyleID=""hdr"">")
            writer.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)
            writer.WriteLine("            </Cell>")
        Next

        writer.WriteLine("            </Row>")

        ' Stopping at RowCount - 2 leaves out the trailing blank new row.
        For j As Integer = 0 To DGV.RowCount - 2
            System.Windows.Forms.Application.DoEvents()
            writer.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For i As Integer = 1 To DGV.Columns.Count - 1
                System.Windows.Forms.Application.DoEvents()
                writer.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' Values are trimmed and escaped for XML. A missing value makes ToString
                    ' throw, and an empty cell is written instead.
                    writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(i, j).Value.ToString.Trim))
                Catch ex As Exception
                    writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try


                writer.WriteLine("        </Cell>")
            Next

            writer.WriteLine("        </Row>")
        Next

        writer.WriteLine("        </Table>")
        writer.WriteLine("    </Worksheet>")
        writer.WriteLine("</Workbook>")

        writer.Close()
        writer = Nothing

    End Sub

    ''' <summary>
    ''' Same flow as btnentrada. The 1 passed to getorsfolio2 is replaced per row by the stage read
    ''' from each row's estado.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If MessageBox.Show("Desea generar las entradas de los seleccionados?.", "Tortebex-Track", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If


        getorsfolio2(1)
        Me.Cursor = Cursors.WaitCursor

        Dim idUsr As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
        If idUsr.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Me.Close()
        End If

        Dim consulta As String

        consulta = ""
        consulta += "  Select "
        consulta += "  distinct (tblUnidadNegocio.NombreUN),"
        consulta += "  tblUnidadNegocio.idUnidadNegocio as id"
        consulta += "  FROM [tblUsuarios]"
        consulta += "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        consulta += "  INNER JOIN tblES on tblES.idUNE = tblUnidadNegocio.idUnidadNegocio"
        consulta += "  where [usuIdFunc] = " & idUsr & " and isCompleto = 0"

        Dim chkColum1 As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(chkColum1)

        lfCargarGrid(consulta)

        Try
            DataGridView1.Columns("id").Visible = False
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

        load()
        frmacceso.pendientes()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

    End Sub

    Private Sub txtopcion_Click(sender As Object, e As EventArgs) Handles txtopcion.Click

    End Sub

    ''' <summary>
    ''' Advances the ticked detail rows and then reruns consulta with the current unit ticks and
    ''' option, instead of calling load. This keeps the unit selection and shows the updated detail
    ''' rows before calling frmacceso.pendientes.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If MessageBox.Show("Desea generar los movimientos de los seleccionados?.", "Tortebex-Track", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        getorsfolio2(2)
        Me.Cursor = Cursors.WaitCursor

        Dim idUsr As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
        If idUsr.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Me.Close()
        End If

        consulta()

        Me.Cursor = Cursors.Default

        frmacceso.pendientes()

    End Sub
End Class
