Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class frmEntradasRef
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the reception of every row selected in Grid for the guide chosen in txtOrigen. Each
    ''' row is written to tblRefacciones as an insert or an update, depending on its Actualiza flag.
    ''' Its idrefacciones is then looked up, a tbldetalles_guia line is added and the tblProvisional
    ''' row is set to status 1, while an HTML table of the rows is built. Afterwards cargarguia
    ''' reloads the grid, and the mail form opens only if that left fewer rows.
    ''' </summary>
    Private Sub cerraruno()
        Dim i As Integer = 0

        ' Only the selected rows are processed; r is the bound of both loops below, which index
        ' SelectedRows from 0 to r - 1.
        Dim r As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        Dim cerradoSel As String
        Dim cestado As String
        Dim avisoSel As String

        ' Reading idnueva from each selected row acts as a precheck: if any of those cells is
        ' empty, ToString throws and the catch asks the user to save the guide first, before
        ' anything is written. With no selection the method returns at once.
        Try
            If r > 0 Then
                For i = 0 To r - 1
                    Dim id As String = Grid.SelectedRows(i).Cells("idnueva").Value.ToString
                Next
            Else
                MessageBox.Show("Seleccione al menos un registro de la tabla")
                Return

            End If
        Catch ex As Exception
            MessageBox.Show("Guarde antes la guía para continuar con el ingreso de la refacción")
            Exit Sub
        End Try


        Dim body_accion As String = "Que tal buen dia, confirmo la recepcion de la siguiente guia: " + txtOrigen.Text + "<br>"
        ' body_cerrada becomes both the greeting and the message of the mail; the guide shown is
        ' the visible text of txtOrigen, not its selected value.
        Dim body_cerrada As String = "Buen dia, confirmo la recepcion de la guia: " + txtOrigen.Text + "<br>"

        ' The origin's recipients are normalised to a comma list with no spaces, e.g. 'a; b;c'
        ' becomes 'a,b,c'.
        Dim mail As String = getdato("select correo as dato from tblorigenes where nombre_origen ='" + sqlTexto(Me.origen) + "'", "dato")
        mail = mail.Replace(" ", "")
        mail = mail.Replace(";", ",")

        Dim asunto As String = "Entrada: " + Me.origen + " " + Me.empresa + " " + txtOrigen.Text


        ' The table starts with a 13-column header row; cargarowsel(i) appends one row per
        ' selected grid row inside the loop, and the closing tag is added after the loop.
        body_accion = ""
        body_accion += "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
        body_accion += " <tr>"
        body_accion += " <th bgcolor=""#006600"">ORIGEN</th>"
        body_accion += " <th bgcolor=""#006600"">INVENTARIO</th>"
        body_accion += " <th bgcolor=""#006600"">CANT</th>"
        body_accion += " <th bgcolor=""#006600"">DESCRIPCION</th>"
        body_accion += " <th bgcolor=""#006600"">MARCA</th>"
        body_accion += " <th bgcolor=""#006600"">MODELO</th>"
        body_accion += " <th bgcolor=""#006600"">SERIE</th>"
        body_accion += " <th bgcolor=""#006600"">CONDICION</th>"
        body_accion += " <th bgcolor=""#006600"">REPORTE</th>"
        body_accion += " <th bgcolor=""#006600"">EMPRESA</th>"
        body_accion += " <th bgcolor=""#006600"">GUIA</th>"
        body_accion += " <th bgcolor=""#006600"">STATUS ORDEN</th>"
        body_accion += " <th bgcolor=""#006600"">OBSERVACIONES</th>"
        body_accion += " </tr>"

        ' A grid with fewer than two rows stops here; the same RowCount - 2 measure is taken again
        ' before cargarguia to detect whether rows were closed.
        If (Grid.RowCount - 2) < 0 Then

            MessageBox.Show("Debe antes ingresar las refaciones de la guia")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        For i = 0 To r - 1

            Dim clave As String = Grid.SelectedRows(i).Cells("clave").Value
            ' Grid cells carry names, so ids are resolved from the catalogs: a description name
            ' becomes iddescripcion, and a model name together with its brand name becomes
            ' idmodelos_ref, so one model name under two brands resolves to two ids. These ids go
            ' into the statements unquoted.
            Dim iddescripcionSel As String = getdato("select iddescripcion as dato from tblDescripcion where [NombreDescripcion] ='" & sqlTexto(Grid.SelectedRows(i).Cells("iddescripcion").Value) & "'", "dato")
            Dim idlineaSel As String = Grid.SelectedRows(i).Cells("idlinea").Value
            Dim idmodeloSel As String = getdato("select idmodelos_ref as dato from tblmodelos_ref inner join tblMarcas_ref on idmarca_ref = idmarcas_ref where nombre_modelo_ref ='" & sqlTexto(Grid.SelectedRows(i).Cells("idmodelo").Value) & "' and nombre_marca_ref ='" & sqlTexto(Grid.SelectedRows(i).Cells("idmarca").Value) & "'", "dato")

            Dim lleva_serie As String = Grid.SelectedRows(i).Cells("LlevaSerie").Value
            Dim fecha As String = pfFechaSQL(Now)
            Dim isNew As String = Grid.SelectedRows(i).Cells("EsNueva").Value
            Dim observacionesSel As String = sqlTexto(Grid.SelectedRows(i).Cells("Observaciones").Value)
            Dim condicionSel As String = Grid.SelectedRows(i).Cells("idcondicion").Value
            Dim inventario As String = Grid.SelectedRows(i).Cells("inventario").Value
            Dim almacen As String = Grid.SelectedRows(i).Cells("idposicion").Value
            Dim serie As String = Grid.SelectedRows(i).Cells("serie").Value
            Dim cantidadSel As String = Grid.SelectedRows(i).Cells("Cantidad").Value
            Dim motivoSel As String = sqlTexto(Grid.SelectedRows(i).Cells("Motivo").Value)
            Dim idrel As String = Grid.SelectedRows(i).Cells("idRelacion").Value
            Dim Actualiza As String = Grid.SelectedRows(i).Cells("Actualiza").Value
            ' cerradoSel, avisoSel and cestado are declared outside the loop but reassigned for
            ' every row before use, so nothing carries over between rows.
            cerradoSel = sqlTexto(Grid.SelectedRows(i).Cells("Cerrado").Value)
            avisoSel = sqlTexto(Grid.SelectedRows(i).Cells("Aviso").Value)
            cestado = Grid.SelectedRows(i).Cells("Condicion").Value

            Dim d As String = Grid.SelectedRows(i).Cells("Descripcion").Value
            Dim ma As String = Grid.SelectedRows(i).Cells("Marca").Value
            Dim mo As String = Grid.SelectedRows(i).Cells("Modelo").Value
            Dim l As String = Grid.SelectedRows(i).Cells("Linea").Value

            body_accion += cargarowsel(i)
            Dim query As String = ""


            ' Actualiza selects the action by substring: a value containing '0' builds an insert,
            ' and one containing '3' builds an update by inventory number. Both tests run, so a
            ' value such as '30' matches both, and the update in the next If replaces the insert.
            If Actualiza.Contains("0") Then
                ' For a part with a serial number, the insert is wrapped in If Not Exists on
                ' no_inventario and stores the grid quantity. The execution loop below repeats the
                ' statement Val(cantidad) times, but only the first run inserts, so quantity 3
                ' gives one row of quantity 3.
                If lleva_serie.Contains("1") Then
                    query = ""
                    query += " If Not Exists(select * from tblRefacciones where no_inventario='" + sqlTexto(inventario) + "')"
                    query += " Begin "
                    query += " insert into tblRefacciones( [clave],[idDescripcion],[idLinea],[idModelo],[llevaSerie],[fecha_entrada],[isnew],[estado],[idcondicion],[no_inventario],[idalmacen],[fecha_inventario],[serie],[cantidad],almacen,idrel,aviso)"
                    query += " values( '" + sqlTexto(clave) + "'," + iddescripcionSel + "," + sqlNumero(idlineaSel) + "," + idmodeloSel + "," + sqlNumero(lleva_serie) + "," + pfFechaSQL(Now) + "," + sqlNumero(isNew) + ",'" + observacionesSel + "'," + sqlNumero(condicionSel) + ",'" + sqlTexto(inventario) + "'," + sqlNumero(almacen) + "," + fecha + ",'" + sqlTexto(serie) + "'," + sqlNumero(cantidadSel) + ",1," + sqlNumero(idrel) + ",'" + avisoSel + "')"
                    query += " END"
                Else


                    ' Without a serial number the insert is unconditional and stores a quantity of
                    ' 1 with the same inventory value; repeated Val(cantidad) times, quantity 3
                    ' yields three rows of quantity 1.
                    Dim exists As String = "select count(idrel) as dato from tblrefacciones where idrel=" + sqlNumero(idrel)

                    exists = getdato(exists, "dato")
                    query = "insert into tblRefacciones( [clave],[idDescripcion],[idLinea],[idModelo],[llevaSerie],[fecha_entrada],[isnew],[estado],[idcondicion],[no_inventario],[idalmacen],[fecha_inventario],[serie],[cantidad],almacen,idrel,aviso)"
                    query += "values( '" + sqlTexto(clave) + "'," + iddescripcionSel + "," + sqlNumero(idlineaSel) + "," + idmodeloSel + "," + sqlNumero(lleva_serie) + "," + pfFechaSQL(Now) + "," + sqlNumero(isNew) + ",'" + observacionesSel + "'," + sqlNumero(condicionSel) + ",'" + sqlTexto(inventario) + "'," + sqlNumero(almacen) + "," + pfFechaSQL(Now) + ",'" + sqlTexto(serie) + "',1,1," + sqlNumero(idrel) + ",'" + avisoSel + "')"

                End If

            End If

            If Actualiza.Contains("3") Then
                ' An update keeps the existing tblRefacciones record, matched by no_inventario,
                ' and resets isnew and estado_ref to 0. It overwrites estado with the
                ' observations, and also the condition, warehouse and serial.
                query = "update tblRefacciones set isnew=0,[estado] ='" + observacionesSel + "',[idcondicion]= " + sqlNumero(condicionSel) + ",[idalmacen] = " + sqlNumero(almacen) + ", serie='" + sqlTexto(serie) + "',estado_ref=0  where no_inventario = '" + sqlTexto(inventario) + "'"
            End If
            Try
                ' The statement is kept in consulta because query is reused for each result; a
                ' quantity of 0 or non-numeric text runs nothing. If the last result contains '0',
                ' it is reported as not inserted for that tag.
                Dim n As Integer = 1
                Dim consulta As String = query
                For n = 1 To Val(cantidadSel)
                    query = pfExecQuery(consulta, Nothing)
                Next n
                If query.Contains("0") Then
                    MessageBox.Show("Datos no insertados, tag: " + inventario)
                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            ' The part id is found by joining tblRefacciones to tblrelacion on idrel and matching
            ' description, line, model, brand and inventory number. The query is tried up to 11
            ' times with no pause, stopping at the first id above 0.
            Try

                Dim idrefaccion As String = ""
                Dim exist As Integer = 0
                Dim tfound As Boolean = False
                For exist = 0 To 10
                    idrefaccion = getdato("SELECT idrefacciones as dato from tblRefacciones inner join tblrelacion on idrel=idrelacion where Descripcion = '" + sqlTexto(d) + "' and Linea = '" + sqlTexto(l) + "' and Modelo= '" + sqlTexto(mo) + "' and Marca= '" + sqlTexto(ma) + "' and no_inventario = '" + sqlTexto(inventario) + "'", "dato")
                    If Val(idrefaccion) > 0 Then
                        tfound = True
                        Exit For
                    End If
                Next
                ' When no id is found the row is skipped: no guide detail is written and its
                ' tblProvisional status stays as it was, so provisional() lists it again and the
                ' entry can be repeated.
                If False = tfound Then
                    MessageBox.Show("ocurrió un error con el inventario:" + inventario + " valide si se encuentra en sus refacciones, en caso contrario vuelva a ingresar la entrada")
                    Continue For
                End If

                ' The detail is guarded by If Not Exists on the pair (idref, identrada), where
                ' identrada is the selected guide id, so re-running the same row does not
                ' duplicate it; responsable is always written as 0.
                Dim query2 As String = " If Not Exists(select * from tbldetalles_guia where idref=" + idrefaccion + " and identrada = " + sqlNumero(txtOrigen.SelectedValue.ToString) + ")"
                query2 += " Begin "
                query2 += " insert into tbldetalles_guia ([guia],[idref],[cantidad],[fecha],[responsable],cerrado,identrada,motivo_entrada,aviso_entrada,Condicion_Entrada) values ('" + sqlTexto(txtOrigen.Text) + "'," + idrefaccion + "," + sqlNumero(cantidadSel) + "," + pfFechaSQL(Now) + ",0,'" + cerradoSel + "'," + sqlNumero(txtOrigen.SelectedValue.ToString) + ",'" + motivoSel + "','" + avisoSel + "','" + sqlTexto(cestado) + "')"
                query2 += " END"

                query = pfExecQuery(query2, Nothing)
                ' Status 1 removes the row from what provisional() loads, since it reads only rows
                ' whose status is null or 0. This runs only after the detail statement returned
                ' without an exception.
                pfExecQuery("update tblProvisional set status = 1 where idprovisional = " + sqlNumero(Grid.SelectedRows(i).Cells("idnueva").Value.ToString), Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al registrar el detalle de la guía, inventario: " + inventario)
            End Try


        Next
        body_accion += "</table>"


        Dim de As String = ""
        Dim correo As String = ""
        Dim puesto As String = ""
        Try


            ' The sender's name, mail and position come from tblFuncionarios for the user id
            ' derived from the Usu setting; getdatos2 returns them joined by '|'. Any failure
            ' leaves all three empty, and the mail form still opens.
            Dim usersys As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            Dim dt2 As String() = getdatos2("select funNombre_Usuario, fun_mail,funPuesto   from tblFuncionarios where funId = " + usersys, 3).Split("|")
            de = dt2(0)
            correo = dt2(1)
            puesto = dt2(2)
        Catch ex As Exception

        End Try


        ' total1 is the row measure before cargarguia reloads the grid. The mail form opens only
        ' when the reload shows fewer rows, e.g. 5 before and 3 after, meaning at least one row
        ' was closed. The form receives the mail address in .nombre and the name in .de.
        Dim total1 As Integer = Grid.RowCount - 2

        cargarguia()

        If (Grid.RowCount - 2) < total1 Then

            With frmmail_refacciones
                .iscod = True
                .asunto = asunto
                .para = mail
                .saludo = body_cerrada
                .mensaje = body_cerrada
                .tabla = body_accion
                .MdiParent = frmPrincipalEx
                .Location = Me.Location
                .de = de
                .nombre = correo
                .puesto = puesto
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If
    End Sub


    Private Sub txtOrigen_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtOrigen.SelectedValueChanged
        ' Changing the guide empties the grid, so rows loaded for one guide are never recorded
        ' under another guide's id.
        Grid.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Loads into Grid the pending tblProvisional rows of guide cual (status null or 0), joined to
    ''' tblrelacion by clave. Result columns 1 to 28 fill grid cells 0 to 27 by position, so the
    ''' select list and the grid's column order must stay in step. Column 0, idprovisional, goes to
    ''' idnueva by name.
    ''' </summary>
    Public Sub provisional(cual As String)

        Dim queryOK As String = "SELECT tblProvisional.idprovisional,tblProvisional.clave, tblProvisional.linea, tblrelacion.modelo_terminal, tblProvisional.inventario, tblProvisional.cantidad, tblProvisional.descripcion, tblProvisional.marca, tblProvisional.modelo, tblProvisional.serie, tblProvisional.condicion, tblProvisional.observaciones, tblProvisional.idlinea, tblProvisional.iddescripcion, tblProvisional.idmarca, tblProvisional.idmodelo, tblProvisional.idcondicion, tblProvisional.pasillo, tblProvisional.posicion, tblProvisional.idpasillo, tblProvisional.idposicion, tblProvisional.motivo, tblProvisional.esnueva, tblProvisional.llevaserie, tblProvisional.idrelacion, tblProvisional.actualiza, tblProvisional.cerrado, tblProvisional.aviso, tblProvisional.guia FROM tblProvisional " _
            &
            " inner Join tblrelacion On tblrelacion.clave = tblprovisional.clave " _
            &
            " where guia='" + sqlTexto(cual) + "' and (tblProvisional.status is null or tblProvisional.status = 0)"
        Dim cmdOK As New SqlCommand
        Dim dr As DataTable
        Dim cn As SqlConnection

        ' The connection is opened here, handed to pfExecQuerySelect and closed once the table has
        ' been read.
        cn = pfAbrirConexionEx()
        cn.Open()
        cmdOK.Connection = cn
        cmdOK.CommandType = CommandType.Text
        dr = pfExecQuerySelect(queryOK, cn).Tables(0)
        cmdOK.Dispose()
        cn.Close()
        cn.Dispose()
        ' An empty result gives -1, so the fill loop does not run.
        Dim totRowCuenta As Integer = dr.Rows.Count - 1
        Dim i As Integer = 0
        Dim j As Integer = 0
        For i = 0 To totRowCuenta
            ' Values go to row index i rather than to the row just added, so the grid must start
            ' empty, as the txtOrigen handler leaves it.
            Grid.Rows.Add()

            For j = 0 To 27
                Grid.Rows.Item(i).Cells(j).Value = dr.Rows(i)(j + 1).ToString
            Next
            Grid.Rows.Item(i).Cells("idnueva").Value = dr.Rows(i)("idprovisional").ToString
        Next

        totRowCuenta = Grid.Rows.Count - 1
        ' Rows are scanned backwards so RemoveAt does not shift rows still to be checked. A row
        ' whose first cell text has at most one character is removed. The length is turned into
        ' text and back into a number for the comparison, and a row with an empty cell throws and
        ' is kept.
        For i = totRowCuenta To 0 Step -1


            Try

                If (Grid.Rows(i).Cells(0).Value.ToString.Length.ToString) <= 1 Then

                    Grid.Rows.RemoveAt(i)

                End If
            Catch ex As Exception

            End Try
        Next
    End Sub


    ''' <summary>
    ''' Opens the entries history form as an MDI child of the main window.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        With frmHistorialEntradas
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' After a yes/no confirmation the user picks an .xlsx file; cancelling at either step shows
    ''' the cancel message and nothing is read.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        If MessageBox.Show("Desea importar la solicitud de Excel?", "Importar solicitudes", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        Dim ofdlg As New OpenFileDialog()
        ofdlg.Filter = ("Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*")
        ofdlg.FilterIndex = 1
        ofdlg.Title = "Import data from Excel file"
        If (ofdlg.ShowDialog() = DialogResult.OK) Then
            catalogo(ofdlg.FileName)

        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads sheet SOLICITUDES of the chosen workbook through the ACE OLEDB provider and walks its
    ''' rows, taking values by header name for every row whose second column is not blank. A file
    ''' that cannot be opened shows the provider's message and stops before the wait cursor is set.
    ''' </summary>
    Private Sub catalogo(fname As String)
        Dim xlsconstr As String
        Dim xlsconn As OleDbConnection
        Dim xlsdata As DataSet
        Dim xlsadapter As OleDbDataAdapter
        Try
            xlsconstr = "Provider=Microsoft.ACE.OLEDB.12.0; " &
                         "Data Source='" + fname + "'; " &
                         "Extended Properties=Excel 8.0;"

            xlsconn = New OleDbConnection(xlsconstr)
            xlsadapter = New OleDbDataAdapter("select * from [SOLICITUDES$]", xlsconn)
            xlsadapter.TableMappings.Add("Table", "Test")
            xlsdata = New DataSet
            xlsadapter.Fill(xlsdata)

        Catch ex As Exception
            MessageBox.Show("The file is not available, " + ex.Message)
            Exit Sub
        End Try

        Dim i As Integer = 0

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        For Each Renglon As DataRow In xlsdata.Tables(0).Rows


            i = i + 1
            ' Rows with a blank second column are passed over; i counts every row read, blank or
            ' not.
            If Renglon(1).ToString.Trim.ToUpper.Length > 0 Then

                Dim cveUni As String = Date.Now.ToString("yyyy-MM-dd hh:mm:ss")
                Dim sSql = "" _
                & "IF (NOT EXISTS()) " _
                & "  BEGIN"
                Dim clave As String
                Dim cant As String
                Dim destino As String
                Dim motivoSol As String
                Dim observac As String
                Dim lineaSol As String
                Dim descrip As String
                Dim stat As String


                ' Only the CLAVE column is checked: if it is missing, the row lookup throws and
                ' the import stops with the cursor restored.
                Try
                    clave = Renglon("CLAVE").ToString.Trim.ToUpper
                Catch ex As Exception
                    MessageBox.Show("Verifique que los datos del archivo esten completos")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End Try

                cant = Renglon("CANTIDAD").ToString.Trim.ToUpper
                destino = Renglon("DESTINO").ToString.Trim.ToUpper
                motivoSol = Renglon("MOTIVO").ToString.Trim.ToUpper
                observac = Renglon("COMENTARIOS").ToString.Trim.ToUpper

                clave = Renglon("CLAVE").ToString.Trim.ToUpper
                lineaSol = Renglon("LINEA").ToString.Trim.ToUpper
                descrip = Renglon("DESCRIPCION").ToString.Trim.ToUpper
                stat = Renglon("STATUS").ToString.Trim.ToUpper

            End If
        Next

        Me.Cursor = System.Windows.Forms.Cursors.Default

        MessageBox.Show("Proceso finalizado")

    End Sub


    ''' <summary>
    ''' Marks the selected guide as deleted. The open-guide id is looked up only where finalizado =
    ''' 0, and this happens before the confirmation is asked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        Dim cual As String = getdato("select idnuevaentrada as dato from tblnuevaentrada where finalizado=0 and idnuevaentrada = " + sqlNumero(txtOrigen.SelectedValue.ToString.Trim) & "", "dato")

        If MessageBox.Show("Está seguro de eliminar esta guía?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            ' A result containing '-' is taken as a failed lookup and stops before any change.
            If cual.Contains("-") Then
                MessageBox.Show("Error al consultar guía consulte al administrador de sistema")
                Exit Sub
            End If
            ' Setting status to -1 on the guide's provisional rows hides them from provisional(),
            ' which loads only status null or 0. The guide itself gets estado -1, and cargar()
            ' refreshes the form.
            pfExecQuery("update tblProvisional set status = -1 where guia = '" + sqlTexto(txtOrigen.SelectedValue.ToString) + "'", Nothing)

            cual = cual.Trim
            pfExecQuery("update tblnuevaentrada set estado = -1  where idnuevaentrada = " + cual, Nothing)
            MessageBox.Show("Guía eliminada")
            cargar()

        End If


    End Sub

    ''' <summary>
    ''' Writes the observaciones, cerrado and motivo cells of each grid row back to its
    ''' tblProvisional row by idprovisional, then runs the same statement against tblProvisionalog.
    ''' Rows with an empty clave are skipped, and any exception, such as an empty cell, skips only
    ''' that row. Every statement is also appended to TextBox1.
    ''' </summary>
    Public Sub update()

        Dim i As Integer = 0

        For i = 0 To Grid.RowCount - 1
            Try
                If Grid.Rows(i).Cells("clave").Value.ToString.Length > 0 Then

                    ' Both branches send the same update; the inventory length only decides which
                    ' branch builds it.
                    If Grid.Rows(i).Cells("inventario").Value.ToString.Trim.Length > 2 Then
                        Dim cual As String = Grid.Rows(i).Cells("idnueva").Value.ToString.Trim
                        Dim msql As String = ""
                        msql = "update tblProvisional set observaciones ='" + sqlTexto(Grid.Rows(i).Cells("observaciones").Value) _
                            + "',cerrado='" + sqlTexto(Grid.Rows(i).Cells("cerrado").Value) _
                            + "',motivo='" + sqlTexto(Grid.Rows(i).Cells("motivo").Value) + "' " & vbCrLf &
                            "                                 where idprovisional = " + sqlNumero(cual)
                        TextBox1.Text = TextBox1.Text + msql
                        pfExecQuery(msql, Nothing)
                        ' Replace is case-sensitive, so only the table name changes and the
                        ' lowercase idprovisional column in the where clause stays as it is.
                        msql = msql.Replace("tblProvisional", "tblProvisionalog")
                        pfExecQuery(msql, Nothing)
                    Else

                        Dim cual As String = Grid.Rows(i).Cells("idnueva").Value.ToString.Trim
                        Dim msql As String = ""
                        msql = " update tblProvisional set observaciones ='" + sqlTexto(Grid.Rows(i).Cells("observaciones").Value) _
                            + "',cerrado='" + sqlTexto(Grid.Rows(i).Cells("cerrado").Value) _
                            + "',motivo='" + sqlTexto(Grid.Rows(i).Cells("motivo").Value) + "' " & vbCrLf &
                            "                                where idprovisional = " + sqlNumero(cual)
                        TextBox1.Text = TextBox1.Text + msql
                        pfExecQuery(msql, Nothing)
                        msql = msql.Replace("tblProvisional", "tblProvisionalog")
                        pfExecQuery(msql, Nothing)

                    End If

                End If
            Catch ex As Exception

            End Try

        Next

    End Sub

    ''' <summary>
    ''' Formats a value for a SQL statement. Trimmed text that parses as a plain decimal, with an
    ''' optional sign and '.' as the point, is returned bare, e.g. ' -3.5 ' gives -3.5. Empty text,
    ''' including Nothing, is returned empty. Anything else, such as '1,000' or '2e3', is quoted
    ''' through sqlTexto, giving '1,000'.
    ''' </summary>
    Private Function sqlNumero(valor As Object) As String
        Dim texto As String = Convert.ToString(valor).Trim
        Dim numero As Decimal
        If texto.Length = 0 OrElse Decimal.TryParse(texto, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Return texto
        End If
        Return "'" + sqlTexto(texto) + "'"
    End Function

End Class
