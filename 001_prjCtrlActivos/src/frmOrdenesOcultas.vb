''' <summary>
''' Loads provisional log entries for the motivo typed in txtdato into a grid and, for the rows the
''' user selects, moves them into tblRefacciones and records each one in tbldetalles_guia. The
''' search button calls cargarguia, which clears the grid and has provisional query tblProvisionalog
''' joined to tblrelacion, keeping the idprovisional key in the idnueva column. The toolbar button
''' runs cerraruno, which works only from the cell values provisional put in the grid and checks
''' txtdato again before writing. For each selected row it first sets status 1 in tblProvisional,
''' then inserts or updates the inventory row, finds its idrefacciones and adds the guide detail.
''' </summary>
Public Class frmOrdenesOcultas
    Dim filasel As Integer = 0

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        cargarguia()
        ' One is taken off the grid's row count before it is shown, the same one-row allowance
        ' cerraruno makes when it demands at least two rows.
        lbltot.Text = "Total: " & Grid.RowCount - 1
    End Sub
    Private Sub cargarguia()
        Cursor = Cursors.WaitCursor
        filasel = 0
        Try
            Grid.Rows.Clear()
            ' Any failure in the query or the grid fill is caught here and only shown in a
            ' message, so the grid may be left partly filled.
            provisional(txtdato.Text)
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Quotes in cual are doubled so the motivo can sit inside the SQL string literal of the
    ''' filter.
    ''' </summary>
    Public Sub provisional(cual As String)
        Dim cadena As String = "SELECT " &
                               "tblProvisionalog.idprovisional,tblProvisionalog.clave, tblProvisionalog.linea, " &
                        "tblrelacion.modelo_terminal, tblProvisionalog.inventario, tblProvisionalog.cantidad, tblProvisionalog.descripcion, tblProvisionalog.marca, tblProvisionalog.modelo, " &
                          "tblProvisionalog.serie, tblProvisionalog.condicion, tblProvisionalog.observaciones, tblProvisionalog.idlinea, tblProvisionalog.iddescripcion, " &
                        "tblProvisionalog.idmarca, tblProvisionalog.idmodelo, tblProvisionalog.idcondicion, tblProvisionalog.pasillo, tblProvisionalog.posicion, " &
                        "tblProvisionalog.idpasillo, tblProvisionalog.idposicion, tblProvisionalog.motivo, tblProvisionalog.esnueva, tblProvisionalog.llevaserie, " &
                        "tblProvisionalog.idrelacion, tblProvisionalog.actualiza, tblProvisionalog.cerrado, " &
                          "tblProvisionalog.aviso, tblProvisionalog.guia FROM tblProvisionalog " &
                                " inner Join tblrelacion On tblrelacion.clave = tblProvisionalog.clave " & _
                        " where tblProvisionalog.motivo='" & Replace(cual, "'", "''") & "'"
        Dim aComm As New SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection = pfAbrirConexionEx()
        Dim DtrAux As DataTable
        Try
            cn.Open()
            aComm.Connection = cn
            aComm.CommandType = CommandType.Text
            ' The connection is opened here and disposed in Finally right after the select
            ' returns, so the DataTable is read after the connection is gone.
            DtrAux = pfExecQuerySelect(cadena, cn).Tables(0)
        Finally
            aComm.Dispose()
            cn.Dispose()
        End Try
        Dim j As Integer = 0
        Dim i As Integer = 0
        For j = 0 To DtrAux.Rows.Count - 1
            Grid.Rows.Add()
            ' The query returns 29 columns, so cells 0 to 27 receive result columns 1 to 28, from
            ' clave through guia; idprovisional (column 0) goes only to the idnueva column.
            For i = 0 To 27
                Grid.Rows(j).Cells(i).Value = DtrAux.Rows(j).Item(i + 1).ToString
            Next

            Grid.Rows(j).Cells("idnueva").Value = DtrAux.Rows(j).Item("idprovisional").ToString
        Next

        ' Walking backwards keeps the indexes of rows not yet visited valid while rows are
        ' removed.
        For j = Grid.Rows.Count - 1 To 0 Step -1
            Try
                ' Rows whose first cell (clave) text is 0 or 1 characters long are dropped; a row
                ' whose first cell is Nothing throws, the empty Catch swallows it, and that row
                ' stays.
                If Grid.Rows(j).Cells(0).Value.ToString.Length.ToString <= 1 Then
                    Grid.Rows.RemoveAt(j)
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Private Sub cerraruno()
        Dim cual As Integer = 0
        Dim cuantas As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        Dim idprov As String
        Try
            If cuantas > 0 Then
                ' Fewer than two grid rows stops the process before anything is written.
                If Grid.RowCount - 2 < 0 Then
                    MessageBox.Show("Debe antes ingresar las refaciones de la guia")
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The same motivo is refused once tbldetalles_guia has any row for it; txtdato is
                ' trimmed and uppercased here, while provisional filters on the raw text.
                If Convert.ToInt32(getdato2("select count(*) as dato from tbldetalles_guia where motivo_entrada = '" + txtdato.Text.Trim.ToUpper.Replace("'", "''") + "'", "dato")) > 0 Then
                    MessageBox.Show("Este motivo ya tiene su ingreso consulte sus detalles")
                    Exit Sub
                End If
                For cual = 0 To cuantas - 1
                    idprov = Grid.SelectedRows(cual).Cells("idnueva").Value.ToString
                    Dim cadactualiza As String = "update tblProvisional set status = 1 where idprovisional = " & idprov.Trim
                    pfExecQuery(cadactualiza, Nothing)
                    pfExecQuery(cadactualiza, Nothing)
                Next
            Else
                MessageBox.Show("Seleccione al menos un registro de la tabla")
                Exit Sub
            End If
        Catch ex As Exception
            ' This message covers every error in the block, including a non-numeric count from
            ' getdato2, and it returns before any inventory insert, even if some status updates
            ' already ran.
            MessageBox.Show("Guarde antes la guía para continuar con el ingreso de la refacción")
            Exit Sub
        End Try

        For cual = 0 To cuantas - 1
            Dim claver As String = Grid.SelectedRows(cual).Cells("clave").Value
            Dim iddescripcion As String = getdato("select iddescripcion as dato from tblDescripcion where [NombreDescripcion] ='" & textoSql(Grid.SelectedRows(cual).Cells("iddescripcion").Value) & "'", "dato")

            Dim idlineal As String = Grid.SelectedRows(cual).Cells("idlinea").Value
            Dim idmodelo As String = getdato("select idmodelos_ref as dato from tblmodelos_ref inner join tblMarcas_ref on idmarca_ref = idmarcas_ref where nombre_modelo_ref ='" & textoSql(Grid.SelectedRows(cual).Cells("idmodelo").Value) & "' and nombre_marca_ref ='" & textoSql(Grid.SelectedRows(cual).Cells("idmarca").Value) & "'", "dato")

            Dim llevaserie As String = Grid.SelectedRows(cual).Cells("LlevaSerie").Value
            Dim fecharegistro As String = pfFechaSQL(Now)
            Dim esnueva As String = Grid.SelectedRows(cual).Cells("EsNueva").Value

            Dim observaciones As String = Replace(CStr(Grid.SelectedRows(cual).Cells("Observaciones").Value), "'", "''")
            Dim idcondicion As String = Grid.SelectedRows(cual).Cells("idcondicion").Value


            Dim notag As String = Grid.SelectedRows(cual).Cells("inventario").Value
            Dim idposicion As String = Grid.SelectedRows(cual).Cells("idposicion").Value
            Dim nserie As String = Grid.SelectedRows(cual).Cells("serie").Value
            Dim cantidad As String = Grid.SelectedRows(cual).Cells("Cantidad").Value
            Dim motivo As String = Replace(CStr(Grid.SelectedRows(cual).Cells("Motivo").Value), "'", "''")
            Dim idrelacion As String = Grid.SelectedRows(cual).Cells("idRelacion").Value
            Dim actualiza As String = Grid.SelectedRows(cual).Cells("Actualiza").Value
            Dim cerrado As String = Replace(CStr(Grid.SelectedRows(cual).Cells("Cerrado").Value), "'", "''")
            Dim aviso As String = Replace(CStr(Grid.SelectedRows(cual).Cells("Aviso").Value), "'", "''")
            Dim condicion As String = Grid.SelectedRows(cual).Cells("Condicion").Value
            Dim iddoc As String = Grid.SelectedRows(cual).Cells("idnueva").Value
            ' The idprovisional value held in idnueva is used as the idnuevaentrada key to fetch
            ' the guide number.
            Dim guia As String = getdato("  select guia from tblnuevaentrada where idnuevaentrada = " & iddoc, "guia")
            Dim descripcioninventario As String = Grid.SelectedRows(cual).Cells("Descripcion").Value
            Dim marcainventario As String = Grid.SelectedRows(cual).Cells("Marca").Value
            Dim modeloinventario As String = Grid.SelectedRows(cual).Cells("Modelo").Value
            Dim lineainventario As String = Grid.SelectedRows(cual).Cells("Linea").Value

            Dim cadins As String = ""
            ' Actualiza is checked by substring: a value holding 0 builds an insert, a value
            ' holding 3 builds an update, and because the update is assigned later it wins when
            ' both match; with neither, cadins stays empty.
            If actualiza.Contains("0") Then 'pasar a inventario
                If llevaserie.Contains("1") Then
                    ' hay serie se debe revisar antes de insertar que no se encuentre ya su no de activo
                    cadins = ""
                    ' The IF NOT EXISTS guard makes the insert do nothing when the inventory
                    ' number is already in tblRefacciones.
                    cadins = cadins & " If Not Exists(select * from tblRefacciones where no_inventario='" & textoSql(notag) & "')"
                    cadins = cadins & " Begin "
                    cadins = cadins & " insert into tblRefacciones( [clave],[idDescripcion],[idLinea],[idModelo],[llevaSerie],[fecha_entrada],[isnew],[estado],[idcondicion],[no_inventario],[idalmacen],[fecha_inventario],[serie],[cantidad],almacen,idrel,aviso)"
                    cadins = cadins & " values( '" & textoSql(claver) & "'," & iddescripcion & "," & idlineal & "," & idmodelo & "," & llevaserie & "," &
                       pfFechaSQL(Now) & "," & esnueva & ",'" & observaciones & "'," &
                       idcondicion & ",'" & textoSql(notag) & "'," & idposicion & "," & fecharegistro & ",'" & textoSql(nserie) & "'," & cantidad & ",1," & idrelacion & ",'" & aviso & "')"
                    cadins = cadins & " END"
                Else 'no lleva serie
                    Dim cadcantres As String = "select count(idrel) as dato from tblrefacciones where idrel=" & idrelacion
                    cadcantres = getdato(cadcantres, "dato")
                    cadins = "insert into tblRefacciones( [clave],[idDescripcion],[idLinea],[idModelo],[llevaSerie],[fecha_entrada],[isnew],[estado],[idcondicion],[no_inventario],[idalmacen],[fecha_inventario],[serie],[cantidad],almacen,idrel,aviso)"
                    cadins = cadins & "values( '" & textoSql(claver) & "'," & iddescripcion & "," & idlineal & "," & idmodelo & "," & llevaserie & "," &
                        pfFechaSQL(Now) & "," & esnueva & ",'" & observaciones & "'," &
                        idcondicion & ",'" & textoSql(notag) & "'," & idposicion & "," & pfFechaSQL(Now) & ",'" & textoSql(nserie) & "',1,1," & idrelacion & ",'" & aviso & "')"

                End If
            End If
            If actualiza.Contains("3") Then
                ' The update finds the existing part by no_inventario and sets it to not new, with
                ' the grid's condition, location, serial and observations.
                cadins = "update tblRefacciones set isnew=0,[estado] ='" & observaciones & "',[idcondicion]= " & idcondicion & ",[idalmacen] = " & idposicion & ", serie='" & textoSql(nserie) & "',estado_ref=0  where no_inventario = '" & textoSql(notag) & "'"

            End If

            Try
                Dim i As Integer = 1
                Dim cadaux As String = cadins
                ' In the serial branch the repeats add nothing after the first, because of the IF
                ' NOT EXISTS guard; a cantidad that Val reads as 0 runs no statement.
                For i = 1 To Val(cantidad)
                    cadins = pfExecQuery(cadaux, Nothing)
                Next
                ' Only the text returned by the last run is checked, and a result containing 0 is
                ' reported as not inserted.
                If cadins.Contains("0") Then
                    MessageBox.Show("Datos no insertados, tag: " & notag)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Dim keyref As String = "1"
                Dim i As Integer = 0
                Dim encontrado As Boolean = False
                ' The lookup is tried up to 11 times and stops at the first result that is neither
                ' -1 nor empty.
                For i = 0 To 10
                    ' The part is found by its description, line, model and brand names from
                    ' tblrelacion, together with its inventory number.
                    keyref = getdato("SELECT idrefacciones as dato from tblRefacciones inner join tblrelacion on idrel=idrelacion where Descripcion = '" & textoSql(descripcioninventario) & "' and Linea = '" & textoSql(lineainventario) & "' and Modelo= '" & textoSql(modeloinventario) & "' and Marca= '" & textoSql(marcainventario) & "' and no_inventario = '" & textoSql(notag) & "'", "dato")
                    If Not keyref.Trim.Equals("-1") AndAlso keyref.Trim.Length > 0 Then
                        encontrado = True
                        Exit For
                    End If

                Next
                If Not encontrado Then
                    MessageBox.Show("ocurrió un error con el inventario:" & notag & " valide si se encuentra en sus refacciones, en caso contrario vuelva a ingresar la entrada")
                    ' Without a found key the detail insert is skipped and the loop moves to the
                    ' next selected row.
                    Continue For
                End If

                ' The guard on idref and identrada stops a second detail row for the same part and
                ' entry when the process is run again.
                Dim cadinsert As String = " If Not Exists(select * from tbldetalles_guia where idref=" & keyref & " and identrada = " & iddoc & ")"
                cadinsert = cadinsert & " Begin "
                cadinsert = cadinsert & " insert into tbldetalles_guia ([guia],[idref],[cantidad],[fecha],[responsable],cerrado,identrada,motivo_entrada,aviso_entrada,Condicion_Entrada) values ('" & textoSql(guia) & "'," & keyref & "," & cantidad & "," & pfFechaSQL(Now) & ",0,'" & cerrado & "'," & iddoc & ",'" & motivo & "','" & aviso & "','" & textoSql(condicion) & "')"
                cadinsert = cadinsert & " END"
                cadins = pfExecQuery(cadinsert, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al registrar el detalle de la guía, tag: " & notag & " " & ex.Message)
            End Try

        Next

    End Sub

    ''' <summary>
    ''' CStr turns Nothing into an empty string, and doubling single quotes lets the value be placed
    ''' inside a SQL string literal.
    ''' </summary>
    Private Function textoSql(valor As Object) As String
        Return Replace(CStr(valor), "'", "''")
    End Function

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Cursor = Cursors.WaitCursor
        ' The wait cursor is reset here after cerraruno returns by any of its exit paths.
        cerraruno()
        Cursor = Cursors.Default
    End Sub
End Class
