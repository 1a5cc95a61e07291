' Captures spare parts that arrive on a guide selected in txtOrigen, holds them as rows in Grid,
' then saves them and opens an email receipt. agrega appends a row after warning about earlier
' details for the same order, and validaserie and validainv are public checks for a serial or
' inventory number already in the grid. cerrar, run from tsbNuevo, writes each row to
' tblRefacciones, links it in tbldetalles_guia and marks the entry finished. It also builds an
' HTML table row by row through cargarow and hands it to the mail form. The guide list and the
' position catalog load when the form opens and again after saving, so a finished guide drops out
' of txtOrigen.
Partial Public Class frmEntradasRef
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. it's
    ''' becomes it''s.
    ''' </summary>
    Private Function sqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Returns an unquoted invariant-culture number when the text parses, so "1,250.5" becomes
    ''' 1250.5. Any other text falls back to a quoted, escaped literal, so "abc" becomes 'abc' and
    ''' the statement stays well formed either way.
    ''' </summary>
    Private Function sqlNumero(ByVal valor As String) As String
        Dim n As Decimal
        If Decimal.TryParse(valor, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & sqlTexto(valor) & "'"
    End Function

    ''' <summary>
    ''' The guide list loads first, then the positions. A failure while loading positions is
    ''' swallowed, so the form still opens.
    ''' </summary>
    Private Sub frmEntradasRef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargar()
        Try
            Dim sql As String = "SELECT idposiciones,nombre from tblposiciones order by nombre asc"
            lfCargarCatalogoIDConsulta(txtposicion, "idposiciones", "nombre", sql)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub cargar()
        Try
            ' Lists only entries with finalizado=0 and a null estado. Later code reads
            ' SelectedValue as the entry id and Text as the guide, so a guide leaves this list
            ' once cerrar sets finalizado=1.
            lfCargarCatalogoIDConsulta(txtOrigen, "idnuevaentrada", "dato", "select idnuevaentrada,guia as dato from tblnuevaentrada where finalizado=0 and estado is null")

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' An empty serial returns False at once, so a blank serial never counts as a repeat.
    ''' </summary>
    Public Function validaserie(ByVal dato As String) As Boolean
        If dato.Length > 0 Then
            Dim i As Integer = 0
            ' Stops one row before RowCount, the same row that the total in agrega leaves out. An
            ' exact, case-sensitive match on any other row returns True.
            For i = 0 To Grid.RowCount - 2
                Dim dat As String = Grid.Rows(i).Cells.Item("Serie").Value.ToString
                If dat = dato Then
                    Return True
                End If
            Next
        Else
            Return False
        End If

        Return False
    End Function
    ''' <summary>
    ''' Same scan as validaserie, but on the Inventario column, and with no guard for empty input.
    ''' </summary>
    Public Function validainv(ByVal dato As String) As Boolean
        Dim i As Integer = 0
        For i = 0 To Grid.RowCount - 2
            Dim dat As String = Grid.Rows(i).Cells.Item("Inventario").Value.ToString
            If dat = dato Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Sub agrega(ByVal clave As String, ByVal inventario As String, ByVal linea As String, ByVal desc As String, _
                 ByVal marca As String, ByVal modelo As String, ByVal modelo_terminal As String, ByVal serie As String, _
                 ByVal cond As String, ByVal cantidad As String, ByVal idlinea As String, ByVal iddesc As String, _
                 ByVal idmarca As String, ByVal idmodelo As String, ByVal idcond As String, ByVal Observa As String, _
                 ByVal Pasillo As String, ByVal Pos As String, ByVal idPasillo As String, ByVal idPos As String, ByVal motivo As String, _
                 ByVal isnew As String, ByVal iser As String, ByVal idrel As String _
                 , ByVal actualiza As String, ByVal cerrado As String, ByVal aviso As String)
        Try
            Dim txt As String = ""
            ' Counts detail rows already saved under the same order (motivo_entrada). If that
            ' number is above zero, the user must confirm before the part is added.
            txt = getdato2("Select count(*) as dato from tbldetalles_guia where motivo_entrada ='" & sqlTexto(motivo.Trim) & "'", "dato")
            If Val(txt) > 0 Then
                If MessageBox.Show("La orden: " & motivo & " ya cuenta con " & txt & " registro(s), desea continuar?", "Agregar refacción", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Else : Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        ' Values go in by position, not by column name, so this argument order must match the
        ' grid's column order. The readers in cargarow and cerrar depend on those column names.
        Grid.Rows.Add(clave, linea, modelo_terminal, inventario, cantidad, desc, marca, modelo, serie, cond, Observa, idlinea, iddesc, idmarca, idmodelo, idcond, Pasillo, Pos, idPasillo, idPos, motivo, isnew, iser, idrel _
                            , actualiza, cerrado, aviso)
        ' One row is left out of the count, matching the RowCount - 2 bounds used elsewhere.
        lbltot.Text = "Total: " & Grid.RowCount - 1
    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' A guide must be chosen first; the part-entry form is then opened as an MDI child.
        If txtOrigen.Text.Length <= 0 Then
            MessageBox.Show("Seleccione antes la guia")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        With frmagregaRefaccion
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds one HTML table row from grid row cual, with the 13 cells in the same order as the
    ''' header written in cerrar. The origen and empresa values are written into every row, and the
    ''' guide text comes from txtOrigen.
    ''' </summary>
    Private Function cargarow(ByVal cual As Integer) As String
        Dim guia As String = txtOrigen.Text
        Dim cerrado As String = Grid.Rows(cual).Cells.Item("cerrado").Value
        Dim marca As String = Grid.Rows(cual).Cells.Item("marca").Value
        Dim modelo As String = Grid.Rows(cual).Cells.Item("modelo").Value
        Dim ubicacion As String = Grid.Rows(cual).Cells.Item("Pasillo").Value
        Dim serie As String = Grid.Rows(cual).Cells.Item("serie").Value
        Dim inventario As String = Grid.Rows(cual).Cells.Item("inventario").Value
        Dim posicion As String = Grid.Rows(cual).Cells.Item("posicion").Value
        Dim linea As String = Grid.Rows(cual).Cells.Item("linea").Value
        Dim desc As String = Grid.Rows(cual).Cells.Item("descripcion").Value
        Dim cond As String = Grid.Rows(cual).Cells.Item("Condicion").Value
        Dim cantidad As String = Grid.Rows(cual).Cells.Item("Cantidad").Value
        Dim motivo As String = Grid.Rows(cual).Cells.Item("Motivo").Value
        Dim obs As String = Grid.Rows(cual).Cells.Item("Observaciones").Value
        Dim txt As String = ""
        txt += " <tr> "
        txt += " <td>" & origen & "</td> "
        txt += " <td>" & inventario & "</td>"
        txt += " <td>" & cantidad & "</td>"
        txt += " <td>" & desc & "</td>"
        txt += " <td>" & marca & "</td>"
        txt += " <td>" & modelo & "</td>"
        txt += " <td>" & serie & "</td>"
        txt += " <td>" & cond & "</td>"
        txt += " <td>" & motivo & "</td>"
        txt += " <td>" & empresa & "</td>"
        txt += " <td>" & guia & "</td>"
        Try
            ' Marks the status CERRADO when the row's cerrado text contains its order and the
            ' order is longer than one character. For example, cerrado "OR-15,OR-16" with motivo
            ' "OR-15" gives CERRADO. A null cell throws on Trim, and the Catch then writes the raw
            ' cerrado value.
            If (cerrado.Trim.Contains(motivo.Trim) And motivo.Length > 1) Then
                txt += " <td>" & "CERRADO" & "</td>"
            Else
                txt += " <td>" & cerrado & "</td>"
            End If
        Catch ex As Exception
            txt += " <td>" & cerrado & "</td>"
        End Try

        txt += " <td>" & obs & "</td>"
        txt += " </tr>"
        Return txt
    End Function
    ''' <summary>
    ''' Same row builder as cargarow, but it indexes into the selected rows instead of all rows.
    ''' </summary>
    Private Function cargarowsel(ByVal cual As Integer) As String
        Dim guia As String = txtOrigen.Text
        Dim cerrado As String = Grid.SelectedRows(cual).Cells.Item("cerrado").Value
        Dim marca As String = Grid.SelectedRows(cual).Cells.Item("marca").Value
        Dim modelo As String = Grid.SelectedRows(cual).Cells.Item("modelo").Value
        Dim ubicacion As String = Grid.SelectedRows(cual).Cells.Item("Pasillo").Value
        Dim serie As String = Grid.SelectedRows(cual).Cells.Item("serie").Value
        Dim inventario As String = Grid.SelectedRows(cual).Cells.Item("inventario").Value
        Dim posicion As String = Grid.SelectedRows(cual).Cells.Item("posicion").Value
        Dim linea As String = Grid.SelectedRows(cual).Cells.Item("linea").Value
        Dim desc As String = Grid.SelectedRows(cual).Cells.Item("descripcion").Value
        Dim cond As String = Grid.SelectedRows(cual).Cells.Item("Condicion").Value
        Dim cantidad As String = Grid.SelectedRows(cual).Cells.Item("Cantidad").Value
        Dim motivo As String = Grid.SelectedRows(cual).Cells.Item("Motivo").Value
        Dim obs As String = Grid.SelectedRows(cual).Cells.Item("Observaciones").Value
        Dim txt As String = ""
        txt += " <tr> "
        txt += " <td>" & origen & "</td> "
        txt += " <td>" & inventario & "</td>"
        txt += " <td>" & cantidad & "</td>"
        txt += " <td>" & desc & "</td>"
        txt += " <td>" & marca & "</td>"
        txt += " <td>" & modelo & "</td>"
        txt += " <td>" & serie & "</td>"
        txt += " <td>" & cond & "</td>"
        txt += " <td>" & motivo & "</td>"
        txt += " <td>" & empresa & "</td>"
        txt += " <td>" & guia & "</td>"
        Try
            If (cerrado.Trim.Contains(motivo.Trim) And motivo.Length > 1) Then
                txt += " <td>" & "CERRADO" & "</td>"
            Else
                txt += " <td>" & cerrado & "</td>"
            End If
        Catch ex As Exception
            txt += " <td>" & cerrado & "</td>"
        End Try

        txt += " <td>" & obs & "</td>"
        txt += " </tr>"
        Return txt

    End Function
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        cerrar()
    End Sub
    ''' <summary>
    ''' Saves the grid for the selected guide and sends the receipt. The steps, in order, are:
    ''' validate, build the email header, insert each part and its guide detail, mark the entry
    ''' finished, open the mail form, then reload the lists.
    ''' </summary>
    Private Sub cerrar()
        Dim i As Integer = 0
        If txtOrigen.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione antes la guia")
            Exit Sub
        End If

        Try
            ' Each pass clears the selection and moves the current cell, so the loop ends with
            ' only the last row selected. Errors here are swallowed.
            For i = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try

        Try
            For i = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try

        Dim txt As String = "Que tal buen dia, confirmo la recepcion de la siguiente guia: " & txtOrigen.Text & "<br>"
        Dim txt2 As String = "Buen dia, confirmo la recepcion de la guia: " & txtOrigen.Text & "<br>"
        ' Recipients are stored per origin. Spaces are removed and semicolons become commas, so
        ' "a; b" becomes "a,b".
        Dim correos As String = getdato("select correo as dato from tblorigenes where nombre_origen ='" & sqlTexto(origen) & "'", "dato")
        correos = correos.Replace(" ", "")
        correos = correos.Replace(";", ",")
        Dim asunto As String = "Entrada: " & origen & " " & empresa & " " & txtOrigen.Text
        ' The greeting built above is discarded here; txt is reused as the HTML table that
        ' accumulates the saved rows.
        txt = ""
        txt += "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
        txt += " <tr>"

        txt += " <th bgcolor=""#006600"">ORIGEN</th>"
        txt += " <th bgcolor=""#006600"">INVENTARIO</th>"
        txt += " <th bgcolor=""#006600"">CANT</th>"
        txt += " <th bgcolor=""#006600"">DESCRIPCION</th>"
        txt += " <th bgcolor=""#006600"">MARCA</th>"
        txt += " <th bgcolor=""#006600"">MODELO</th>"
        txt += " <th bgcolor=""#006600"">SERIE</th>"
        txt += " <th bgcolor=""#006600"">CONDICION</th>"
        txt += " <th bgcolor=""#006600"">REPORTE</th>"
        txt += " <th bgcolor=""#006600"">EMPRESA</th>"
        txt += " <th bgcolor=""#006600"">GUIA</th>"
        txt += " <th bgcolor=""#006600"">STATUS ORDEN</th>"
        txt += " <th bgcolor=""#006600"">OBSERVACIONES</th>"
        txt += " </tr>"

        ' A total below zero means the grid holds no part rows beyond the one always excluded, so
        ' nothing is saved.
        Dim total As Integer = Grid.RowCount - 2
        If total < 0 Then
            MessageBox.Show("Debe antes ingresar las refaciones de la guia")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' This runs after the empty-grid check, so it takes effect only when there are parts to
        ' save.
        pfExecQuery("update tblProvisional set status = 1 where guia = '" & sqlTexto(txtOrigen.SelectedValue.ToString) & "'", Nothing)
        For i = 0 To total
            Dim clave As String = Grid.Rows(i).Cells.Item("clave").Value
            ' The iddescripcion cell is matched against NombreDescripcion, and the idmodelo and
            ' idmarca cells against model and brand names. These cells therefore hold names, and
            ' the lookups turn them into ids.
            Dim iddesc As String = getdato("select iddescripcion as dato from tblDescripcion where [NombreDescripcion] ='" & sqlTexto(Grid.Rows(i).Cells.Item("iddescripcion").Value) & "'", "dato")
            Dim idlinea As String = Grid.Rows(i).Cells.Item("idlinea").Value
            Dim idmodelo As String = getdato("select idmodelos_ref as dato from tblmodelos_ref inner join tblMarcas_ref on idmarca_ref = idmarcas_ref where nombre_modelo_ref ='" & sqlTexto(Grid.Rows(i).Cells.Item("idmodelo").Value) & "' and nombre_marca_ref ='" & sqlTexto(Grid.Rows(i).Cells.Item("idmarca").Value) & "'", "dato")
            Dim isserie As String = Grid.Rows(i).Cells.Item("LlevaSerie").Value
            Dim fecha As String = pfFechaSQL(Now())
            Dim isnew As String = Grid.Rows(i).Cells.Item("EsNueva").Value
            Dim observaciones As String = Grid.Rows(i).Cells.Item("Observaciones").Value
            Dim idcond As String = Grid.Rows(i).Cells.Item("idcondicion").Value
            Dim inventario As String = Grid.Rows(i).Cells.Item("inventario").Value
            Dim idposicion As String = Grid.Rows(i).Cells.Item("idposicion").Value
            Dim serie As String = Grid.Rows(i).Cells.Item("serie").Value
            Dim cantidad As String = Grid.Rows(i).Cells.Item("Cantidad").Value
            Dim motivo As String = Grid.Rows(i).Cells.Item("Motivo").Value
            Dim idrel As String = Grid.Rows(i).Cells.Item("idRelacion").Value
            Dim actualiza As String = Grid.Rows(i).Cells.Item("Actualiza").Value
            Dim cerrado As String = Grid.Rows(i).Cells.Item("Cerrado").Value
            Dim aviso As String = Grid.Rows(i).Cells.Item("Aviso").Value
            Dim cond As String = Grid.Rows(i).Cells.Item("Condicion").Value
            Dim desc As String = Grid.Rows(i).Cells.Item("Descripcion").Value
            Dim marca As String = Grid.Rows(i).Cells.Item("Marca").Value
            Dim modelo As String = Grid.Rows(i).Cells.Item("Modelo").Value
            Dim linea As String = Grid.Rows(i).Cells.Item("Linea").Value
            Dim comando As String = ""
            ' The Actualiza flag picks the statement. A "0" inserts a new part and a "3" updates a
            ' returning one. Because the "3" check runs later, it replaces any command set
            ' earlier.
            If actualiza.Contains("0") Then
                If isserie.Contains("1") Then 'entro con serie, verificamos si existe, en tal caso se debe insertar, en otro lado se debe actualizar
                    comando = ""
                    ' The insert is wrapped in If Not Exists on no_inventario, so running it again
                    ' for an inventory number that already exists adds nothing.
                    comando += " If Not Exists(select * from tblRefacciones where no_inventario='" & sqlTexto(inventario.Trim) & "')"
                    comando += " Begin "
                    comando = comando & " insert into tblRefacciones( [clave],[idDescripcion],[idLinea],[idModelo],[llevaSerie],[fecha_entrada],[isnew],[estado],[idcondicion],[no_inventario],[idalmacen],[fecha_inventario],[serie],[cantidad],almacen,idrel,aviso,motivo)"
                    comando = comando & " values( '" & sqlTexto(clave) & "'," & sqlNumero(iddesc) & "," & sqlNumero(idlinea) & "," & sqlNumero(idmodelo) & "," & sqlNumero(isserie) & "," & pfFechaSQL(Now()) & "," & sqlNumero(isnew) & ",'" & sqlTexto(observaciones) & "'," & sqlNumero(idcond) & ",'" & sqlTexto(inventario) & "'," & sqlNumero(idposicion) & "," & fecha & ",'" & sqlTexto(serie) & "'," & sqlNumero(cantidad) & ",1," & sqlNumero(idrel) & ",'" & sqlTexto(aviso) & "','" & sqlTexto(motivo) & "')"
                    comando = comando & " END"

                Else 'revisamos si en refacciones hay un registro al cual debemos actualizar la serie, osea si hay entrada de una pieza con previa relación
                    Dim existe As String = "select count(idrel) as dato from tblrefacciones where idrel=" & sqlNumero(idrel)
                    existe = getdato(existe, "dato")
                    Dim cmd = "insert into tblRefacciones( [clave],[idDescripcion],[idLinea],[idModelo],[llevaSerie],[fecha_entrada],[isnew],[estado],[idcondicion],[no_inventario],[idalmacen],[fecha_inventario],[serie],[cantidad],almacen,idrel,aviso,motivo)"
                    ' This insert has no existence guard and always writes cantidad as 1, so each
                    ' run adds one row.
                    cmd = cmd & "values( '" & sqlTexto(clave) & "'," & sqlNumero(iddesc) & "," & sqlNumero(idlinea) & "," & sqlNumero(idmodelo) & "," & sqlNumero(isserie) & "," & pfFechaSQL(Now()) & "," & sqlNumero(isnew) & ",'" & sqlTexto(observaciones) & "'," & sqlNumero(idcond) & ",'" & sqlTexto(inventario) & "'," & sqlNumero(idposicion) & "," & pfFechaSQL(Now()) & ",'" & sqlTexto(serie) & "',1,1," & sqlNumero(idrel) & ",'" & sqlTexto(aviso) & "','" & sqlTexto(motivo) & "')"

                    comando = cmd
                End If
            End If
            If actualiza.Contains("1") Then
            End If
            If actualiza.Contains("2") Then
            End If
            If actualiza.Contains("3") Then 'RETORNANDO REFACCION-->>ACTUALIZACION
                ' A returning part is matched by inventory number and is marked not new, with
                ' estado_ref reset to 0. Its condition, position, serial and estado text are
                ' overwritten.
                comando = "update tblRefacciones set isnew=0,[estado] ='" & sqlTexto(observaciones) & "',[idcondicion]= " & sqlNumero(idcond) & ",[idalmacen] = " & sqlNumero(idposicion) & ", serie='" & sqlTexto(serie) & "',estado_ref=0  where no_inventario = '" & sqlTexto(inventario) & "'"
            End If



            Try
                Dim k As Integer = 1
                Dim uso As String = comando
                ' The statement runs Val(cantidad) times. With cantidad 3, the unguarded insert
                ' adds three rows of quantity 1, while the guarded insert adds one row and the two
                ' later runs do nothing.
                For k = 1 To Val(cantidad)
                    comando = pfExecQuery(uso, Nothing)
                Next
                ' Only the result of the last run is checked, and a result containing "0" counts
                ' as a failure. On success the row is added to the email table.
                If comando.Contains("0") Then
                    MessageBox.Show("Datos no insertados, tag: " & inventario)
                Else
                    txt += cargarow(i)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try



            'añadimos a details.

            Try
                ' The id starts empty, and only a positive id from the lookup counts as found.
                Dim idref As String = ""
                Dim k As Integer = 0
                Dim encontrado As Boolean = False
                ' The same lookup runs up to eleven times. The part is matched by description,
                ' line, model, brand and inventory through tblrelacion, and the first positive id
                ' ends the retries.
                For k = 0 To 10
                    idref = getdato("SELECT idrefacciones as dato from tblRefacciones inner join tblrelacion on idrel=idrelacion where Descripcion = '" & sqlTexto(desc) & "' and Linea = '" & sqlTexto(linea) & "' and Modelo= '" & sqlTexto(modelo) & "' and Marca= '" & sqlTexto(marca) & "' and no_inventario = '" & sqlTexto(inventario) & "'", "dato")
                    If Val(idref) > 0 Then
                        encontrado = True
                        Exit For
                    End If
                Next
                ' Only a warning is shown here, and the detail insert below is skipped for this
                ' part.
                If encontrado = False Then
                    MessageBox.Show("ocurrió un error con el inventario:" & inventario & " valide si se encuentra en sus refacciones, en caso contrario vuelva a ingresar la entrada")
                    Continue For
                End If
                ' The guard on part id, entry id and order keeps a second save of the same guide
                ' from duplicating detail rows. The row stores the guide text, the entry id and
                ' responsable 0.
                Dim comando2 As String = " If Not Exists(select * from tbldetalles_guia where idref=" & sqlNumero(idref) & " and identrada = " & sqlNumero(txtOrigen.SelectedValue.ToString()) & " and motivo_entrada = '" & sqlTexto(motivo) & "')"
                comando2 += " Begin "
                comando2 = comando2 & " insert into tbldetalles_guia ([guia],[idref],[cantidad],[fecha],[responsable],cerrado,identrada,motivo_entrada,aviso_entrada,Condicion_Entrada) values ('" & sqlTexto(txtOrigen.Text) & "'," & sqlNumero(idref) & "," & sqlNumero(cantidad) & "," & pfFechaSQL(Now()) & ",0,'" & sqlTexto(cerrado) & "'," & sqlNumero(txtOrigen.SelectedValue.ToString()) & ",'" & sqlTexto(motivo) & "','" & sqlTexto(aviso) & "','" & sqlTexto(cond) & "')"
                comando2 = comando2 & " END"
                comando = pfExecQuery(comando2, Nothing)
                If comando.Contains("0") Then
                    MessageBox.Show("Datos no insertados, log detalles guia")
                End If
            Catch ex As Exception

            End Try

        Next

        Try
            ' Setting finalizado=1 removes the guide from the list that cargar loads.
            Dim cmdx As String = "update tblnuevaentrada set finalizado=1 where idnuevaentrada = '" & sqlTexto(txtOrigen.SelectedValue.ToString.Trim) & "'"
            cmdx = pfExecQuery(cmdx, Nothing)
            If cmdx.Contains("0") Then
                MessageBox.Show("Datos no insertados actualizar guia")
            End If
        Catch ex As Exception

        End Try


        txt += "</table>"
        Dim nombre As String = ""
        Dim mail As String = ""
        Dim puesto As String = ""
        Try
            ' The user name comes from a stored application setting. getdatos2 returns the three
            ' fields separated by "|", and they are split in that order. If any step fails, the
            ' three values stay blank.
            Dim id As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            Dim datos As String = getdatos2("select funNombre_Usuario, fun_mail,funPuesto   from tblFuncionarios where funId = " & id, 3)
            Dim aux() = datos.Split("|")
            nombre = aux(0)
            mail = aux(1)
            puesto = aux(2)

        Catch ex As Exception

        End Try
        'Enviamos el correo a recepcion de activos online
        With frmmail_refacciones
            .iscod = True
            .asunto = asunto
            .para = correos
            .saludo = txt2
            .mensaje = txt2
            .tabla = txt
            .MdiParent = frmPrincipalEx
            .Location = Me.Location
            .de = nombre
            .nombre = mail
            .puesto = puesto
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        ' The guide and position lists reload so the finished guide disappears from txtOrigen;
        ' cargarguia then runs.
        cargar()
        Try
            Dim sql As String = "SELECT idposiciones,nombre from tblposiciones order by nombre asc"
            lfCargarCatalogoIDConsulta(txtposicion, "idposiciones", "nombre", sql)
        Catch ex As Exception

        End Try
        cargarguia()
    End Sub
End Class
