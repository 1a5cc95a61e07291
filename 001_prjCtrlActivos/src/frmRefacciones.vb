Imports System.IO
Imports prjCtrlActivos.mdlFunciones
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class frmRefacciones
    ''' <summary>
    ''' When True before the form loads, cargag lists only items with estado_ref 6, adds the latest
    ''' assigned destination as Sala_Salida, and hides the import and modify buttons. It is read
    ''' again on every reload of the listing.
    ''' </summary>
    Public salas As Boolean = False
    ''' <summary>
    ''' Line used to narrow the listing when neither salas nor _todo is set. It passes through
    ''' sqltxt before it goes into the query text.
    ''' </summary>
    Public _linea As String = ""
    ''' <summary>
    ''' When True, and salas is False, the listing covers every line instead of only _linea.
    ''' </summary>
    Public _todo As Boolean = False
    ''' <summary>
    ''' Bound to the same DataTable as Grid in Consultar. Both bindings read that table's default
    ''' view, so setting busca.Filter changes which rows Grid shows. The column search and the reset
    ''' button work this way, without a new query.
    ''' </summary>
    Private busca As New BindingSource
    ''' <summary>
    ''' Output path for ExportToExcel. tsbExportarListado_Click sets it just before the export,
    ''' because ExportToExcel writes wherever this points.
    ''' </summary>
    Private Flnm As String
    ''' <summary>
    ''' 1-based index of the search match currently selected by siguiente and Button3. 0 means no
    ''' match is selected yet. It is reset whenever the search text changes, so numbering restarts
    ''' from the first match.
    ''' </summary>
    Private conteobuscar As Integer = 0
    ''' <summary>
    ''' This field and the ones after it, down to observaciones, hold the selected row's values as
    ''' they were when Grid_RowEnter ran. guardar compares each of them with its text box to decide
    ''' which fields changed and what the old value was.
    ''' </summary>
    Dim clave As String
    Dim origen As String
    Dim posicion As String
    Dim serie As String
    Dim tag As String
    Dim orden As String
    Dim idselec As String
    Dim iddetallesguia As String
    Dim idnuevaentrada As String
    Dim condicion As String
    Dim observaciones As String
    ''' <summary>
    ''' Set to True when editing starts from tsbModificar.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Public text with the write-off details. tsbGuardar_Click requires more than one character
    ''' here before it accepts a condition containing "BAJ". guardar clears it after any condition
    ''' change.
    ''' </summary>
    Public detalles As String = ""
    ''' <summary>
    ''' Header text of the last clicked grid column, copied into cboFiltroColumna.
    ''' </summary>
    Dim colsel As String = ""

    ''' <summary>
    ''' Order matters here. The catalog combos are filled first, then the grid. The filter combo
    ''' comes last because it is built from the grid's columns, and those only exist after cargag
    ''' binds data.
    ''' </summary>
    Private Sub frmRefacciones_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        carga()
        cargag()
        lfCargarComboColumnas()
    End Sub
    ''' <summary>
    ''' Fills cboFiltroColumna with one entry per grid column and stores the grid column index as
    ''' item data, so an entry maps back to its column. Entries are appended, so each call adds to
    ''' whatever the list already holds. It is called again after each sheet import.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim lintCounter As Integer
        Dim lintIndex As Integer
        Dim lstrTemp As String

        For lintCounter = 0 To (Grid.ColumnCount - 1)
            lstrTemp = Grid.Columns(lintCounter).HeaderText

            ' InStr is 1-based and returns 0 when the text is absent. Taking InStr-1 characters
            ' drops the space and the parenthesised suffix, so "Fecha (dd)" becomes "Fecha". A
            ' column headed "Restringido" is left out of the list.
            If InStr(lstrTemp, " (") <> 0 Then
                lstrTemp = Strings.Left(lstrTemp, InStr(lstrTemp, " (") - 1)
            End If

            If lstrTemp <> "Restringido" Then
                lintIndex = cboFiltroColumna.Items.Add(lstrTemp)

                VB6.SetItemData(cboFiltroColumna, lintIndex, lintCounter)
            End If
        Next lintCounter
    End Sub

    ''' <summary>
    ''' Builds and runs the main listing query. Outside salas mode it is a UNION ALL of two parts.
    ''' The first part gives serialized items (llevaserie=1), one row each, with their latest entry
    ''' and maintenance details. The second part gives unserialized items grouped into one row per
    ''' relation, position, condition and state. Both parts must keep the same number and order of
    ''' columns (26). Result column names come from the first part.
    ''' </summary>
    Private Sub cargag()
        Dim str As String
        str = "  select idrel,idRefacciones,tblrelacion.clave,linea,tblrelacion.modelo_terminal,No_inventario,cantidad,descripcion,marca,modelo,serie,nombre_condicion,estado as observaciones,nombre as posicion, Observaciones as Observaciones_Entrada,"
        ' Each correlated subquery picks the newest entry record for this item, ordered by
        ' tbldetalles_guia.fecha desc. All six use the same joins and ordering, so they describe
        ' the same entry unless dates tie. In SQL Server, CONVERT(VARCHAR, ...) with no length
        ' gives at most 30 characters.
        str = str & " CONVERT(VARCHAR,(select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as origen,"
        str = str & " CONVERT(VARCHAR,(select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as Orden,"
        str = str & " CONVERT(VARCHAR,(select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as Aviso,"
        str = str & " CONVERT(VARCHAR,(select top 1 iddetalles_guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as iddetalles_guia,"
        str = str & " CONVERT(VARCHAR,(select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as idnuevaentrada,"
        str = str & " CONVERT(VARCHAR,(select top 1 tbldetalles_guia.fecha from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as fecha_entrada "

        ' Same pattern for maintenance exits in tblsalidas_manto_ref, with the newest chosen by
        ' fecha_salida. The destination name is reported as Origen_Mantenimiento.
        str = str & " ,CONVERT(VARCHAR,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Origen_Mantenimiento "
        str = str & " ,CONVERT(VARCHAR,(select top 1 Fecha_Salida from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Fecha_Salida_Almacen "
        str = str & " ,CONVERT(VARCHAR,(select top 1 fecha_regreso from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Fecha_Devolucion "
        str = str & " ,CONVERT(VARCHAR,(select top 1 Folio_Registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Folio_Laboratorio "

        ' The last column depends on the mode. In salas mode it is Sala_Salida, the destination of
        ' the latest assignment. Otherwise it is ESTADO, mapped from estado_ref: 0 gives
        ' 'ALMACEN', 1 gives 'ALMACEN PROV ASIGNADO', and any other value gives 'CON PROVEEDOR'.
        If salas = True Then str = str & " ,(select top 1 nombre_origen from [tblSolicitudes_ref]   inner join tblorigenes on idorigenes = iddestino where idRef_asignada = idrefacciones order by tblSolicitudes_ref.fecha_Asignacion desc) as Sala_Salida  " Else str = str & " ,IIF(estado_ref=0,'ALMACEN',IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) AS ESTADO"

        str = str & " from tblRefacciones"
        str = str & " inner join tblrelacion on idrelacion = idrel"
        str = str & " inner join tblPosiciones on idposiciones = idalmacen"
        str = str & " inner join tblCondiciones on idcondiciones = idcondicion"
        ' Mode precedence: salas beats _todo, and _todo beats _linea. The salas filter is only
        ' estado_ref=6, with no llevaserie restriction. The other modes take states 0, 1 and 2,
        ' and this first part keeps only serialized items.
        If salas = True Then
            str = str & " where (estado_ref=6) "
            ToolStripButton2.Visible = False
            tsbModificar.Visible = False
        ElseIf _todo = True Then
            str = str & " where (estado_ref=0 OR estado_ref=1 OR estado_ref=2) and tblrelacion.llevaserie=1"
        Else
            str = str & " where (estado_ref=0 OR estado_ref=1 OR estado_ref=2) and tblrelacion.llevaserie=1 and linea = '" & sqltxt(_linea) & "'"
        End If
        ' The grouped part for unserialized items is only added outside salas mode. In salas mode
        ' the query is the first part alone.
        If salas = False Then
            str = str & " union all "
            ' Fixed values fill the per-item columns. idRefacciones is '-1', so Val gives -1 and a
            ' grouped row can't be edited. Observaciones_Entrada is empty and the entry and
            ' maintenance columns read 'NA'. Example: three unserialized items with the same
            ' clave, position and condition appear as one row with cantidad 3.
            str = str + "    select distinct(idrel),'-1',tblrelacion.clave,linea,tblrelacion.modelo_terminal,No_inventario, 
count(*) as cantidad,
 descripcion,marca,modelo,serie,nombre_condicion,'' as observaciones,nombre as posicion,
 '', 'NA','NA','NA','NA','NA','NA','NA','NA','NA','NA',IIF(estado_ref=0,'ALMACEN',IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) "

            str = str & " from tblRefacciones"
            str = str & " inner join tblrelacion on idrelacion = idrel"
            str = str & " inner join tblPosiciones on idposiciones = idalmacen"
            str = str & " inner join tblCondiciones on idcondiciones = idcondicion"
            If salas = True Then
                str = str & " where estado_ref=6  and tblrelacion.llevaserie=0"
            ElseIf _todo = True Then
                str = str & " where (estado_ref=0 OR estado_ref=1 OR estado_ref=2)  and tblrelacion.llevaserie=0"
            Else
                str = str & " where (estado_ref=0 OR estado_ref=1 OR estado_ref=2)  and tblrelacion.llevaserie=0 and linea = '" & sqltxt(_linea) & "'"
            End If
            ' The grouping includes estado_ref and idalmacen, so the same kind of part in another
            ' state or position becomes a separate row with its own count.
            str = str + "   group by idrel,idalmacen,idcondicion,tblrelacion.clave,linea,tblrelacion.modelo_terminal,
  No_inventario,descripcion,marca,modelo,serie,nombre_condicion,nombre,estado_ref"
        End If
        Consultar(str)

        ' The hidden id columns stay in the table because Grid_RowEnter reads them. The Try covers
        ' result sets that lack one of these columns.
        Try
            Grid.Columns("idRefacciones").Visible = False
            Grid.Columns("iddetalles_guia").Visible = False
            Grid.Columns("idnuevaentrada").Visible = False
            Grid.Columns("idrel").Visible = False
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Runs a query on the connection string from AccesoBD and binds the first result table to both
    ''' Grid and busca. On any failure the exception message is shown and the grid keeps its
    ''' previous data. The total label is refreshed from the grid row count in either case.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim acceso As New AccesoBD
        Dim conexion As String = ""

        conexion = acceso.Cadena
        Dim adaptador As New SqlClient.SqlDataAdapter(consulta, conexion)
        Dim DBDataSet As New DataSet
        Try
            adaptador.Fill(DBDataSet, "tabla1")
            ' Fill opens and closes the adapter's own connection itself, so no connection object
            ' is kept open here.
            adaptador.Dispose()

            Grid.DataSource = DBDataSet.Tables(0)
            busca.DataSource = DBDataSet.Tables(0)

        Catch ex As Exception
            adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try

            lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString


        Catch ex As Exception

        End Try
    End Sub




    ''' <summary>
    ''' Loads the three edit combos (position, origin, condition) with id and name pairs from their
    ''' catalog tables. Each load has its own Try, so one failing catalog does not stop the others,
    ''' and a failure leaves that combo as it was without a message.
    ''' </summary>
    Private Sub carga()
        Try
            lfCargarCatalogoID(txtposicion, "idposiciones", "nombre", "tblposiciones")
        Catch ex As Exception

        End Try
        Try
            lfCargarCatalogoID(txtorigen, "idorigenes", "nombre_origen", "tblorigenes")
        Catch ex As Exception

        End Try
        Try
            lfCargarCatalogoID(txtcondicion, "idcondiciones", "nombre_condicion", "tblcondiciones")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtpasillo_SelectedValueChanged(sender As Object, e As System.EventArgs)

    End Sub


    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters the rows already loaded instead of querying the server again. The combo text becomes
    ''' the column name in a DataView filter expression. Example: column marca and text AB give
    ''' "marca like '%AB%'". The search text passes through lfEscaparLike first.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdBusquedaNext.Click
        busca.Filter = cboFiltroColumna.Text & " like '%" & lfEscaparLike(txtBusqueda.Text) & "%'"
        Grid.Refresh()
        lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
    End Sub

    ''' <summary>
    ''' Server-side search limited to estado_ref=0 items. It matches exactly when checkexacto is
    ''' ticked and by contains otherwise. Its result columns differ from cargag's: there is no idrel
    ''' and no maintenance or state columns.
    ''' </summary>
    Private Sub buscar()
        Dim c As String
        c = "  select idRefacciones,tblrelacion.clave,linea,tblrelacion.modelo_terminal,No_inventario,descripcion,marca,modelo,serie,nombre_condicion,estado as observaciones,nombre as posicion,cantidad, "
        c = c & " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        c = c & " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        c = c & " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso,"
        c = c & " (select top 1 iddetalles_guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as iddetalles_guia,"
        c = c & " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada,"
        c = c & " (select top 1 tbldetalles_guia.fecha from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as fecha_entrada from tblRefacciones"
        c = c & " inner join tblrelacion on idrelacion = idrel"
        c = c & " inner join tblPosiciones on idposiciones = idalmacen"
        c = c & " inner join tblCondiciones on idcondiciones = idcondicion"
        ' Any combo column containing "clav" is replaced by the qualified tblrelacion.clave. Other
        ' names from the combo go into the WHERE clause as typed, so they must be valid columns of
        ' the joined tables.
        If checkexacto.Checked Then
            If cboFiltroColumna.Text.Contains("clav") Then
                c = c & " where tblrelacion.clave ='" & sqltxt(txtBusqueda.Text) & "' and estado_ref =0"
            Else
                c = c & " where " & cboFiltroColumna.Text & " ='" & sqltxt(txtBusqueda.Text) & "' and estado_ref =0"
            End If
        Else
            If cboFiltroColumna.Text.Contains("clav") Then
                c = c & " where tblrelacion.clave like '%" & sqltxt(txtBusqueda.Text) & "%' and estado_ref =0"
            Else
                c = c & " where " & cboFiltroColumna.Text & " like '%" & sqltxt(txtBusqueda.Text) & "%' and estado_ref =0"
            End If
        End If
        Consultar(c)
        Try
            Grid.Columns("idRefacciones").Visible = False
            Grid.Columns("iddetalles_guia").Visible = False
            Grid.Columns("idnuevaentrada").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Imports spare parts from a sheet, one row at a time. The CLAVE, CONDICION and POSICION names
    ''' are resolved to ids, and any name not found is listed in the summary instead of stopping the
    ''' import. Unserialized relations get CANTIDAD new rows of quantity 1, and serialized ones are
    ''' inserted or updated by TAG. At the end a message shows all collected lines and the listing
    ''' is reloaded.
    ''' </summary>
    Private Sub catsimplerefbmc(ByVal tabla As String, ByVal hoja As String, ByVal fname As String, hoj As String)
        Dim MyExcelConnection As OleDb.OleDbConnection
        Dim MyExcelDataAdapter As OleDb.OleDbDataAdapter
        Dim MyExcelDataSet As DataSet
        Dim contador As Integer = 0
        Dim cont As Integer = 0
        Dim nuevos As Integer = 0
        Dim vars As String = ""
        Try
            ' Reading goes through the ACE OLE DB provider. Any open or read error is reported as
            ' the file being unavailable, and nothing is imported.
            MyExcelConnection = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            MyExcelDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & hoj & "$]", MyExcelConnection)
            MyExcelDataAdapter.TableMappings.Add("Table", "Test")
            MyExcelDataSet = New DataSet
            MyExcelDataAdapter.Fill(MyExcelDataSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible")
            Exit Sub
        End Try
        Dim contFilas As Integer = 0
        ' Progress range example: 5 data rows give Maximum 4 and Minimum 1. PerformStep never
        ' passes Maximum, so the bar is full before the last row. Math.Max keeps Maximum at 1 or
        ' more when the sheet has a single row.
        pgb.Maximum = Math.Max(MyExcelDataSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()

        Dim progVar As Integer = 1
        pgb.Step = 1
        For Each row As DataRow In MyExcelDataSet.Tables(0).Rows
            contFilas += 1
            ' An empty CLAVE is taken as the end of the data. Exit Sub also skips the summary
            ' message and the reload, even if earlier rows were already written.
            If row("CLAVE").ToString.Trim.ToUpper.Length <= 0 Then
                Exit Sub
            End If
            If progVar < 10 Then
                progVar += 1
            Else
                progVar = 1
            End If

            pgb.PerformStep()

            Dim clave As String = row("CLAVE").ToString.Trim.ToUpper
            Dim condicio As String = row("CONDICION").ToString.Trim.ToUpper
            Dim almacen As String = row("POSICION").ToString.Trim.ToUpper
            Dim cantidad As String = row("CANTIDAD").ToString.Trim.ToUpper
            Dim observa As String = row("OBSERVACIONES").ToString.Trim.ToUpper
            Dim qry As String = ""
            System.Windows.Forms.Application.DoEvents()
            Dim idRel As String = getdato2("select idrelacion as dato from tblrelacion as dato where clave = '" & sqltxt(clave) & "'", "dato")
            ' A positive Val of the looked-up id counts as found. Any other result sends the row
            ' to the summary as a missing clave, condition or position.
            If Val(idRel) > 0 Then
                Dim idcond As String = getdato2("select idcondiciones as dato from tblcondiciones where nombre_condicion = '" & sqltxt(condicio) & "'", "dato")
                If (Val(idcond) > 0) Then
                    Dim idAlm As String = getdato2("select idposiciones as dato from tblposiciones WHERE nombre='" & sqltxt(almacen) & "'", "dato")
                    Dim contadoreingresos As Integer = 1
                    Dim cantidad2 As Integer = Val(cantidad)
                    If Val(idAlm) > 0 Then
                        Dim llevaserie As Boolean
                        ' llevaserie comes back as text and is tested for "rue", which matches the
                        ' Boolean text True. Anything else takes the unserialized branch.
                        llevaserie = getdato2("select llevaserie as dato from tblrelacion where idrelacion = " & idRel & "", "dato").Contains("rue")
                        If llevaserie = False Then
                            qry = ""
                            ' Before re-importing an unserialized part, existing rows for the same
                            ' relation and position with the same OBSERVACIONES text are deleted.
                            ' Importing the same sheet twice therefore leaves CANTIDAD rows, not
                            ' double. Rows with other observations in that position are kept.
                            If Val(getdato2("select count(idrefacciones) AS dato from tblrefacciones where idrel=" & idRel & " and idalmacen=" & idAlm, "dato")) > 0 Then
                                If Val(getdato2("select count(idrefacciones) AS dato from tblrefacciones where idrel=" & idRel & " and idalmacen=" & idAlm & " and Observaciones ='" & sqltxt(observa) & "'", "dato")) > 0 Then
                                    qry = "delete from tblrefacciones where idrel=" & idRel & " and idalmacen=" & idAlm & "  and Observaciones ='" & sqltxt(observa) & "'"
                                    pfExecQuery(qry, Nothing)
                                End If
                            End If

                            qry = ""
                            qry = qry & "  insert into tblrefacciones(no_inventario,idalmacen,serie,cantidad,almacen,estado_ref,idrel,fecha_entrada,fecha_inventario,isimport,idcondicion,Observaciones)"
                            ' Each inserted row gets cantidad 1, almacen 1, estado_ref 0, isimport
                            ' 1, and today's date for entry and inventory. Quantity is expressed
                            ' as a number of rows. DataRow lookup by column name ignores case, so
                            ' "tag" reads the TAG column.
                            qry = qry & " VALUES('" & sqltxt(row("tag").ToString.Trim.ToUpper) & "'," & idAlm & ",'" & sqltxt(row("SERIE").ToString.Trim.ToUpper) & "',1,1,0," & idRel & "," & FechaSQL(Now) & "," & FechaSQL(Now) & ",1," & idcond & ",'" & sqltxt(observa) & "') "
                            pb2.Minimum = 1
                            pb2.Maximum = cantidad2 + 1
                            ' Example: CANTIDAD "3" inserts the same row three times. An empty or
                            ' non-numeric CANTIDAD gives Val 0, so the loop inserts nothing, yet
                            ' the row is still counted as new below.
                            For contadoreingresos = 1 To cantidad2
                                pfExecQuery(qry, Nothing)
                                pb2.Value = contadoreingresos
                            Next
                            ' Forces "1" so that the classification below counts this unserialized
                            ' row as new.
                            qry = "1"
                            pb2.Value = pb2.Maximum

                        Else
                            qry = ""
                            ' One batch does an upsert. It inserts when no row has this TAG as
                            ' no_inventario; otherwise it updates that row's position, serial,
                            ' relation, condition and observations. The existence check uses the
                            ' tabla argument while the insert and update name tblrefacciones, and
                            ' the caller passes tblRefacciones.
                            qry = qry & "IF (NOT EXISTS(select top 1 * FROM " & tabla & " WHERE no_inventario= '" & sqltxt(row("TAG").ToString.Trim.ToUpper) & "')) "
                            qry = qry & " BEGIN"
                            qry = qry & "  insert into tblrefacciones(no_inventario,idalmacen,serie,cantidad,almacen,estado_ref,idrel,fecha_entrada,fecha_inventario,isimport,idcondicion,Observaciones)"
                            qry = qry & " VALUES('" & sqltxt(row("tag").ToString.Trim.ToUpper) & "'," & idAlm & ",'" & sqltxt(row("SERIE").ToString.Trim.ToUpper) & "',1,1,0," & idRel & "," & FechaSQL(Now) & "," & FechaSQL(Now) & ",1," & idcond & ",'" & sqltxt(observa) & "') "
                            qry = qry & " END"
                            qry = qry & " ELSE"
                            qry = qry & " BEGIN"
                            qry = qry & "  update tblrefacciones set idalmacen= " & idAlm & ",serie= '" & sqltxt(row("SERIE").ToString.Trim.ToUpper) & "',idrel=" & idRel & ",idcondicion=" & idcond & ",Observaciones='" & sqltxt(observa) & "' where no_inventario='" & sqltxt(row("TAG").ToString.Trim.ToUpper) & "'"
                            qry = qry & " END"

                            ' The batch's result text decides which counter this row goes to.
                            qry = pfExecQuery(qry, Nothing)
                        End If

                        ' Select Case True takes the first matching case. A result containing "-"
                        ' counts as repeated. Otherwise one containing "0" counts as an error and
                        ' adds a line with the position name. Anything else counts as new.
                        Select Case True
                            Case qry.Contains("-") : cont += 1
                            Case qry.Contains("0")
                                nuevos += 1
                                Try
                                    ' row(hoja) reads the column named after the sheet argument,
                                    ' "REFACCIONES" from the caller. If that column is absent, the
                                    ' exception is swallowed and no error line is added, although
                                    ' nuevos was already incremented.
                                    Dim tok() = New String() {tabla, row(hoja).ToString.Trim.ToUpper, "ERROR", contFilas.ToString} : vars = vars & "Error fila: " & almacen & vbCrLf
                                Catch ex As Exception
                                End Try
                            Case Else
                                contador += 1
                        End Select
                    Else
                        vars = vars & "No existe posicion: " & almacen & vbCrLf
                    End If
                Else
                    vars = vars & "No existe condicion: " & condicio & vbCrLf
                End If
            Else
                vars = vars & "No existe clave: " & clave & vbCrLf
            End If
        Next

        Try
            Dim tok2() = New String() {tabla, "", "REPETIDOS", cont.ToString}
        Catch ex As Exception
        End Try

        ' The summary reports contador as new parts and nuevos as errors. They come after the
        ' per-row messages collected in vars.
        Try
            Dim tok2() = New String() {tabla, "", "NUEVOS", contador.ToString}
            vars = vars & "Total Refacciones nuevas: " & contador.ToString & vbCrLf
        Catch ex As Exception
        End Try

        Try
            Dim tok2() = New String() {tabla, "", "ERRORES", nuevos.ToString}
            vars = vars & "Total errores: " & nuevos.ToString & vbCrLf
        Catch ex As Exception
        End Try
        System.Windows.Forms.MessageBox.Show(vars, "Resultado de importación")

        ' Reloads the listing so the imported rows appear, using the current salas, _todo and
        ' _linea mode.
        cargag()
    End Sub

    ''' <summary>
    ''' Imports from the REFACCIONES sheet of the chosen workbook. The wait cursor covers the whole
    ''' import, which runs on the UI thread with DoEvents keeping the form painted.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ofd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Import data from Excel file"


        If (ofd.ShowDialog() = DialogResult.OK) Then
            Dim filePath As String = ofd.FileName

            Cursor = Cursors.WaitCursor

            catsimplerefbmc("tblRefacciones", "REFACCIONES", filePath, "REFACCIONES")

            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Writes the current grid to a fixed file and opens it with the program associated with .xls.
    ''' With no rows nothing is written, and the open attempt fails silently inside its Try.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As System.Object, e As System.EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' Deleting first makes sure the export starts from an empty file. If the delete fails,
            ' usually because the file is open elsewhere, the user is told to close it and the
            ' export stops.
            If File.Exists(Flnm) Then File.Delete(Flnm)
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow

            Exit Sub
        End Try
        If Grid.RowCount > 0 Then ExportToExcel(Grid)

        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try
        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Writes the grid as an XML spreadsheet in the Office 2003 schema to Flnm, which must already
    ''' be set. It writes one header row from the column header texts, then one row per grid row.
    ''' Every column is written, hidden ones included. Every cell is typed String, so numbers and
    ''' dates arrive in the sheet as text.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As System.Windows.Forms.DataGridView)
        Dim FileWriter As New IO.StreamWriter(Flnm, False)

        FileWriter.WriteLine("<?xml version=""1.0""?>")
        FileWriter.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        FileWriter.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        ' Three styles: hdr is bold, centred and bordered for header cells, ksg is the plain row
        ' default, and isi gives data cells a full border and a 10 pt font.
        FileWriter.WriteLine("    <Styles>")
        FileWriter.WriteLine("        <Style ss:ID=""hdr"">")
        FileWriter.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        FileWriter.WriteLine("            <Borders>")
        FileWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("            </Borders>")
        FileWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        FileWriter.WriteLine("        </Style>")
        FileWriter.WriteLine("        <Style ss:ID=""ksg"">")
        FileWriter.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        FileWriter.WriteLine("            <Borders/>")
        FileWriter.WriteLine("            <Font ss:FontName=""Calibri""/>")
        FileWriter.WriteLine("        </Style>")
        FileWriter.WriteLine("        <Style ss:ID=""isi"">")
        FileWriter.WriteLine("            <Borders>")
        FileWriter.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        FileWriter.WriteLine("            </Borders>")
        FileWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        FileWriter.WriteLine("        </Style>")
        FileWriter.WriteLine("    </Styles>")

        FileWriter.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        FileWriter.WriteLine("        <Table>")
        ' Only the first five columns get a width of 100. Later columns use the spreadsheet's
        ' default width.
        FileWriter.WriteLine("            <Column ss:Width=""100""/>")
        FileWriter.WriteLine("            <Column ss:Width=""100""/>")
        FileWriter.WriteLine("            <Column ss:Width=""100""/>")
        FileWriter.WriteLine("            <Column ss:Width=""100""/>")
        FileWriter.WriteLine("            <Column ss:Width=""100""/>")

        FileWriter.WriteLine("            <Row ss:StyleID=""ksg"">")
        For i As Integer = 0 To DGV.Columns.Count - 1
            System.Windows.Forms.Application.DoEvents()
            FileWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")
            ' WriteLine with a format string puts the header text into {0} as it is.
            FileWriter.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns.Item(i).HeaderText)
            FileWriter.WriteLine("            </Cell>")
        Next
        FileWriter.WriteLine("            </Row>")

        For fila As Integer = 0 To DGV.RowCount - 1 ' RECORRER FILAS
            System.Windows.Forms.Application.DoEvents()
            FileWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For columna As Integer = 0 To DGV.Columns.Count - 1 ' RECORRER COLUMNAS
                System.Windows.Forms.Application.DoEvents()
                FileWriter.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' SecurityElement.Escape turns &, <, >, and both quote characters into XML
                ' entities, so cell text can't break the markup. A DBNull cell prints as an empty
                ' string.
                FileWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(columna, fila).Value.ToString.Trim))
                FileWriter.WriteLine("        </Cell>")
            Next columna
            FileWriter.WriteLine("        </Row>")
        Next fila

        FileWriter.WriteLine("        </Table>")
        FileWriter.WriteLine("    </Worksheet>")
        FileWriter.WriteLine("</Workbook>")

        FileWriter.Close()
        FileWriter = Nothing
    End Sub

    ''' <summary>
    ''' Selects the next cell whose text contains the search text. The comparison uses upper case
    ''' and the search text is trimmed. Each call scans again from the start and stops at the
    ''' conteobuscar-th match, going down each column before moving to the next one. Example:
    ''' matches at row 2 col 0 and row 0 col 3. The first press selects row 2 col 0 and the second
    ''' selects row 0 col 3. The third finds nothing, shows the end message, and resets to 0 so the
    ''' next press starts over.
    ''' </summary>
    Private Sub siguiente()
        conteobuscar = conteobuscar + 1
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim pos As Integer
                Dim ultimacol As Integer
                Dim pos2 As Integer
                Dim col As Integer
                Dim conteo As Integer
                Dim buscado As String
                pos = Grid.Rows.Count - 1
                ultimacol = Grid.ColumnCount - 1
                pos2 = 0
                col = 0
                conteo = 0
                buscado = txtBusquedagrid.Text.ToUpper.Trim
                For col = 0 To ultimacol
                    For pos2 = 0 To pos
                        ' A cell whose Value is Nothing throws on ToString. The inner Try skips
                        ' just that cell, and the scan goes on.
                        Try
                            If (Grid.Rows(pos2).Cells(col).Value.ToString.ToUpper.Contains(buscado)) Then
                                conteo = conteo + 1
                                If conteo = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(pos2).Cells(col)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Next
                ' The net effect of these lines is conteobuscar = 0.
                conteobuscar = conteobuscar - 1
                MessageBox.Show("Ha terminado la búsqueda")
                conteobuscar = 0
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        siguiente()

    End Sub

    ''' <summary>
    ''' Any change to the search text restarts numbering from the first match.
    ''' </summary>
    Private Sub txtBusquedagrid_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBusquedagrid.TextChanged
        conteobuscar = 0
    End Sub

    ''' <summary>
    ''' Previous-match button. It runs the same scan as siguiente with the index lowered by one.
    ''' From match 1 the index becomes 0, which no count reaches because conteo is at least 1 when
    ''' compared, so the scan ends with the message and the index stays 0. Below 0 it stops before
    ''' scanning.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        conteobuscar = conteobuscar - 1
        If conteobuscar < 0 Then
            MessageBox.Show("Ha terminado la búsqueda")
            conteobuscar = 0
            Exit Sub
        End If
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim pos As Integer
                Dim ultimacol As Integer
                Dim pos2 As Integer
                Dim col As Integer
                Dim conteo As Integer
                Dim buscado As String
                pos = Grid.Rows.Count - 1
                ultimacol = Grid.ColumnCount - 1
                pos2 = 0
                col = 0
                conteo = 0
                buscado = txtBusquedagrid.Text.ToUpper.Trim
                For col = 0 To ultimacol
                    For pos2 = 0 To pos
                        Try
                            If (Grid.Rows(pos2).Cells(col).Value.ToString.ToUpper.Contains(buscado)) Then
                                conteo = conteo + 1
                                If conteo = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(pos2).Cells(col)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Next
                conteobuscar = 0
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub
    ''' <summary>
    ''' Copies the entered row into both the edit text boxes and the cached originals that guardar
    ''' compares against. The assignments run in order, and any failing one ends the Try silently. A
    ''' failure can be a missing column, such as idrel-less results from buscar, or a value that
    ''' can't convert to String, such as DBNull. Fields after the failing one keep the previous
    ''' row's values. For grouped unserialized rows idselec becomes "-1".
    ''' </summary>
    Private Sub Grid_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter

        Try

            idselec = Grid.Rows(e.RowIndex).Cells("idRefacciones").Value
            tag = Grid.Rows(e.RowIndex).Cells("No_inventario").Value
            txtclave.Text = Grid.Rows(e.RowIndex).Cells("clave").Value
            clave = Grid.Rows(e.RowIndex).Cells("clave").Value
            txtposicion.Text = Grid.Rows(e.RowIndex).Cells("posicion").Value
            posicion = Grid.Rows(e.RowIndex).Cells("posicion").Value
            txtserie.Text = Grid.Rows(e.RowIndex).Cells("serie").Value
            serie = Grid.Rows(e.RowIndex).Cells("serie").Value
            txtTag.Text = Grid.Rows(e.RowIndex).Cells("No_inventario").Value
            tag = Grid.Rows(e.RowIndex).Cells("No_inventario").Value
            txtcondicion.Text = Grid.Rows(e.RowIndex).Cells("nombre_condicion").Value
            condicion = Grid.Rows(e.RowIndex).Cells("nombre_condicion").Value
            txtobservaciones.Text = Grid.Rows(e.RowIndex).Cells("observaciones").Value
            observaciones = Grid.Rows(e.RowIndex).Cells("observaciones").Value
            iddetallesguia = Grid.Rows(e.RowIndex).Cells("iddetalles_guia").Value
            idnuevaentrada = Grid.Rows(e.RowIndex).Cells("idnuevaentrada").Value
            origen = Grid.Rows(e.RowIndex).Cells("origen").Value
            txtorigen.Text = Grid.Rows(e.RowIndex).Cells("origen").Value
            orden = Grid.Rows(e.RowIndex).Cells("Orden").Value
            txtorden.Text = orden

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' True enters edit mode: the details group and Save and Cancel come on, and the grid and
    ''' Modificar go off, so the selection can't move while editing. False reverses this and then
    ''' runs the area permission check.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbModificar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        GroupBox8.Enabled = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        Grid.Enabled = Not pbolEnabled
        If Not pbolEnabled Then lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.ecpAreas)
    End Sub

    ''' <summary>
    ''' Only an item with a positive id can be edited. Grouped rows carry -1, and Cancel sets
    ''' idselec to -1, so the user has to enter a row again first.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As System.Object, e As System.EventArgs) Handles tsbModificar.Click
        If Val(idselec) > 0 Then
            ismod = True
            lfHabilitarControles(True)
            TabControl1.SelectedIndex = 1
        Else
            MessageBox.Show("Seleccione nuevamente la refacción")
        End If
    End Sub
    ''' <summary>
    ''' Moves items to new positions from a sheet. For rows whose TAG contains "SIS", it looks up
    ''' the position named in UBICACION and the item with that no_inventario, then updates the
    ''' item's idalmacen. A lookup result of "-1" is treated as not found and reported with a
    ''' message box for that row. An empty first column ends the import at once, skipping the final
    ''' message and the progress reset.
    ''' </summary>
    Private Function catsimpleubica(ByVal hoja As String, ByVal fname As String) As String
        Dim MyExcelConnection As OleDb.OleDbConnection
        Dim MyExcelDataAdapter As OleDb.OleDbDataAdapter
        Dim MyExcelDataSet As DataSet
        Try
            MyExcelConnection = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            MyExcelDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & hoja & "$]", MyExcelConnection)
            MyExcelDataAdapter.TableMappings.Add("Table", "Test")
            MyExcelDataSet = New DataSet
            MyExcelDataAdapter.Fill(MyExcelDataSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible")
            Exit Function
        End Try
        ' This first pass only counts rows so the progress bar can be sized before the real pass.
        Dim cantFilas As Integer = 0
        cantFilas = 0
        For Each row As DataRow In MyExcelDataSet.Tables(0).Rows
            cantFilas += 1
        Next
        pgbProgreso.Maximum = cantFilas
        cantFilas = 0
        For Each row As DataRow In MyExcelDataSet.Tables(0).Rows
            cantFilas += 1
            Try
                System.Windows.Forms.Application.DoEvents()
                pgbProgreso.Value = cantFilas
            Catch ex As Exception

            End Try
            If row(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Function
            End If
            Dim tag As String = row("TAG").ToString

            ' Rows without "SIS" in TAG are skipped, but they still count toward the number
            ' reported at the end.
            If tag.Contains("SIS") Then
                Dim ubicacionnueva As String = row("UBICACION").ToString
                Dim idalm As String = mdlFunciones.getdato("select idposiciones from tblposiciones where nombre ='" & sqltxt(ubicacionnueva) & "'", "idposiciones")
                Dim idref As String = mdlFunciones.getdato("select idrefacciones from tblrefacciones where no_inventario='" & sqltxt(tag) & "'", "idrefacciones")
                If idalm.Equals("-1") Then
                    MessageBox.Show("La posición(" & ubicacionnueva & ") del número de Inventario:" & tag & " no existe en el catálogo")
                ElseIf idref.Equals("-1") Then
                    MessageBox.Show("La refacción con número de inventario:" & tag & " no existe en el catálogo")
                Else
                    pfExecQuery("update tblrefacciones set idalmacen=" & idalm & " where idrefacciones=" & idref, Nothing)
                End If
            End If
        Next
        pgbProgreso.Value = pgbProgreso.Maximum
        ' The number shown is every row read, not only the rows whose position was updated.
        MessageBox.Show("Terminado con éxito, equipos procesados: " & cantFilas)
        pgbProgreso.Value = 0
    End Function
    ''' <summary>
    ''' Writes off items from a sheet. For each row whose TAG contains "SIS", it sets the item's
    ''' condition to the one whose name contains BAJA and stores MOTIVO as detalles_baja and
    ''' acta_baja. It also sets estado_ref 10 with today's fecha_baja and rebuilds the item's isbaja
    ''' row in tblSalidas_salas. Items sharing a MOTIVO share one folio. The whole sheet is
    ''' processed twice.
    ''' </summary>
    Private Function catsimple(ByVal hoja As String, ByVal fname As String) As String
        Dim MyExcelConnection As OleDb.OleDbConnection
        Dim MyExcelDataAdapter As OleDb.OleDbDataAdapter
        Dim MyExcelDataSet As DataSet
        ' The write-off condition id is looked up once here. It is used both for the item update
        ' and for idcondicion_salida in the inserted rows.
        Dim cond As String = mdlFunciones.getdato("select idcondiciones from tblCondiciones where nombre_condicion like '%BAJA%'", "idcondiciones")
        ' Starting folio: one above the highest existing folio. Rows with a new MOTIVO recompute
        ' it before each insert.
        Dim id As Integer = Val(mdlFunciones.getdato("select MAX(folio) as dato from tblSalidas_salas", "dato")) + 1
        Try
            MyExcelConnection = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            MyExcelDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & hoja & "$]", MyExcelConnection)
            MyExcelDataAdapter.TableMappings.Add("Table", "Test")
            MyExcelDataSet = New DataSet
            MyExcelDataAdapter.Fill(MyExcelDataSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible")
            Exit Function
        End Try
        Dim cantFilas As Integer = 0
        cantFilas = 0
        For Each row As DataRow In MyExcelDataSet.Tables(0).Rows
            cantFilas += 1
        Next
        pgbProgreso.Maximum = cantFilas
        cantFilas = 0
        Dim vueltas As Integer = 0
        vueltas = 0
        Do
            cantFilas = 0

            For Each row As DataRow In MyExcelDataSet.Tables(0).Rows
                cantFilas += 1
                Try
                    System.Windows.Forms.Application.DoEvents()
                    pgbProgreso.Value = cantFilas
                Catch ex As Exception

                End Try
                If row(0).ToString.Trim.ToUpper.Length <= 0 Then
                    Exit Function
                End If
                Dim tag As String = row("TAG").ToString

                If tag.Contains("SIS") Then
                    Dim motivo As String = row("MOTIVO").ToString
                    Dim idrefa As String = mdlFunciones.getdato("select idrefacciones from tblrefacciones where no_inventario='" & sqltxt(tag) & "'", "idrefacciones")
                    ' This item's earlier write-off rows are deleted first. The count by idrefa
                    ' further down then normally finds none, so the item gets a fresh insert with
                    ' the chosen folio.
                    mdlFunciones.pfExecQuery("delete from tblSalidas_salas where idrefa = " & idrefa & "  and isbaja = 1", Nothing)
                    Dim qry As String = "update tblrefacciones set idcondicion=" & cond & ",detalles_baja='" & sqltxt(motivo) & "' where idrefacciones=" & idrefa
                    qry = mdlFunciones.pfExecQuery(qry, Nothing)
                    qry = "update tblrefacciones set estado_ref=10,acta_baja='" & sqltxt(motivo) & "',fecha_baja=" & mdlFunciones.pfFechaSQL(Now) & " where idrefacciones = " & idrefa & ""
                    mdlFunciones.pfExecQuery(qry, Nothing)
                    qry = "select count(*) as dato from tblSalidas_salas where motivo = '" & sqltxt(motivo) & "' and isbaja = 1"
                    ' Folio grouping by MOTIVO. Example: MAX(folio) is 40 and two rows have motivo
                    ' X. The first finds no X row, takes folio 41 and inserts. The second finds X
                    ' and reuses 41. On the second pass each row is deleted and reinserted, and
                    ' still finds folio 41 on the other one.
                    If Val(mdlFunciones.getdato(qry, "dato")) > 0 Then
                        id = Val(mdlFunciones.getdato("select folio as dato from tblSalidas_salas where motivo = '" & sqltxt(motivo) & "'  and isbaja = 1", "dato"))
                        qry = "select count(*) as dato from tblSalidas_salas where idrefa = " & idrefa & "  and isbaja = 1"
                        If Val(mdlFunciones.getdato(qry, "dato")) > 0 Then
                            qry = "select count(*) as dato from tblSalidas_salas where idrefa = " & idrefa & "  and isbaja = 1 and folio = " & id & ""
                            If Val(mdlFunciones.getdato(qry, "dato")) <= 0 Then
                                qry = "  update tblSalidas_salas set motivo = '" & sqltxt(motivo) & "', folio = " & id & "  where idrefa = " & idrefa & " and isbaja = 1"
                                mdlFunciones.pfExecQuery(qry, Nothing)
                            End If
                        Else
                            ' Inserted rows carry comentarios 'BAJAS IMPORTADAS', the chosen
                            ' folio, isbaja 1, iscancel 0, the write-off condition, and 0 for
                            ' company, request and destination.
                            qry = "  insert into tblSalidas_salas(idrefa,guia,idempresa,fecha,comentarios,motivo,idsolicitud,idcondicion_salida,iddestino,folio,isbaja,iscancel)" &
                                  " values(" & idrefa & ",'',0," & mdlFunciones.pfFechaSQL(Now) & ",'BAJAS IMPORTADAS','" & sqltxt(motivo) & "',0," & cond & ",0," & id & ",1,0)"
                            mdlFunciones.pfExecQuery(qry, Nothing)
                        End If
                    Else
                        ' A MOTIVO seen for the first time starts a new folio one above the
                        ' current maximum.
                        id = Val(mdlFunciones.getdato("select MAX(folio) as dato from tblSalidas_salas", "dato")) + 1
                        qry = "select count(*) as dato from tblSalidas_salas where idrefa = " & idrefa & "  and isbaja = 1"
                        If Val(mdlFunciones.getdato(qry, "dato")) > 0 Then
                            qry = "  update tblSalidas_salas set motivo = '" & sqltxt(motivo) & "', folio = " & id & "  where idrefa = " & idrefa & " and isbaja = 1"
                            mdlFunciones.pfExecQuery(qry, Nothing)
                        End If
                        qry = "  insert into tblSalidas_salas(idrefa,guia,idempresa,fecha,comentarios,motivo,idsolicitud,idcondicion_salida,iddestino,folio,isbaja,iscancel)" &
                                  " values(" & idrefa & ",'',0," & mdlFunciones.pfFechaSQL(Now) & ",'BAJAS IMPORTADAS','" & sqltxt(motivo) & "',0," & cond & ",0," & id & ",1,0)"
                        mdlFunciones.pfExecQuery(qry, Nothing)
                    End If
                End If
            Next
            vueltas += 1
        Loop While vueltas <= 1
        pgbProgreso.Value = pgbProgreso.Maximum
        ' cantFilas here is the row count of the last pass, which covers all rows, not only the
        ' written-off ones.
        MessageBox.Show("Terminado con éxito, equipos actualizados: " & cantFilas)
        pgbProgreso.Value = 0
    End Function

    ''' <summary>
    ''' Imports write-offs from the BAJAS sheet, then reloads the catalogs, the listing and the
    ''' filter combo so the written-off items leave the view. Cancelling the dialog restores the
    ''' cursor and does nothing else.
    ''' </summary>
    Private Sub tsbNavLast_Click(sender As System.Object, e As System.EventArgs) Handles tsbNavLast.Click
        Cursor = Cursors.WaitCursor

        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ofd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Import data from Excel file"

        If (ofd.ShowDialog() <> DialogResult.OK) Then
            Cursor = Cursors.Default

            Exit Sub

        End If

        Dim filePath As String = ofd.FileName


        pgbProgreso.Value = 0
        catsimple("BAJAS", filePath)
        carga()
        cargag()
        lfCargarComboColumnas()


        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Imports position changes from the UBICACION sheet, then reloads the catalogs, the listing
    ''' and the filter combo. Cancelling the dialog restores the cursor and does nothing else.
    ''' </summary>
    Private Sub tsbNavNext_Click(sender As System.Object, e As System.EventArgs) Handles tsbNavNext.Click
        '====posiciones

        Cursor = Cursors.WaitCursor
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ofd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Import data from Excel file"


        If (ofd.ShowDialog() <> DialogResult.OK) Then
            Cursor = Cursors.Default

            Exit Sub

        End If

        Dim filePath As String = ofd.FileName


        pgbProgreso.Value = 0
        catsimpleubica("UBICACION", filePath)
        carga()
        cargag()
        lfCargarComboColumnas()

        Cursor = Cursors.Default
    End Sub

    Private Sub tsbCancelar_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
        ' Storing -1 makes Val(idselec) negative, so Modificar and double-click refuse until a row
        ' is entered again.
        idselec = -1
    End Sub

    ''' <summary>
    ''' Save button. If the condition is unchanged, or changed to one without "BAJ", it calls
    ''' guardar directly. Changing to a condition containing "BAJ" needs detalles filled first; if
    ''' it is empty, the details form is opened and nothing is saved.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click

        If condicion = txtcondicion.Text Then
            guardar()
        Else
            If txtcondicion.Text.Contains("BAJ") Then
                If detalles.Length <= 1 Then

                    MessageBox.Show("Ingrese antes los detalles de la baja")
                    With frmbajaforzar
                        .MdiParent = frmPrincipalEx
                        .StartPosition = FormStartPosition.CenterScreen
                        .Show()
                    End With

                    Exit Sub
                End If
            Else
                guardar()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records the edits from the edit tab. Each field whose text box differs from the value cached
    ''' in Grid_RowEnter gets one row in tblLogRefacciones. That row holds the display name
    ''' (cambio), the old and new text, the target column (campo), the value to set (valor) and
    ''' aplicada 0. At the end the listing is reloaded and edit mode is left.
    ''' </summary>
    Public Sub guardar()
        Cursor = Cursors.WaitCursor
        Dim str As String = ""
        str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo)"
        str = str & " values (0,0,0," & pfFechaSQL(Now) & ",'campo','ant','new')"
        Try
            ' The check needs at least one of the three cached ids to be non-empty. If none is,
            ' the save stops with a message.
            If idnuevaentrada.Length > 0 Or iddetallesguia.Length > 0 Or idselec.Length > 0 Then

            Else
                MessageBox.Show("No se puede actualizar esta refacción.")

                Cursor = Cursors.Default
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        ' A maintenance exit for this item with estado greater than 0 and at most 1 blocks the
        ' save with a message, and nothing is logged.
        If Val(getdato("select count(*) as dato from tblsalidas_manto_ref where estado<=1 and estado>0 and idref = " & idselec, "dato")) > 0 Then
            Dim consulta As String = "select estado as dato from tblsalidas_manto_ref where estado<=1 and estado>0 and idref = " & idselec
            Dim estado As String = getdato(consulta, "dato")
            If consulta.Contains("0") Then
                MessageBox.Show("La refacción tiene proveedor asignado para mantenimiento, cancele la asignación")
            Else
                MessageBox.Show("La refacción se encuentra en mantenimiento, registre antes su ingreso")
            End If


            Cursor = Cursors.Default
            Exit Sub
        End If

        ' The new clave must exist in tblrelacion, and its idrelacion becomes the logged valor.
        ' Because this check runs first, an unknown clave stops the save, and other fields changed
        ' at the same time are not logged either.
        If Not clave = txtclave.Text Then
            If Val(getdato("select count(clave) as dato from tblrelacion where clave='" & sqltxt(txtclave.Text) & "'", "dato")) > 0 Then
                Dim idrel As String = getdato("select idrelacion as dato from tblrelacion where clave='" & sqltxt(txtclave.Text) & "'", "dato")

                Dim qrymod As String = "update tblrefacciones set idrel=" & idrel & " where idrefacciones=" & idselec
                Try
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Relación','" & sqltxt(clave) & "','" & sqltxt(txtclave.Text) & "','idrel','" & idrel & "',0)"
                    str = pfExecQuery(str, Nothing)
                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                End Try
            Else
                MessageBox.Show("La clave ingresada no existe, ingrese una nueva, proceso detenido", "Modificar refacción | Tortebex-3000")
                Cursor = Cursors.Default
                Exit Sub

            End If
        End If
        ' The origin belongs to the entry record, not the item, so idnuevaentrada goes into
        ' identrada. valor is the id selected in the combo.
        If Not origen = txtorigen.Text Then
            Dim qrymod As String = "update tblnuevaentrada set idorigen=" & txtorigen.SelectedValue.ToString & " where idnuevaentrada=" & idnuevaentrada
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & "," & idnuevaentrada & ",0," & pfFechaSQL(Now) & ",'Origen','" & sqltxt(origen) & "','" & sqltxt(txtorigen.Text) & "','idorigen','" & txtorigen.SelectedValue.ToString & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        ' Position change: valor is the idalmacen selected in the combo.
        If Not posicion = txtposicion.Text Then
            Dim qrymod As String = "update tblrefacciones set idalmacen=" & txtposicion.SelectedValue.ToString & " where idrefacciones=" & idselec
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Posicion','" & sqltxt(posicion) & "','" & sqltxt(txtposicion.Text) & "','idalmacen','" & txtposicion.SelectedValue.ToString & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        ' Observaciones maps to the column estado, and the new text is logged in upper case.
        If Not observaciones = txtobservaciones.Text Then
            Dim qrymod As String = "update tblrefacciones set estado='" & txtobservaciones.Text.ToUpper & "' where idrefacciones=" & idselec
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Observaciones','" & sqltxt(observaciones) & "','" & sqltxt(txtobservaciones.Text.ToUpper) & "','estado','" & sqltxt(txtobservaciones.Text) & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        ' Condition change. valor is the selected condition id.
        If Not condicion = txtcondicion.Text Then

            If txtcondicion.Text.Contains("BAJA") Then
                Dim qrymod As String = "update tblrefacciones set idcondicion=" & txtcondicion.SelectedValue.ToString & ",detalles_baja='" & detalles & "' where idrefacciones=" & idselec

            Else
                Dim qrymod As String = "update tblrefacciones set idcondicion=" & txtcondicion.SelectedValue.ToString & " where idrefacciones=" & idselec
            End If
            ' detalles is cleared here whether or not a BAJA condition was chosen, so the next
            ' write-off needs new details.
            detalles = ""
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Condición','" & sqltxt(condicion) & "','" & sqltxt(txtcondicion.Text) & "','idcondicion','" & txtcondicion.SelectedValue.ToString & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If


        ' The serial and TAG changes log the new text itself as valor.
        If Not serie = txtserie.Text Then
            Dim qrymod As String = "update tblrefacciones set serie='" & txtserie.Text & "' where idrefacciones=" & idselec
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Serie','" & sqltxt(serie) & "','" & sqltxt(txtserie.Text) & "','serie','" & sqltxt(txtserie.Text) & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        If Not tag = txtTag.Text Then
            Dim qrymod As String = "update tblrefacciones set no_inventario='" & txtTag.Text & "' where idrefacciones=" & idselec
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'TAG','" & sqltxt(tag) & "','" & sqltxt(txtTag.Text) & "','no_inventario','" & sqltxt(txtTag.Text) & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

        End If
        ' Motivo de entrada belongs to the entry detail, so iddetallesguia goes into iddetalles.
        If Not orden = txtorden.Text Then
            Dim qrymod As String = "update tbldetalles_guia set motivo_entrada='" & txtorden.Text & "' where iddetalles_guia=" & iddetallesguia
            Try
                str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                str = str & " values (" & idselec & ",0," & iddetallesguia & "," & pfFechaSQL(Now) & ",'Motivo de Entrada','" & sqltxt(orden) & "','" & sqltxt(txtorden.Text) & "','motivo_entrada','" & sqltxt(txtorden.Text) & "',0)"
                str = pfExecQuery(str, Nothing)
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

        End If

        ' Reloading drops the user's current filter results, and the grid shows the full listing
        ' again.
        cargag()

        lfHabilitarControles(False)
        TabControl1.SelectedIndex = 0
        Cursor = Cursors.Default


    End Sub
    ''' <summary>
    ''' Variant of guardar that applies each changed field at once with an UPDATE. It writes the log
    ''' row only when pfExecQuery's result does not contain "0"; otherwise it shows a message for
    ''' that field. It has the same guards and field order as guardar, so an unknown clave still
    ''' stops every later field.
    ''' </summary>
    Public Sub guardarresp()
        Cursor = Cursors.WaitCursor
        Dim str As String = ""
        str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo)"
        str = str & " values (0,0,0," & pfFechaSQL(Now) & ",'campo','ant','new')"
        Try
            If idnuevaentrada.Length > 0 Or iddetallesguia.Length > 0 Or idselec.Length > 0 Then

            Else
                MessageBox.Show("No se puede actualizar esta refacción.")

                Cursor = Cursors.Default
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        If Val(getdato("select count(*) as dato from tblsalidas_manto_ref where estado<=1 and estado>0 and idref = " & idselec, "dato")) > 0 Then
            Dim consulta As String = "select estado as dato from tblsalidas_manto_ref where estado<=1 and estado>0 and idref = " & idselec
            Dim estado As String = getdato(consulta, "dato")
            If consulta.Contains("0") Then
                MessageBox.Show("La refacción tiene proveedor asignado para mantenimiento, cancele la asignación")
            Else
                MessageBox.Show("La refacción se encuentra en mantenimiento, registre antes su ingreso")
            End If


            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim qrymod As String = ""
        If Not clave = txtclave.Text Then
            If Val(getdato("select count(clave) as dato from tblrelacion where clave='" & sqltxt(txtclave.Text) & "'", "dato")) > 0 Then
                Dim idrel As String = getdato("select idrelacion as dato from tblrelacion where clave='" & sqltxt(txtclave.Text) & "'", "dato")

                qrymod = "update tblrefacciones set idrel=" & idrel & " where idrefacciones=" & idselec
                Try

                    qrymod = pfExecQuery(qrymod, Nothing)
                    ' Here the logged valor for a relation change is the clave text rather than
                    ' the relation id.
                    If qrymod.Contains("0") Then
                        MessageBox.Show("No se actualizó la posición")
                    Else
                        str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                        str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Relación','" & sqltxt(clave) & "','" & sqltxt(txtclave.Text) & "','idrel','" & sqltxt(txtclave.Text) & "',0)"
                        str = pfExecQuery(str, Nothing)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                End Try
            Else
                MessageBox.Show("La clave ingresada no existe, ingrese una nueva, proceso detenido", "Modificar refacción | Tortebex-3000")
                Cursor = Cursors.Default
                Exit Sub

            End If
        End If
        If Not origen = txtorigen.Text Then
            qrymod = "update tblnuevaentrada set idorigen=" & txtorigen.SelectedValue.ToString & " where idnuevaentrada=" & idnuevaentrada
            Try
                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó el origen")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & "," & idnuevaentrada & ",0," & pfFechaSQL(Now) & ",'Origen','" & sqltxt(origen) & "','" & sqltxt(txtorigen.Text) & "','idorigen','" & txtorigen.SelectedValue.ToString & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        If Not posicion = txtposicion.Text Then
            qrymod = "update tblrefacciones set idalmacen=" & txtposicion.SelectedValue.ToString & " where idrefacciones=" & idselec
            Try
                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó la posición")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Posicion','" & sqltxt(posicion) & "','" & sqltxt(txtposicion.Text) & "','idalmacen','" & txtposicion.SelectedValue.ToString & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        If Not observaciones = txtobservaciones.Text Then
            qrymod = "update tblrefacciones set estado='" & sqltxt(txtobservaciones.Text.ToUpper) & "' where idrefacciones=" & idselec
            Try
                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó la observaciones")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Observaciones','" & sqltxt(observaciones) & "','" & sqltxt(txtobservaciones.Text.ToUpper) & "','estado','" & sqltxt(txtobservaciones.Text) & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        If Not condicion = txtcondicion.Text Then

            ' detalles_baja is written when the previous condition text, the cached condicion,
            ' contains BAJA.
            If condicion.Contains("BAJA") Then
                qrymod = "update tblrefacciones set idcondicion=" & txtcondicion.SelectedValue.ToString & ", detalles_baja='" & sqltxt(detalles) & "' where idrefacciones=" & idselec

            Else
                qrymod = "update tblrefacciones set idcondicion=" & txtcondicion.SelectedValue.ToString & " where idrefacciones=" & idselec
            End If
            detalles = ""
            Try

                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó la condición")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Condición','" & sqltxt(condicion) & "','" & sqltxt(txtcondicion.Text) & "','idcondicion','" & txtcondicion.SelectedValue.ToString & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If


        If Not serie = txtserie.Text Then
            qrymod = "update tblrefacciones set serie='" & sqltxt(txtserie.Text) & "' where idrefacciones=" & idselec
            Try
                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó la serie")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'Serie','" & sqltxt(serie) & "','" & sqltxt(txtserie.Text) & "','serie','" & sqltxt(txtserie.Text) & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        If Not tag = txtTag.Text Then
            qrymod = "update tblrefacciones set no_inventario='" & sqltxt(txtTag.Text) & "' where idrefacciones=" & idselec
            Try
                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó el número de inventario")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0,0," & pfFechaSQL(Now) & ",'TAG','" & sqltxt(tag) & "','" & sqltxt(txtTag.Text) & "','no_inventario','" & sqltxt(txtTag.Text) & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        If Not orden = txtorden.Text Then
            qrymod = "update tbldetalles_guia set motivo_entrada='" & sqltxt(txtorden.Text) & "' where iddetalles_guia=" & iddetallesguia
            Try
                qrymod = pfExecQuery(qrymod, Nothing)
                If qrymod.Contains("0") Then
                    MessageBox.Show("No se actualizó el motivo de entrada")
                Else
                    str = " insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo,campo,valor,aplicada)"
                    str = str & " values (" & idselec & ",0," & iddetallesguia & "," & pfFechaSQL(Now) & ",'Motivo de Entrada','" & sqltxt(orden) & "','" & sqltxt(txtorden.Text) & "','motivo_entrada','" & sqltxt(txtorden.Text) & "',0)"
                    str = pfExecQuery(str, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

        End If

        cargag()

        lfHabilitarControles(False)
        TabControl1.SelectedIndex = 0
        Cursor = Cursors.Default


    End Sub
    ''' <summary>
    ''' Opens the history form for the selected item's No_inventario, taken from the tag cached in
    ''' Grid_RowEnter.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Cursor = Cursors.WaitCursor
        With frmhistrefa
            .cual = tag
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Double-click opens the full modify form for the selected item. This happens only for a
    ''' positive id and only while Modificar is available; in salas mode that button is hidden, so
    ''' double-click does nothing there.
    ''' </summary>
    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If Val(idselec) <= 0 OrElse Not tsbModificar.Available Then Exit Sub
        With frmModificarRefaccion
            .idref = idselec
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Enter in the grid search box moves to the next match, just like the next button.
    ''' </summary>
    Private Sub txtBusquedagrid_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusquedagrid.KeyPress
        If e.KeyChar = Chr(13) Then
            siguiente()
        End If
    End Sub

    ''' <summary>
    ''' Enter applies the same local filter as cmdBusquedaNext. Any error while building the filter,
    ''' such as no column chosen, is reported as a request to pick a column.
    ''' </summary>
    Private Sub txtBusqueda_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusqueda.KeyPress
        If e.KeyChar = Chr(13) Then
            Try

                busca.Filter = cboFiltroColumna.Text & " like '%" & txtBusqueda.Text & "%'"
                Grid.Refresh()
                lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
            Catch ex As Exception
                MessageBox.Show("Seleccione la columna")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Resets the local filter. "clave like '%%'" matches every row whose clave is not null.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Cursor = Cursors.WaitCursor

        Try
            busca.Filter = "clave like '%%'"
            Grid.Refresh()
            lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clicking any cell copies that column's header text into the filter combo. The next filter
    ''' then uses it as the column name in the filter expression.
    ''' </summary>
    Private Sub Grid_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        Try
            Dim celltxt As String = sender.columns(e.ColumnIndex).headercell.value
            colsel = celltxt
            cboFiltroColumna.Text = colsel
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a '...' SQL literal; for example, D'A becomes
    ''' D''A, and Nothing becomes an empty string. Unqualified sqltxt calls in this form resolve to
    ''' this member ahead of any with the same name in the imported module.
    ''' </summary>
    Private Function sqltxt(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function
End Class
