' Windows form that cancels an exit folio of assets: the user types a folio number, the grid fills
' with that folio's assets from both tblBien and tblbienbaja, and a cancellation sets iscancelado
' on the folio's tblES rows. Loading goes from consultacancel (or consultalimpia afterwards) into
' lfCargarGrid, which puts a checkbox column at index 0 before the query columns, so cancelar
' finds the asset id at column 1 and the business unit at column 7. cancelar joins the grid's
' asset ids into one OR-ed tblES update for the folio. It may first restore assets from
' tblBienBaja, then moves the same assets to the unit's PENDIENTE cost centre. cancelar2 cancels
' the whole folio at once and calls enviacancel, which mails an HTML table of its assets to users
' of the origin unit. Every folio reaches SQL through folioNumerico, so text that is not a whole
' number becomes folio 0.
Imports System.Data.SqlClient


Public Class frmCancelarFolios
    ''' <summary>
    ''' Set once per form instance from the Usu value that GetSetting reads under
    ''' ControldeActivos/General (empty default), passed through lfidUser. The result is
    ''' concatenated unquoted into the idRespC assignment of both cancellation updates.
    ''' </summary>
    Private idfunc As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
    ''' <summary>
    ''' Counts every change of CheckBox1 over the form's life, including resets made by the
    ''' cancellation methods when they change its state; from the fifteenth change on, TextBox2 is
    ''' shown.
    ''' </summary>
    Dim contador As Integer = 0
    Private Sub frmCancelarFolios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Dim mMisEstacionesUNE As New Collection

    End Sub


    ''' <summary>
    ''' Reloads the grid with the columns of consultacancel minus TipoSalida, filtered to Folio -1
    ''' and to rows not cancelled, completed or in transit. The cancellation methods call it to
    ''' replace the folio they just processed.
    ''' </summary>
    Private Sub consultalimpia()
        Dim consulta As String = ""

        'CONSULTA PARA TRAER TODO LO DEL GRID PARA CANCELAR --MODO MOSTRAR
        consulta += " SELECT "
        consulta += " [bieIdBien]"
        consulta += " ,[bieC_Serie] AS Serie"
        consulta += " ,[bieF_Tag] as TAG"
        consulta += " ,[NombreDescripcion]"
        consulta += " ,[NombreModelo]"
        consulta += " ,[NombreMarca]"
        consulta += " ,idUNS"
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
        consulta += " where Folio = -1 and iscancelado =0 and iscompleto =0 and istransito =0"

        lfCargarGrid(consulta, Grid)


    End Sub


    ''' <summary>
    ''' Loads the typed folio's assets whose movement row is not yet cancelled, adding the exit type
    ''' name. Because every join is inner, an asset appears only when all its linked catalogue rows
    ''' exist.
    ''' </summary>
    Private Sub consultacancel()
        Dim consulta As String = ""

        'CONSULTA PARA TRAER TODO LO DEL GRID PARA CANCELAR --MODO MOSTRAR
        consulta += " SELECT "
        consulta += " [bieIdBien]"
        consulta += " ,[bieC_Serie] AS Serie"
        consulta += " ,[bieF_Tag] as TAG"
        consulta += " ,[NombreDescripcion]"
        consulta += " ,[NombreModelo]"
        consulta += " ,[NombreMarca]"
        consulta += " ,idUNS"
        consulta += ",TipoSalida"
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
        consulta += " INNER JOIN tblTipoSalida"
        consulta += " on tblTipoSalida.idTipoSalida = tblES.idTipoSalida"
        consulta += " where Folio = " + folioNumerico(txtFolios.Text) + "  and iscancelado =0"


        ' The right-hand consulta is read before the concatenation, so the second half is a copy
        ' of the single SELECT. String.Replace is case-sensitive: it swaps the table name in FROM
        ' and in the join conditions but leaves the column bieIdBien alone. Both halves keep the
        ' same column list, as UNION ALL needs.
        consulta += " UNION ALL " + consulta.Replace("tblBien", "tblbienbaja")

        lfCargarGrid(consulta, Grid)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Only an empty box is refused; text such as spaces or letters passes here and becomes
        ' folio 0 in folioNumerico.
        If txtFolios.Text.Length > 0 Then
            consultacancel() 'traer todos los bienes del folio
        Else
            MessageBox.Show("Ingrese el folio de consulta")
        End If
    End Sub

    ''' <summary>
    ''' Fills a DataSet table named BienCon from the query and rebinds dg to it, with an unbound
    ''' checkbox column added before the bound ones. cancelar and CheckBox1_CheckedChanged index
    ''' cells by position, so the checkbox column must stay the first one added.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String, ByVal dg As DataGridView)

        Dim cConsulta As String = consulta

        Dim cn As SqlClient.SqlConnection = pfAbrirConexionEx()
        Dim da As SqlDataAdapter = New SqlDataAdapter(cConsulta, cn)
        Dim dst As New DataSet
        Try

            da.Fill(dst, "BienCon")
            dg.Columns.Clear()
            ' Added before binding, the checkbox takes index 0 and shifts every query column by
            ' one: bieIdBien lands at 1, idUNS at 7 and TipoSalida at 8.
            Dim botoneliminar As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
            dg.Columns.Add(botoneliminar)
            dg.DataSource = dst.Tables("BienCon")
            Grid.Columns(0).Visible = False
        Catch ex As Exception
            ' If Fill throws, the columns are never cleared and the grid keeps whatever it showed
            ' before.
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()


        End Try
        ' Hiding by name has its own empty Catch, so a result without these columns, for example
        ' after a failed fill, leaves the grid as it is with no error.
        Try
            Grid.Columns("bieIdBien").Visible = False
            Grid.Columns("iduns").Visible = False
        Catch
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim consulta As String = ""

        'CONSULTA PARA TRAER TODO LO DEL GRID PARA CANCELAR --MODO MOSTRAR
        consulta += " SELECT "
        consulta += " [bieIdBien]"
        consulta += " ,[bieC_Serie] AS Serie"
        consulta += " ,[bieF_Tag] as TAG"
        consulta += " ,[NombreDescripcion]"
        consulta += " ,[NombreModelo]"
        consulta += " ,[NombreMarca]"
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

    End Sub
    Private Sub quitades(cual As Integer)

        Try

        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Cancels the shown folio for the assets in the grid. It looks up the PENDIENTE cost centre
    ''' and walks the current cell over the asset rows. It then builds two OR-ed statements from the
    ''' row ids, runs the tblES cancellation and then the tblBien cost-centre move, and reloads the
    ''' grid. A failure in either lookup ends the method with a message before anything is written.
    ''' </summary>
    Private Sub cancelar()
        Dim contando As Integer = 0
        ' The tblES statement is left open after idBien = ; the loop appends ids, and the folio
        ' condition closes it. The detail text is trimmed and upper-cased, with each single quote
        ' doubled so it stays one SQL string literal.
        Dim consulta As String = "Update tblES set iscancelado = 1, idRespC= " + idfunc + ", detalles = '" + txtdetalles.Text.ToUpper.Trim.Replace("'", "''") + "' where (idBien = "
        Dim consulta0 As String = ""
        Dim condca As String = ""
        Dim consultatraeca As String = ""
        Try
            ' Column 7 is idUNS. Only the first row's business unit picks the PENDIENTE cost
            ' centre, and every ticked row is moved to it. An empty grid, or one without that column,
            ' throws here and the method leaves before any update.
            consulta0 = "select idcentrocostos, idunidadnegocio, NombreCC from tblCentroCostos where NombreCC = 'PENDIENTE' AND idunidadnegocio = " & Grid.Item(7, contando).Value
        Catch ex As Exception
            MessageBox.Show("Error id " & ex.Message.ToString)
            Exit Sub
        End Try
        If Not consulta0.Length > 0 Then
            MessageBox.Show("No tiene configurado el dato PENDIENTE de UN, pongase en contacto con Tortebex3000")
            Exit Sub
        End If
        Try
            condca = getdato(consulta0, "idcentrocostos")
        Catch ex As Exception
            MessageBox.Show("Error id2 : " & ex.Message.ToString)
            Exit Sub
        End Try

        ' Built the same way as the tblES statement, with the looked-up cost centre id spliced in
        ' as text.
        consultatraeca = "Update tblBien set bieF_Centro_Costos = " & condca & " where bieIdBien ="

        Try
            ' Up to the last asset: on Mono, making the new row's cell current adds a blank row,
            ' whose empty id the loop below would put in the updates.
            Dim ultimaFila = Grid.Rows.Count - 2
            contando = 0
            ' With three assets the grid has four rows, so ultimaFila is 2 and rows 0 to 2 are
            ' visited. A grid holding only the placeholder gives -1 and skips the loop; any
            ' exception is swallowed and the cancellation goes on.
            While contando <= ultimaFila
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(contando).Cells(0)
                Grid.Rows(contando).Selected = True
                contando += 1
            End While
        Catch ee As Exception
        End Try

        Dim pase As Integer = 0
        Dim foliocan As String = folioNumerico(txtFolios.Text)
        ' Reads the Deshabilita value of the folio's exit type through getdato. The folio is
        ' quoted here but is still numeric text from folioNumerico. Below, only whether the text
        ' contains Tru is tested, which the string form of a True bit satisfies.
        Dim regresa As String = getdato("select Deshabilita  FROM [tblES] inner join tblTipoSalida on tbltiposalida.idTipoSalida = tblES.idTipoSalida where folio = '" & foliocan & "'", "Deshabilita")

        ' Every row except the new-row placeholder is visited; an exception while reading a row's
        ' cells lands in the empty Catch and leaves that row out of both statements.
        For contando = 0 To Grid.RowCount - 1
            If Grid.Rows(contando).IsNewRow Then Continue For

            Try
                Dim marcado As Boolean = Grid.Item(0, contando).Value
                ' When the value reads as True, each asset is copied from tblBienBaja back into
                ' tblBien and then deleted from tblBienBaja, before the cancellation itself runs.
                ' INSERT ... SELECT * matches columns by position, so both tables need the same
                ' column layout.
                If regresa.Contains("Tru") Then
                    Dim queryrec As String = "INSERT INTO tblBien SELECT * FROM tblBienBaja where bieIdBien = " & Grid.Item(1, contando).Value
                    Dim querybaj As String = "Delete from tblBienBaja where bieIdBien = " & Grid.Item(1, contando).Value

                    pfExecQuery(queryrec, Nothing)
                    pfExecQuery(querybaj, Nothing)
                End If

                ' The first id goes right after the open clause and later ones get an OR prefix.
                ' For ids 10 and 12 the texts become where (idBien = 10 or idBien = 12 and where
                ' bieIdBien =10 or bieIdBien = 12.
                If pase = 0 Then
                    consulta = consulta & Grid.Item(1, contando).Value
                    consultatraeca = consultatraeca & Grid.Item(1, contando).Value
                Else
                    consulta = consulta & " or idBien = " & Grid.Item(1, contando).Value
                    consultatraeca = consultatraeca & " or bieIdBien = " & Grid.Item(1, contando).Value
                End If
                pase = 1


            Catch ex As Exception


            End Try
        Next
        ' pase still 0 means no row contributed an id, as with a grid holding only the placeholder
        ' row; the open statements are dropped and nothing is written.
        If pase = 0 Then
            MessageBox.Show("No seleccionó ningún bien")
            Exit Sub

        Else
            Try
                ' Closing the parenthesis before adding the folio makes the folio test cover every
                ' OR-ed id: (idBien = 10 or idBien = 12) and Folio = 345. The final text is also
                ' copied into TextBox2.
                Dim andgv As String = consulta + ") and Folio = " + folioNumerico(txtFolios.Text)
                TextBox2.Text = andgv
                consulta = pfExecQuery(andgv, Nothing)

                MessageBox.Show("Se ha cancelado el Folio de Salida")

                ' Shares the Try with the cancellation, so an exception from the first statement
                ' skips this one. It filters by asset id only, without the folio, and touches only
                ' tblBien.
                consultatraeca = pfExecQuery(consultatraeca, Nothing)
                MessageBox.Show("Los bienes seleccionados quedaron sin centro de costos en su catálogo, actualice esta información")

            Catch ex As Exception
                MessageBox.Show("Error al cancelar folio")
            End Try
            Try
                ' The grid is then reloaded with the Folio -1 query. If CheckBox1 was ticked,
                ' resetting it raises its handler, which counts a change and clears the checkboxes
                ' of the reloaded rows.
                consultalimpia()
            Catch ex As Exception

            End Try
            frmacceso.pendientes()
            CheckBox1.Checked = False
        End If


    End Sub
    ''' <summary>
    ''' Cancels every tblES row of the folio in one statement, with no per-asset choice, restore or
    ''' cost-centre move, then sends the notification for the folio text as typed.
    ''' </summary>
    Private Sub cancelar2()
        Dim folio As String = ""
        folio = txtFolios.Text.Trim()

        ' Length is taken on the untrimmed text, so a single character is refused while a space
        ' followed by a letter passes; the stored value is trimmed afterwards.
        If txtdetalles.Text.Length <= 1 Then
            MessageBox.Show("Debe ingresar los detalles de la cancelación")
            Exit Sub
        End If

        If MessageBox.Show("Se eliminará el folio completo, desea continuar?.", "Tortebex-Track", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Same assignments as the cancelar statement, but filtered only by the numeric folio,
            ' so all of the folio's movement rows are cancelled.
            Dim consulta As String = "Update tblES Set iscancelado = 1, idRespC= " + idfunc + ", detalles = '" + txtdetalles.Text.ToUpper.Trim.Replace("'", "''") + "' where Folio = " + folioNumerico(txtFolios.Text)
            Me.Cursor = Cursors.WaitCursor
            consulta = pfExecQuery(consulta, Nothing)

            MessageBox.Show("Se ha cancelado el Folio de Salida")

            Try
                consultalimpia()
            Catch ex As Exception

            End Try
            frmacceso.pendientes()
            CheckBox1.Checked = False
            ' Must run after the update: enviacancel reads detalles and idRespC from the tblES
            ' rows just written, and its query has no iscancelado filter, so those rows are still
            ' found.
            enviacancel(folio)
            txtdetalles.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Only an empty folio box is refused before cancelar runs; cancelar does not check the detail
    ''' text that it stores.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txtFolios.Text.Length <= 0 Then
            MessageBox.Show("Seleccione el folio de cancelación")
            Exit Sub
        End If


        Me.Cursor = Cursors.Default
        cancelar()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds an HTML notification for a cancelled folio. One query returns the folio's assets with
    ''' origin and destination unit, exit type, responsible user and cancellation data. The header
    ''' comes from the first row and the table has one line per asset. Recipients are users of the
    ''' origin unit, filtered by the asset types present, and nothing is sent when none pass.
    ''' </summary>
    Public Sub enviacancel(folio As String)
        Dim consultacorreo As String = ""
        Dim conscorreo As String = ""


        conscorreo += " SELECT "
        conscorreo += " [bieF_Tag] as TAG"
        conscorreo += " ,[NombreDescripcion]"
        conscorreo += " ,[NombreMarca]"
        conscorreo += " ,[NombreModelo]"
        conscorreo += " ,[bieC_Serie] AS Serie"
        conscorreo += " ,UNS.NombreUN as UN_Origen"
        conscorreo += " ,[funNombre_Usuario] as Nombre_Responsable"
        conscorreo += " ,UNE.NombreUN as UN_Destino"
        conscorreo += " ,TipoSalida"
        conscorreo += " ,bieF_Tipo_Activo"
        conscorreo += " ,detalles"
        conscorreo += " ,idRespC"
        conscorreo += " FROM [tblBien]"
        conscorreo += " INNER JOIN tblTipoActivo"
        conscorreo += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        conscorreo += " INNER JOIN tblClaseActivo"
        conscorreo += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        conscorreo += " INNER JOIN tblArea"
        conscorreo += " on tblBien.bieF_Area = tblArea.idArea"
        conscorreo += " INNER JOIN tblPiso"
        conscorreo += " on tblBien.bieF_Piso = tblPiso.idPiso"
        conscorreo += " INNER JOIN tblEdificio"
        conscorreo += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        conscorreo += " INNER JOIN tblUbicacion"
        conscorreo += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        conscorreo += " INNER JOIN tblRegion"
        conscorreo += " on tblUbicacion.idRegion = tblRegion.idRegion"
        conscorreo += " INNER JOIN tblCentroCostos"
        conscorreo += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        conscorreo += " INNER JOIN tblUnidadNegocio"
        conscorreo += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        conscorreo += " INNER JOIN tblEmpresa"
        conscorreo += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        conscorreo += " INNER JOIN tblEstacion"
        conscorreo += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        conscorreo += " INNER JOIN tblDescripcion"
        conscorreo += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        conscorreo += " INNER JOIN tblModelo"
        conscorreo += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        conscorreo += " INNER JOIN tblMarca"
        conscorreo += " on tblMarca.idMarca = tblBien.bieF_Marca"
        conscorreo += " INNER JOIN tblTipoPropiedad"
        conscorreo += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        conscorreo += " INNER JOIN tblES"
        conscorreo += " on tblBien.bieIDBien = tblES.idBien"
        conscorreo += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        conscorreo += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        ' tblUnidadNegocio is joined three times: unaliased through the cost centre, and as UNS
        ' and UNE for the movement's origin and destination units, kept apart by the aliases.
        conscorreo += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        conscorreo += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        ' Only tblBien is queried here, so assets of the folio held in tblBienBaja do not appear
        ' in the mail.
        conscorreo += " where Folio = " & folioNumerico(folio)


        If conscorreo Is Nothing Then
            conscorreo = ""
        End If

        consultacorreo = ""
        Dim cn As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim conn As SqlClient.SqlConnection = pfAbrirConexionEx()
        ' The connection is opened before pfExecQuerySelect and disposed in Finally, so an
        ' exception from the query still releases it before leaving the method.
        conn.Open()
        cn.Connection = conn
        cn.CommandType = CommandType.Text
        Dim drx As DataTable = Nothing
        Try
            drx = pfExecQuerySelect(conscorreo, conn).Tables(0)
        Finally
            cn.Dispose()
            conn.Dispose()
        End Try

        Dim mensaje As String = "NotificaciOn de movimientos  <br>"
        ' Header values come from the first row only; when the folio returns no rows, Rows(0)
        ' throws outside any Try and the method ends without mail.
        Dim unorigen As String = drx.Rows(0)("UN_Origen").ToString.Trim
        Dim unidadneg As String = drx.Rows(0)("UN_Origen").ToString.Trim
        Dim unidadneg2 As String = drx.Rows(0)("UN_Destino").ToString.Trim
        Dim nombrefun As String = drx.Rows(0)("Nombre_Responsable").ToString.Trim
        Dim salida As String = drx.Rows(0)("TipoSalida").ToString.Trim
        Dim detalles As String = ""
        Dim responsable As String = ""
        ' idRespC and detalles are each read in their own Try, so a failure leaves them empty; an
        ' empty responsable is still concatenated into the funId lookup below.
        Try
            responsable = drx.Rows(0)("idRespC").ToString.Trim
        Catch ex As Exception

        End Try

        Try
            detalles = drx.Rows(0)("detalles").ToString.Trim
        Catch ex As Exception

        End Try
        Dim idfuncre As String = getdato("select funNombre_Usuario as dato from tblFuncionarios where funId = " + responsable, "dato")

        Dim filas As Integer = drx.Rows.Count - 1

        Dim bieids As String = ""


        Dim contador As Integer = 0

        Dim encabezado As String = "NOTIFICACION CANCELACION DEL FOLIO: " + folio + "<br>"
        encabezado = encabezado + "Motivo: " + detalles + "<br>"
        encabezado = encabezado + "Origen: " + unidadneg + "<br>"
        encabezado = encabezado + "Destino: " + unidadneg2 + "<br>"
        encabezado = encabezado + "Tipo Salida: " + salida + "<br>"
        encabezado = encabezado + "Responsable de movimiento: " + nombrefun + "<br>"
        encabezado = encabezado + "Responsable de cancelacion: " + idfuncre + "<br>"

        Try
            mensaje = ""
            mensaje += "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
            mensaje += " <tr>"
            mensaje += " <th bgcolor=""#006600"">TAG</th>"
            mensaje += " <th bgcolor=""#006600"">DESCRIPCION</th>"
            mensaje += " <th bgcolor=""#006600"">MARCA</th>"
            mensaje += " <th bgcolor=""#006600"">MODELO</th>"
            mensaje += " <th bgcolor=""#006600"">SERIE</th>"
            mensaje += " </tr>"
            Dim mensajeb As String = "NotificaciOn de movimientos <br>"
            Dim ccmail As String = ""
            Dim asunto As String = "Control de bienes"
            consultacorreo = " select fun_mail,funNombre_Usuario,Nombre,NombreUN,idtp from tblusuarios inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio inner join tblFuncionarios on tblFuncionarios.funId = tblUsuarios.usuIdFunc"


            consultacorreo += " where NombreUN='" & unorigen.Replace("'", "''") & "' and Nombre NOT LIKE '%ADMIN%'"


            Dim i As Integer = 0

            For dlx = 0 To filas

                ' Each row's asset type is wrapped in commas; types 3 and 17 give ,3,,17, so the
                ' later test for ,7, matches whole ids only and not the 7 inside 17.
                bieids = bieids + "," + drx.Rows(dlx)("bieF_Tipo_Activo").ToString.Trim + ","

                Dim tag As String = drx.Rows(dlx)("TAG").ToString.Trim
                Dim descripcion As String = drx.Rows(dlx)("NombreDescripcion").ToString.Trim
                Dim marca As String = drx.Rows(dlx)("NombreMarca").ToString.Trim
                Dim modelo As String = drx.Rows(dlx)("NombreModelo").ToString.Trim
                Dim serie As String = drx.Rows(dlx)("Serie").ToString.Trim
                Dim lineausu As String = ""
                lineausu += " <tr>"
                lineausu += " <td>" & tag & "</td> "
                lineausu += " <td>" & descripcion & "</td>"
                lineausu += " <td>" & marca & "</td>"
                lineausu += " <td>" & modelo & "</td>"
                lineausu += " <td>" & serie & "</td>"
                lineausu += " </tr>"

                mensaje += lineausu


            Next
            Dim c2 As Integer = 5
            ' The result is split on backslash into records and each record on pipe into fields.
            ' Field 0 is used as the address and field 4 as an asset type id.
            Dim filascorreo As String = lfGetColumnsMail(consultacorreo, c2)
            i = 0
            Dim arrayusumail() As String = filascorreo.Split("\")
            Dim pasa As Integer = 0
            Dim cadenausucorreos As String = ""
            While i <= arrayusumail.Length - 1
                Dim campos() As String = arrayusumail(i).Split("|")
                Dim estabien As String = ""
                Try
                    ' A record without a fifth field gets 0, which the filter below treats as
                    ' matching any type.
                    estabien = campos(4)
                Catch ex As Exception

                    estabien = "0"
                End Try

                ' Addresses of three characters or fewer are skipped. A recipient is kept when its
                ' type id is among the folio's types or is zero or less, and Val gives 0 for
                ' non-numeric text. With bieids ,3,,17, the ids 17, 0 and abc are kept, while 7 is
                ' not.
                If campos(0).Length > 2 Then
                    If bieids.Contains("," + estabien + ",") Or Val(estabien) <= 0 Then

                        If pasa = 0 Then
                            cadenausucorreos = campos(0)

                        Else
                            cadenausucorreos = cadenausucorreos + "," + campos(0)
                        End If


                        pasa += 1
                    End If
                End If

                i += 1


            End While
            mensaje += "</table>"
            ' Mail goes out only when at least one address was kept; the addresses are
            ' comma-joined in cadenausucorreos, and mensajeb is emptied before being passed on.
            If pasa > 0 Then
                mensajeb = ""
                cadenausucorreos = mensajeb + cadenausucorreos
                Dim adicional As String = "<br><br>Este correo es informativo, no es necesario que lo responda.<br>"
                adicional += "Reporte de incidencias con la Mesa de ayuda de Control de Bienes.<br>"
                ' Only the header has Ñ replaced by N; the asset table keeps the data as read.
                encabezado = encabezado.Replace("Ñ", "N")
                enviacorreocoderesala(asunto, cadenausucorreos, mensajeb, mensajeb, "controldebienes@empresa.example", "ADMINISTRACION Y FINANZAS", "CONTROL DE BIENES", mensaje, encabezado, adicional)
            End If


        Catch ex As Exception
            MessageBox.Show("Envio de correo ex: " + ex.Message.ToString)
        End Try

    End Sub

    Private Function mismotipo() As String
        Return "ERROR"
    End Function

    Private Sub Button4_Click(sender As Object, e As EventArgs)



    End Sub



    Public Function lfCargarOpc(ByVal consulta As String) As String


    End Function






    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each change ticks or unticks column 0 in every asset row of the current grid and increments
    ''' contador; the fifteenth and later changes reveal TextBox2.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Dim contando As Integer = 0
        contador = contador + 1
        If contador >= 15 Then
            TextBox2.Visible = True
        End If
        ' Stopping at RowCount - 2 leaves out the last row, which cancelar also treats as the
        ' new-row placeholder; with only that row the range is 0 to -1 and nothing runs.
        For contando = 0 To Grid.RowCount - 2
            If CheckBox1.Checked Then
                Grid.Item(0, contando).Value = True
            Else
                Grid.Item(0, contando).Value = False
            End If
        Next
    End Sub


    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        Dim consulta As String = ""

        'CONSULTA PARA TRAER TODO LO DEL GRID PARA CANCELAR --MODO MOSTRAR
        consulta += " SELECT "
        consulta += " [bieIdBien]"
        consulta += " ,[bieC_Serie] AS Serie"
        consulta += " ,[bieF_Tag] as TAG"
        consulta += " ,[NombreDescripcion]"
        consulta += " ,[NombreModelo]"
        consulta += " ,[NombreMarca]"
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



    End Sub

    ''' <summary>
    ''' Pressing Enter in the folio box loads the folio the same way Button3 does.
    ''' </summary>
    Private Sub txtFolios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolios.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            If txtFolios.Text.Length > 0 Then
                consultacancel() 'traer todos los bienes del folio
            Else
                MessageBox.Show("Ingrese el folio de consulta")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses the trimmed text as a Long; on failure TryParse leaves 0. So " 345 " gives 345, and
    ''' "34a" or an empty box gives 0. The result is always whole-number text, which callers splice
    ''' into SQL as a bare literal.
    ''' </summary>
    Private Function folioNumerico(ByVal texto As String) As String
        Dim numero As Long = 0
        Long.TryParse(Trim(texto), numero)
        Return numero.ToString
    End Function
End Class
