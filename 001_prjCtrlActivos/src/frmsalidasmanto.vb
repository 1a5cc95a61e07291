' Lists spare parts at three stages of a maintenance cycle in a grid and hands the selected rows
' to follow-up forms. The mode text in txttipo picks the stage: carga and cargab route to query
' builders that filter tblRefacciones by estado_ref (0, 1 or 2) and, for the later stages, by
' tblsalidas_manto_ref.estado. Every query builder ends in Consultar, which binds the result to
' Grid. Grid_RowEnter keeps the current row's ids in fields, while getrows, getdestino and
' getdescr gather the whole selection into comma-terminated id lists and equality flags that
' tsbNuevo_Click and btncancel_Click pass to the next form. reimpreime2 fills an Excel template
' with one exit folio's goods, ten per sheet, and exports it to PDF through Pdf, while
' ExportToExcel writes the grid as a SpreadsheetML file.
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.IO
''' <summary>
''' Most fields below are filled by grid events or by the selection helpers and read by the button
''' handlers, so their values depend on which of those ran last.
''' </summary>
Public Class frmsalidasmanto
    ''' <summary>
    ''' Id of the part in the row last entered in Grid, set by Grid_RowEnter and sent as idref when
    ''' a single row is selected.
    ''' </summary>
    Dim idselec As String = ""
    Dim varios As Boolean
    ''' <summary>
    ''' Clave of the last entered row, shown in the next form's lblsel caption.
    ''' </summary>
    Dim clave As String = ""
    ''' <summary>
    ''' True when every selected row shares one destino_mantenimiento. getdestino sets it, getrows
    ''' resets it to True, and it is checked before assigning a guide.
    ''' </summary>
    Dim isigual As Boolean = False
    ''' <summary>
    ''' True when every selected row shares one descripcion. getdestino or getdescr sets it, and it
    ''' is checked before generating an entry.
    ''' </summary>
    Dim isigualD As Boolean = False
    ''' <summary>
    ''' Destination of the last selected row visited by getdestino; when isigual holds, this is the
    ''' common destination passed as hacia.
    ''' </summary>
    Dim destino As String = ""
    ''' <summary>
    ''' Description of the last selected row visited by getdestino or getdescr, compared against the
    ''' first row's to set isigualD.
    ''' </summary>
    Dim descr As String = ""
    ''' <summary>
    ''' Condition id of the last entered row, set by Grid_RowEnter.
    ''' </summary>
    Dim idcond As String = ""
    ''' <summary>
    ''' Condition ids of all selected rows as a comma-terminated list built by getrows, e.g. "3,7,"
    ''' for two rows.
    ''' </summary>
    Dim idcondv As String = ""
    Dim idselecv As String = "" 'concatena todos los ids de las refacciones seleccionadas
    ''' <summary>
    ''' Stays empty in the damaged mode, because that listing has no idsalidas_manto_ref column.
    ''' </summary>
    Dim idfolios As String = "" 'concatena todos los ids de las salidas manto(folios) de las refacciones seleccionadas
    ''' <summary>
    ''' idsalidas_manto_ref of the last entered row. It keeps its old value when the listing lacks
    ''' that column, since Grid_RowEnter fails on that column last.
    ''' </summary>
    Dim idfol As String = ""
    ''' <summary>
    ''' Output path for ExportToExcel, set by tsbExportarListado_Click before the call.
    ''' </summary>
    Dim Flnm As String
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs any SELECT through a data adapter on the connection string from AccesoBD and binds the
    ''' first result table to Grid. Showing tsbNuevo here pairs with txttipo_SelectedIndexChanged
    ''' hiding it, so the action button appears only after a listing for the current mode has been
    ''' loaded. On a query error the message is shown and the grid keeps its previous data.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        tsbNuevo.Visible = True
        Dim cnn As New AccesoBD
        Dim strCnn As String = ""
        Dim strSQL As String = ""

        strSQL = consulta
        strCnn = cnn.Cadena()
        Dim adapter As New SqlClient.SqlDataAdapter(strSQL, strCnn)
        Dim newDS As New DataSet()
        Try
            adapter.Fill(newDS, "tabla1")
            adapter.Dispose()
            ' Binding a new table rebuilds the grid columns, which is why each loader hides the id
            ' columns again afterwards.
            Me.Grid.DataSource = newDS.Tables(0)

        Catch ex As Exception
            adapter.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' Rows.Count includes the grid's blank new-row line, hence the minus one: 12 result
            ' rows give 13 grid rows and "Total: 12".
            Me.lbltot.Text = "Total: " & Val(Me.Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Lists damaged parts awaiting assignment, each with origen, Orden and Aviso taken from its
    ''' latest guide entry.
    ''' </summary>
    Public Sub cargadan(ByVal todo As Boolean)
        Dim mStrSql As String = "  select tblrefacciones.idrefacciones as idrefacciones,tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, "
        ' Each of these subqueries takes the newest tbldetalles_guia row for the part (TOP 1
        ' ordered by fecha descending) and returns one column of it. A part with no guide entry
        ' gets NULL.
        mStrSql = mStrSql & " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        mStrSql = mStrSql & " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden, "
        mStrSql = mStrSql & "(select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso, "
        mStrSql = mStrSql & "tblRefacciones.aviso as Aviso2 "
        mStrSql = mStrSql & "from tblRefacciones "
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "
        ' Rows must be in estado_ref 0 and have a condition name containing DAÑ, VERIFI or MANT;
        ' the % on both sides lets the word appear anywhere in the name.
        mStrSql = mStrSql & " where (nombre_condicion like '%DAÑ%' or  nombre_condicion like '%VERIFI%' or  nombre_condicion like '%MANT%') and estado_ref =0"

        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            ' The id columns stay in the bound table for getrows and Grid_RowEnter but are hidden
            ' from view. If a column is absent, the Try absorbs the error, which also skips the
            ' hides that follow it.
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idrefacciones").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same listing as cargadan narrowed by the search text in dato, with one LIKE clause per
    ''' checked search box.
    ''' </summary>
    Public Sub cargadanb(ByVal dato As String)
        ' Doubling single quotes keeps the text inside the quoted LIKE literal, e.g. O'Neil
        ' becomes O''Neil.
        dato = Replace(dato, "'", "''")
        Dim mStrSql As String = "  select tblrefacciones.idrefacciones as idrefacciones,tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, "
        mStrSql = mStrSql & " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        mStrSql = mStrSql & " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden, "
        mStrSql = mStrSql & "tblRefacciones.motivo as Orden2, "
        mStrSql = mStrSql & " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso, "
        mStrSql = mStrSql & "tblRefacciones.aviso as Aviso2 "
        mStrSql = mStrSql & "  from tblRefacciones "
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "
        mStrSql = mStrSql & " where (nombre_condicion like '%DAÑ%' or  nombre_condicion like '%VERIFI%'  or  nombre_condicion like '%MANT%') and estado_ref =0"
        ' Checked boxes are combined with AND against the same text, so checking both inventory
        ' and serie keeps only rows where both columns contain it.
        If checkinv.Checked = True Then
            mStrSql = mStrSql & " and no_inventario like '%" & dato & "%'"
        End If
        ' Damaged rows have no destination yet, so a destination search stops here with a message
        ' and leaves the grid unchanged.
        If checkdestino.Checked = True Then
            MessageBox.Show("No ha seleccionado destino")
            Exit Sub
        End If
        If checkserie.Checked = True Then
            mStrSql = mStrSql & " and serie like '%" & dato & "%'"
        End If
        If checkclave.Checked = True Then
            mStrSql = mStrSql & " and tblrelacion.clave like '%" & dato & "%'"
        End If

        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idrefacciones").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists parts in estado_ref 1 joined to their exit record, with the hours elapsed since
    ''' fecha_salida and the destination name. The current time enters the SQL as text built by
    ''' pfFechaSQL from the local clock.
    ''' </summary>
    Public Sub cargaasig()
        Dim mStrSql As String = "  select tblrefacciones.idrefacciones as idrefacciones ,DATEDIFF(hour,fecha_salida," & pfFechaSQL(Now) & ") as horas_transcurridas, or2.nombre_origen destino_mantenimiento,"
        mStrSql = mStrSql & " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave,no_inventario, linea,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,fecha_salida,folio_registro  from tblRefacciones "
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "

        ' A part with several tblsalidas_manto_ref rows appears once per row. or2 is a second
        ' alias of tblorigenes that resolves iddestino to the destination name.
        mStrSql = mStrSql & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        mStrSql = mStrSql & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "

        mStrSql = mStrSql & " where estado_ref = 1"
        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idrefacciones").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists parts in estado_ref 1 whose exit record has estado 0, the ASIGN stage, with days
    ''' counted from fecha_entrega plus the latest-guide origin, order and notice.
    ''' </summary>
    Public Sub cargaprov(ByVal todo As Boolean)
        ' DATEDIFF(day, ...) counts midnight boundaries crossed, so an entrega at 23:00 yesterday
        ' already shows 1 at 01:00 today; a NULL fecha_entrega gives NULL.
        Dim mStrSql As String = "  select idrefacciones ,idsalidas_manto_ref,DATEDIFF(day,fecha_entrega," & pfFechaSQL(Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,"
        mStrSql = mStrSql & " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro, "
        mStrSql = mStrSql & " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen, "
        mStrSql = mStrSql & " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden, "
        mStrSql = mStrSql & "tblRefacciones.motivo as Orden2, "
        mStrSql = mStrSql & "(select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso, "
        mStrSql = mStrSql & "tblRefacciones.aviso as Aviso2 "
        mStrSql = mStrSql & "from tblRefacciones"
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "

        mStrSql = mStrSql & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        mStrSql = mStrSql & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        mStrSql = mStrSql & " where estado_ref = 1 and tblsalidas_manto_ref.estado=0"

        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            ' idsalidas_manto_ref is needed for the idfolios list and for idfol, so it is hidden
            ' rather than left out of the query.
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idsalidas_manto_ref").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists parts in estado_ref 2 whose exit record has estado 1, the stage handled by Generar
    ''' Entrada. It selects no posicion or latest-guide columns.
    ''' </summary>
    Public Sub cargaout(ByVal todo As Boolean)
        Dim mStrSql As String = "  select tblrefacciones.idrefacciones as idrefacciones ,idsalidas_manto_ref,DATEDIFF(day,fecha_entrega," & pfFechaSQL(Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,"
        mStrSql = mStrSql & " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, fecha_salida,folio_registro  from tblRefacciones "
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "

        mStrSql = mStrSql & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        mStrSql = mStrSql & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        mStrSql = mStrSql & " where estado_ref = 2 AND tblsalidas_manto_ref.estado =1"
        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idrefacciones").Visible = False
            Me.Grid.Columns("idsalidas_manto_ref").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Search variant of cargaprov. Unlike the damaged search, it can also filter by destination
    ''' name and folio_registro, because this listing joins the exit record.
    ''' </summary>
    Public Sub cargaprovb(ByVal dato As String)
        dato = Replace(dato, "'", "''")
        Dim mStrSql As String = "  select idrefacciones ,idsalidas_manto_ref,DATEDIFF(day,fecha_entrega," & pfFechaSQL(Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,"
        mStrSql = mStrSql & " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro, "
        mStrSql = mStrSql & " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        mStrSql = mStrSql & " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden, "
        mStrSql = mStrSql & "tblRefacciones.motivo as Orden2, "
        mStrSql = mStrSql & " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso, "
        mStrSql = mStrSql & "tblRefacciones.aviso as Aviso2 "
        mStrSql = mStrSql & "from tblRefacciones"
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "

        mStrSql = mStrSql & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        mStrSql = mStrSql & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        mStrSql = mStrSql & " where estado_ref = 1 and tblsalidas_manto_ref.estado=0"
        If checkinv.Checked = True Then
            mStrSql = mStrSql & " and no_inventario like '%" & dato & "%'"
        End If
        If checkdestino.Checked = True Then
            mStrSql = mStrSql & " and or2.nombre_origen like '%" & dato & "%'"
        End If
        If checkserie.Checked = True Then
            mStrSql = mStrSql & " and serie like '%" & dato & "%'"
        End If
        If checfolio.Checked = True Then
            mStrSql = mStrSql & " and folio_registro like '%" & dato & "%'"
        End If
        If checkclave.Checked = True Then
            mStrSql = mStrSql & " and tblrelacion.clave like '%" & dato & "%'"
        End If
        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idsalidas_manto_ref").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Search variant of cargaout with the same filters as cargaprovb; its rows also include the
    ''' posicion column.
    ''' </summary>
    Public Sub cargaoutb(ByVal dato As String)
        dato = Replace(dato, "'", "''")
        Dim mStrSql As String = "  select tblrefacciones.idrefacciones as idrefacciones ,idsalidas_manto_ref,DATEDIFF(day,fecha_entrega," & pfFechaSQL(Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,"
        mStrSql = mStrSql & " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro  from tblRefacciones "
        mStrSql = mStrSql & " inner join tblcondiciones on idcondiciones= idcondicion"
        mStrSql = mStrSql & " inner join tblposiciones on idposiciones = idalmacen "
        mStrSql = mStrSql & " inner join tblrelacion on idrelacion = idrel "

        mStrSql = mStrSql & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        mStrSql = mStrSql & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        mStrSql = mStrSql & " where estado_ref = 2 AND tblsalidas_manto_ref.estado =1"
        If checkinv.Checked = True Then
            mStrSql = mStrSql & " and no_inventario like '%" & dato & "%'"
        End If
        If checkdestino.Checked = True Then
            mStrSql = mStrSql & " and or2.nombre_origen like '%" & dato & "%'"
        End If
        If checkserie.Checked = True Then
            mStrSql = mStrSql & " and serie like '%" & dato & "%'"
        End If
        If checkclave.Checked = True Then
            mStrSql = mStrSql & " and tblrelacion.clave like '%" & dato & "%'"
        End If
        If checfolio.Checked Then
            mStrSql = mStrSql & " and folio_registro like '%" & dato & "%'"
        End If
        Try
            Consultar(mStrSql)
        Catch ex As Exception

        End Try
        Try
            Me.Grid.Columns("idcondicion").Visible = False
            Me.Grid.Columns("idrefacciones").Visible = False
            Me.Grid.Columns("idsalidas_manto_ref").Visible = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Chooses the listing from the mode text in txttipo: DAÑADA loads damaged parts, ASIGN loads
    ''' assigned ones, and any other text falls to the estado_ref 2 listing. Each branch also
    ''' relabels tsbNuevo and enables btncancel only for ASIGN, so the caption names the form that
    ''' tsbNuevo_Click opens for that mode.
    ''' </summary>
    Public Sub carga(ByVal todo As Boolean)
        Me.Cursor = Cursors.WaitCursor
        ' Contains is a substring test, so the mode item only needs to include the word, and the
        ' DAÑADA test is checked before ASIGN.
        If txttipo.Text.Contains("DAÑADA") Then
            btncancel.Enabled = False
            tsbNuevo.Text = "Asignar proveedor/laboratorio"
            cargadan(todo)
        Else
            btncancel.Enabled = True
            If txttipo.Text.Contains("ASIGN") Then
                tsbNuevo.Text = "Entregar a proveedor/laboratorio"
                btncancel.Enabled = True
                cargaprov(todo)
            Else
                tsbNuevo.Text = "Generar Entrada"
                btncancel.Enabled = False
                cargaout(todo)
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same routing as carga, but runs the search variants with dato.
    ''' </summary>
    Public Sub cargab(ByVal dato As String)
        Me.Cursor = Cursors.WaitCursor
        If txttipo.Text.Contains("DAÑADA") Then
            btncancel.Enabled = False
            tsbNuevo.Text = "Asignar proveedor/laboratorio"
            ' The damaged listing has no folio_registro column, so a folio search is refused
            ' before any query runs.
            If checfolio.Checked = True Then
                MessageBox.Show("No puede buscar por folio las refacciones dañadas")
            Else
                cargadanb(dato)
            End If
        Else
            btncancel.Enabled = True
            If txttipo.Text.Contains("ASIGN") Then
                tsbNuevo.Text = "Entregar a proveedor/laboratorio"
                btncancel.Enabled = True
                cargaprovb(dato)
            Else
                tsbNuevo.Text = "Generar Entrada"
                btncancel.Enabled = False
                cargaoutb(dato)
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Hiding the action button when the mode changes stops it from acting on a grid still filled
    ''' for the previous mode; Consultar shows it again after the next load.
    ''' </summary>
    Private Sub txttipo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txttipo.SelectedIndexChanged
        tsbNuevo.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the next-step form for the current mode: frmsalida_manto for damaged parts,
    ''' frmAsignarGuiaSalida for ASIGN once all selected rows share a destination, and
    ''' frmEntradaManto for ALMACEN once they share a description. The outer getrows fills the id
    ''' lists, and when nothing is selected it shows a message and nothing opens.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        If getrows() Then
            If txttipo.Text.Contains("DAÑADA") Then
                ' With several rows selected, the multi fields carry the comma-terminated lists;
                ' with one, the target form gets only the current-row ids kept by Grid_RowEnter.
                ' multiple, multref and multcond are assigned after Show, on the form already
                ' displayed.
                If Grid.Rows.GetRowCount(DataGridViewElementStates.Selected) > 1 Then
                    With frmsalida_manto
                        If getrows() Then
                            .lblsel.Text = "Seleccionado: " & clave
                            .idref = idselec
                            .idcond = idcond
                            .MdiParent = frmPrincipalEx
                            .StartPosition = FormStartPosition.CenterScreen
                            .Show()
                            .multiple = True
                            .multref = idselecv
                            ' In the damaged mode multcond carries condition ids (idcondv),
                            ' whereas the later modes send exit-record ids (idfolios).
                            .multcond = idcondv
                        End If

                    End With

                Else
                    With frmsalida_manto
                        .lblsel.Text = "Seleccionado: " & clave
                        .idref = idselec
                        .idcond = idcond
                        .MdiParent = frmPrincipalEx
                        .StartPosition = FormStartPosition.CenterScreen
                        .Show()
                    End With
                End If


            End If
            If txttipo.Text.Contains("ASIGN") Then
                ' getdestino compares destino_mantenimiento across the selection and leaves
                ' destino at the last row's value, which is the shared one once isigual is True.
                getdestino()
                If isigual = False Then
                    MessageBox.Show("Debe seleccionar datos con el mismo destino")
                    Exit Sub
                End If
                If Grid.Rows.GetRowCount(DataGridViewElementStates.Selected) > 1 Then
                    With frmAsignarGuiaSalida
                        If getrows() Then
                            .lblsel.Text = "Seleccionado: " & clave
                            .idref = idselec
                            .idcond = idcond
                            .hacia = destino
                            .MdiParent = frmPrincipalEx
                            .StartPosition = FormStartPosition.CenterScreen
                            .Show()
                            .multiple = True
                            .multref = idselecv
                            .multcond = idfolios
                        End If
                    End With
                Else
                    With frmAsignarGuiaSalida
                        .lblsel.Text = "Seleccionado: " & clave
                        .idref = idselec
                        ' The single-row path passes the exit-record id idfol as idcond, matching
                        ' the idfolios list used for several rows.
                        .idcond = idfol
                        .hacia = destino
                        .MdiParent = frmPrincipalEx
                        .StartPosition = FormStartPosition.CenterScreen
                        .Show()
                    End With
                End If
            End If
            If txttipo.Text.Contains("ALMACEN") Then
                ' getdescr checks that every selected row has the same descripcion; mixed
                ' descriptions stop here before frmEntradaManto opens.
                getdescr()
                If isigualD = False Then
                    MessageBox.Show("Debe seleccionar datos con la misma descripción")
                    Exit Sub
                End If

                If Grid.Rows.GetRowCount(DataGridViewElementStates.Selected) > 1 Then
                    With frmEntradaManto
                        If getrows() Then
                            .idref = idselec
                            .idcond = idcond
                            .MdiParent = frmPrincipalEx
                            .StartPosition = FormStartPosition.CenterScreen
                            .Show()
                            .multiple = True
                            .multref = idselecv
                            .multcond = idfolios
                        End If
                    End With
                Else
                    With frmEntradaManto
                        .idref = idselec
                        .idcond = idfol
                        .MdiParent = frmPrincipalEx
                        .StartPosition = FormStartPosition.CenterScreen
                        .Show()
                    End With
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Walks the selected rows comparing each destino_mantenimiento and descripcion with the first
    ''' row's, clearing isigual or isigualD on a mismatch; e.g. destinations A, A, B end with
    ''' isigual False. Both flags start True, so a single selected row always passes. It also clears
    ''' idselecv and idfolios, which getrows rebuilds before they are sent.
    ''' </summary>
    Private Function getdestino() As Boolean
        Dim totrows As Integer
        Dim k As Integer
        totrows = Me.Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        isigual = True
        isigualD = True
        Dim anterior As String = ""
        Dim anteriord As String = ""
        If totrows > 0 Then
            idselecv = "" 'inicializamos nuestras variables
            idfolios = ""
            Dim str As New StringBuilder

            For k = 0 To totrows - 1
                destino = Me.Grid.SelectedRows(k).Cells("destino_mantenimiento").Value
                If k = 0 Then
                    anterior = destino
                Else
                    If anterior <> destino Then
                        isigual = False
                    End If
                End If


                descr = Me.Grid.SelectedRows(k).Cells("descripcion").Value
                If k = 0 Then
                    anteriord = descr
                Else
                    If anteriord <> descr Then
                        isigualD = False
                    End If
                End If


            Next

        Else
            ' With no selection, the message is shown and both flags remain True.
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same check as getdestino restricted to descripcion; it sets only isigualD and leaves isigual
    ''' and destino untouched.
    ''' </summary>
    Private Function getdescr() As Boolean
        Dim totrows As Integer
        Dim k As Integer
        totrows = Me.Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        isigualD = True

        Dim anteriord As String = ""
        If totrows > 0 Then
            idselecv = "" 'inicializamos nuestras variables
            idfolios = ""
            Dim str As New StringBuilder

            For k = 0 To totrows - 1


                descr = Me.Grid.SelectedRows(k).Cells("descripcion").Value
                If k = 0 Then
                    anteriord = descr
                Else
                    If anteriord <> descr Then
                        isigualD = False
                    End If
                End If


            Next

        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the comma-terminated id lists for every selected row and returns False with a message
    ''' when none is selected; e.g. rows with idrefacciones 5 and 9 give idselecv "5,9,". The lists
    ''' follow the order of Grid.SelectedRows, and each call rebuilds them from empty.
    ''' </summary>
    Private Function getrows() As Boolean
        Dim totrows As Integer
        Dim k As Integer
        totrows = Me.Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' Resetting isigual here means getdestino must run after getrows whenever the destination
        ' check is read.
        isigual = True
        If totrows > 0 Then
            idselecv = "" 'inicializamos nuestras variables
            idcondv = ""
            idfolios = ""
            Dim str As New StringBuilder

            For k = 0 To totrows - 1
                idselecv = idselecv & Me.Grid.SelectedRows(k).Cells("idrefacciones").Value & ","
                idcondv = idcondv & Me.Grid.SelectedRows(k).Cells("idcondicion").Value & ","
                ' The damaged listing has no idsalidas_manto_ref column, so reading it there would
                ' throw; in that mode the list stays empty.
                If Not txttipo.Text.Contains("DAÑ") Then
                    idfolios = idfolios & Me.Grid.SelectedRows(k).Cells("idsalidas_manto_ref").Value & ","
                End If

            Next
            Return True

        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Keeps the ids of the row the cursor enters, used for single-row actions. The cells are read
    ''' in order, and in the damaged listing the missing idsalidas_manto_ref throws last, so the
    ''' first three fields are set while idfol keeps its previous value.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            idselec = Me.Grid.Rows(e.RowIndex).Cells("idrefacciones").Value
            idcond = Me.Grid.Rows(e.RowIndex).Cells("idcondicion").Value
            clave = Me.Grid.Rows(e.RowIndex).Cells("clave").Value
            idfol = Me.Grid.Rows(e.RowIndex).Cells("idsalidas_manto_ref").Value
        Catch ex As Exception
        End Try

    End Sub
    Private Sub frmsalidasmanto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Prints the goods of one exit folio into the Excel template named by the PlantillaSalidas
    ''' setting, ten items per sheet, and opens the result as a PDF. The query reads tblBien and,
    ''' through a UNION ALL copy of itself, tblBienBaja, so the folio's items are found in either
    ''' table.
    ''' </summary>
    Public Sub reimpreime2(folio As String)
        Dim j As Integer

        Dim strSQL As String = ""
        strSQL = strSQL & " SELECT "
        strSQL = strSQL & " Folio"
        strSQL = strSQL & " ,[bieC_Serie] AS Serie"
        strSQL = strSQL & " ,[bieF_Tag] as TAG"
        strSQL = strSQL & " ,[NombreDescripcion]"
        strSQL = strSQL & " ,[NombreModelo]"
        strSQL = strSQL & " ,[NombreMarca]"
        strSQL = strSQL & " ,[bieF_OrdenCompra]"
        strSQL = strSQL & " ,UNS.NombreUN as Unidad_Negocio_Salida"
        strSQL = strSQL & " ,UNE.NombreUN as Unidad_Negocio_Entrada"
        strSQL = strSQL & " ,funNombre_Usuario as Usuario_Responsable"
        strSQL = strSQL & " ,funPuesto as Puesto_Responsable"
        strSQL = strSQL & " ,funExtension as Extension_Responsable"
        strSQL = strSQL & " ,entrega as Entregar_A"
        strSQL = strSQL & " ,feReg as fecha_Registro"
        strSQL = strSQL & " ,fePermisoProv as fecha_PermisoProveedor"
        strSQL = strSQL & " ,TipoSalida" 'Campo de salida 0 - Prestamo a proveedor 1 - Prestamo a laboratorio 2 - Mantenimiento 3 - Baja por traslado 4 - (Otro tipo de salida)
        strSQL = strSQL & " FROM [tblBien]"
        strSQL = strSQL & " INNER JOIN tblDescripcion"
        strSQL = strSQL & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        strSQL = strSQL & " INNER JOIN tblModelo"
        strSQL = strSQL & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        strSQL = strSQL & " INNER JOIN tblMarca"
        strSQL = strSQL & " on tblMarca.idMarca = tblBien.bieF_Marca"
        strSQL = strSQL & " INNER JOIN tblES"
        strSQL = strSQL & " on tblBien.bieIdBien = tblES.idBien"
        strSQL = strSQL & " INNER JOIN tblFuncionarios"
        strSQL = strSQL & " on tblFuncionarios.funid = tblES.idResponsable"
        strSQL = strSQL & " INNER JOIN tblUnidadNegocio as UNS"
        strSQL = strSQL & " on UNS.idUnidadNegocio = tblES.idUNS"
        strSQL = strSQL & " INNER JOIN tblUnidadNegocio as UNE"
        strSQL = strSQL & " on UNE.idUnidadNegocio = tblES.idUNE"
        strSQL = strSQL & " INNER JOIN tblTipoSalida "
        strSQL = strSQL & " on tblTipoSalida.idTipoSalida = tblES.idTipoSalida"
        ' @p0 appears in both halves after the union, so the single folio value filters both
        ' tables.
        strSQL = strSQL & " where Folio = @p0"

        Dim strSQL_b As String = ""

        ' Replace also rewrites qualified names such as tblBien.bieIdBien, so the second half
        ' joins the same tables to tblBienBaja.
        strSQL_b = strSQL.Replace("tblBien", "tblBienBaja")

        strSQL = strSQL & " union all " & strSQL_b


        Dim cmd As New SqlClient.SqlCommand
        Dim Conx As SqlClient.SqlConnection = pfAbrirConexionEx()
        Dim data As DataTable
        Dim data2 As DataTable
        Conx.Open()
        cmd.Connection = Conx
        cmd.CommandType = CommandType.Text


        ' Column positions in data follow the SELECT list: 0 Folio, 1 Serie, 2 TAG, 3 description,
        ' 4 model, 5 brand, 6 purchase order, 7 and 8 the exit and entry business units, 9 to 11
        ' the responsible user's name, post and extension, 12 Entregar_A, 13 and 14 the two dates,
        ' 15 TipoSalida.
        data = lfTabla(strSQL, folio)
        Try
            ' Looks up the tblFuncionarios row whose user name equals Entregar_A (column 12). A
            ' folio with no rows makes data.Rows(0) throw here, so the method shows the message
            ' and returns before Excel is started.
            data2 = pfExecQuerySelect("Select * from tblFuncionarios where funNombre_Usuario = '" & data.Rows(0)(12).ToString.Trim.Replace("'", "''") & "'", Conx).Tables(0)
        Catch ex As Exception
            MessageBox.Show("Error al obtener tag, consulte administrador de sistema " & ex.ToString)


            Exit Sub
        End Try
        j = 0
        Dim k As Double
        ' k is the zero-based index of the last row divided by the rows per sheet; e.g. 25 rows
        ' give 2.4, which the loop below turns into cociente 2, i.e. three sheets.
        k = (data.Rows.Count - 1) / 10
        Dim cociente As Integer

        ' The scan takes the integer part of k for values up to 100; for a larger k no bound
        ' matches and cociente stays 0.
        For i As Integer = 0 To 100
            ' A whole-number ratio (11, 21... rows) opens the next sheet, so its last row is printed.
            If k >= i And k < i + 1 Then
                cociente = i
                Exit For
            End If
        Next

        Dim xlApp As Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        xlApp = New Excel.Application
        ' The template path comes from the per-user VB registry settings. If the file is missing,
        ' the helper reports it and Excel is quit before any workbook is made.
        Dim plant As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        If My.Computer.FileSystem.FileExists(plant) = False Then
            lfPlantillaNoEncontrada(False, Me.Text)
            xlApp.Quit()
            Exit Sub
        End If
        ' Workbooks.Add with a path creates a new unsaved workbook based on the template, leaving
        ' the template file itself unchanged.
        xlBook = xlApp.Workbooks.Add(plant)

        For j = 0 To cociente
            If j > cociente Then Exit Sub
            ' Before sheet j is filled, it is copied right after itself, so the copy is still
            ' blank and becomes the next page; the last page is not copied.
            If j + 1 <= cociente Then
                xlBook.Worksheets(j + 1).Copy(After:=xlBook.Worksheets(j + 1))
            End If
            xlSheet = xlBook.Worksheets(j + 1)

            Try

                ' Page numbering, e.g. "2" of "3" on the second sheet of a 25-row folio.
                xlSheet.Cells(6, "AX").value = (j + 1).ToString
                xlSheet.Cells(6, "AZ").value = (cociente + 1).ToString

            Catch ex As Exception
            End Try
            If data.Rows.Count = 0 Then Continue For
            Try

                ' The header cells take their values from the first result row only.
                xlSheet.Cells(1, "AZ").value = data.Rows(0)(0).ToString.Trim

                xlSheet.Cells(10, "D").value = data.Rows(0)(9).ToString.Trim
                xlSheet.Cells(288, "C").value = data.Rows(0)(9).ToString.Trim
                xlSheet.Cells(11, "D").value = data.Rows(0)(10).ToString.Trim
                xlSheet.Cells(12, "Q").value = data.Rows(0)(11).ToString.Trim
            Catch ex As Exception
            End Try
            Try

                ' AG18 is written before the data2 reads, so it survives when the funcionario
                ' lookup returned no row. That failure lands in the Catch, which writes the
                ' Entregar_A name in place of the looked-up data.
                xlSheet.Cells(18, "AG").value = data.Rows(0)(15).ToString.Trim

                xlSheet.Cells(10, "AC").value = data2.Rows(0)(2).ToString.Trim
                xlSheet.Cells(11, "AC").value = data2.Rows(0)(3).ToString.Trim
                xlSheet.Cells(296, "AO").value = data2.Rows(0)(2).ToString.Trim
                xlSheet.Cells(12, "AS").value = data2.Rows(0)(4).ToString.Trim
                xlSheet.Cells(10, "AS").value = data2.Rows(0)(8).ToString.Trim

            Catch ex As Exception
                xlSheet.Cells(10, "AC").value = data.Rows(0)(12).ToString.Trim
                xlSheet.Cells(296, "AO").value = data.Rows(0)(12).ToString.Trim
            End Try
            Try
                xlSheet.Cells(12, "D").value = data.Rows(0)(7).ToString.Trim
                xlSheet.Cells(12, "AC").value = data.Rows(0)(8).ToString.Trim
            Catch ex As Exception

            End Try
            Try

                xlSheet.Cells(5, "AV").value = data.Rows(0)(13).ToString.Trim
                xlSheet.Cells(18, "T").value = data.Rows(0)(13).ToString.Trim
                Dim ff As String = data.Rows(0)(14).ToString.Trim
                ' A date whose text contains 1900 is printed as N/A instead of the date.
                If ff.Contains("1900") Then ff = "N/A"
                xlSheet.Cells(18, "X").value = ff

            Catch ex As Exception
            End Try

            Dim u As Integer = 0
            Dim dat_fin As Integer = data.Rows.Count
            ' Sheet j prints result rows 10j to 10j+9 at sheet rows 22 to 31; e.g. on sheet 1, row
            ' y 13 goes to sheet row 13+22-10 = 25. Rows past the end of data throw inside the Try
            ' and leave their lines blank.
            For y = (j * 9) + j To (j * 9) + 9 + j
                strSQL = strSQL & " TipoSalida" 'Campo de salida 0 - Prestamo a proveedor 1 - Prestamo a laboratorio 2 - Mantenimiento 3 - Baja por traslado 4 - (Otro tipo de salida)
                strSQL = strSQL & "0 ,Folio"
                strSQL = strSQL & "1 ,[bieC_Serie] AS Serie"
                strSQL = strSQL & "2 ,[bieF_Tag] as TAG"
                strSQL = strSQL & "3 ,[NombreDescripcion]"
                strSQL = strSQL & "4 ,[NombreModelo]"
                strSQL = strSQL & "5 ,[NombreMarca]"
                strSQL = strSQL & "6 ,[bieF_OrdenCompra]"
                strSQL = strSQL & "7 ,UNS.NombreUN as Unidad_Negocio_Salida"
                strSQL = strSQL & "8 ,UNE.NombreUN as Unidad_Negocio_Entrada"
                strSQL = strSQL & "9 ,funNombre_Usuario as Usuario_Responsable"
                strSQL = strSQL & "10 ,funPuesto as Puesto_Responsable"
                strSQL = strSQL & "11 ,funExtension as Extension_Responsable"
                strSQL = strSQL & "12 ,entrega as Entregar_A"
                strSQL = strSQL & "13 ,feReg as fecha_Registro"
                strSQL = strSQL & "14 ,fePermisoProv as fecha_PermisoProveedor"
                Try
                    xlSheet.Cells(y + 22 - (j * 9) - j, "C").value = data.Rows(y)(2).ToString.Trim
                    xlSheet.Cells(y + 22 - (j * 9) - j, "G").value = data.Rows(y)(3).ToString.Trim
                    xlSheet.Cells(y + 22 - (j * 9) - j, "V").value = data.Rows(y)(5).ToString.Trim
                    xlSheet.Cells(y + 22 - (j * 9) - j, "AA").value = data.Rows(y)(4).ToString.Trim
                    xlSheet.Cells(y + 22 - (j * 9) - j, "AD").value = data.Rows(y)(1).ToString.Trim
                    xlSheet.Cells(y + 22 - (j * 9) - j, "AT").value = data.Rows(y)(6).ToString.Trim
                Catch ex As Exception
                End Try

            Next

            ' On each pass the current sheet is selected and Excel is made visible, so the user
            ' sees the workbook while it is being filled.
            xlSheet = xlBook.Worksheets(j + 1)
            CType(xlSheet, Excel._Worksheet).Select()

            xlApp.Visible = True
            Try
                ' An old PDF for each page index is deleted; a file that can't be deleted is left
                ' as it is.
                Dim rut As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf"
                If IO.File.Exists(rut) Then
                    IO.File.Delete(rut)
                End If
            Catch ex As Exception
            End Try


        Next


        Try
            ' Pdf exports the whole workbook into the _0 file and closes the workbook. If the
            ' export failed, the file deleted above is missing and Process.Start falls into the
            ' message below.
            Pdf(xlBook, folio, "0")
            Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
    End Sub
    ''' <summary>
    ''' Exports the entire workbook to Folios-&lt;folio&gt;_&lt;j&gt;.pdf with print areas ignored.
    ''' The Finally always closes the workbook without saving, even when the export throws, and that
    ''' error is swallowed. The doubled GC.Collect and WaitForPendingFinalizers pair lets the
    ''' runtime wrappers of Excel COM objects release their references.
    ''' </summary>
    Public Sub Pdf(ByVal xlBook As Microsoft.Office.Interop.Excel.Workbook, folio As String, j As Integer)
        Dim rut As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf"
        Dim formatType As Microsoft.Office.Interop.Excel.XlFixedFormatType = Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF
        Dim quality As Microsoft.Office.Interop.Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
        Dim includeDocProperties As Boolean = False
        Dim ignorePrintAreas As Boolean = True
        ' With openAfterPublish True, Excel also opens the PDF in the default viewer once the
        ' export finishes.
        Dim openAfterPublish As Boolean = True
        Dim fromPage As Object = System.Type.Missing
        Dim toPage As Object = System.Type.Missing

        Try
            If Not (xlBook Is Nothing) Then
                xlBook.ExportAsFixedFormat(formatType, rut, quality, _
      ignorePrintAreas, openAfterPublish, fromPage, _
      toPage, includeDocProperties)
            End If
        Catch ex As Exception
        Finally
            If Not (xlBook Is Nothing) Then
                xlBook.Close(SaveChanges:=False)
            End If
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End Try

    End Sub
    ''' <summary>
    ''' Writes the grid as an Excel 2003 XML spreadsheet (SpreadsheetML) under an .xls name, so
    ''' Excel opens it as a workbook: a bold, centred header row from the column header texts, then
    ''' one bordered row per data row with every value typed as String. Hidden columns such as the
    ''' ids are exported too, because every column is written regardless of Visible.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView)

        Dim FS As StreamWriter
        ' False overwrites any existing file; the caller deletes the file first to detect a copy
        ' still open in Excel.
        FS = New StreamWriter(Flnm, False)
        Dim j As Integer, i As Integer

        With FS
            .WriteLine("<?xml version=""1.0""?>")
            .WriteLine("<?mso-application progid=""Excel.Sheet""?>")
            .WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
            .WriteLine("    <Styles>")
            .WriteLine("        <Style ss:ID=""hdr"">")
            .WriteLine("            <Alignment ss:Horizontal=""Center""/>")
            .WriteLine("            <Borders>")
            .WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("            </Borders>")
            .WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
            .WriteLine("        </Style>")
            .WriteLine("        <Style ss:ID=""ksg"">")
            .WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
            .WriteLine("            <Borders/>")
            .WriteLine("            <Font ss:FontName=""Calibri""/>")
            .WriteLine("        </Style>")
            .WriteLine("        <Style ss:ID=""isi"">")
            .WriteLine("            <Borders>")
            .WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
            .WriteLine("            </Borders>")
            .WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
            .WriteLine("        </Style>")
            .WriteLine("    </Styles>")
            .WriteLine("    <Worksheet ss:Name=""Reporte"">")
            .WriteLine("        <Table>")
            ' Only the first five columns get an explicit width of 100 points; any further columns
            ' use Excel's default width.
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Row ss:StyleID=""ksg"">")

            For j = 0 To DGV.Columns.Count - 1
                .WriteLine("            <Cell ss:StyleID=""hdr"">")
                .WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(j).HeaderText)
                .WriteLine("            </Cell>")
            Next

            .WriteLine("            </Row>")

            ' RowCount - 2 skips the trailing new-row line; e.g. 12 data rows plus that line give
            ' RowCount 13, and rows 0 to 11 are written.
            For i = 0 To DGV.RowCount - 2
                .WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
                For j = 0 To DGV.Columns.Count - 1
                    .WriteLine("        <Cell ss:StyleID=""isi"">")
                    ' Escape turns characters such as & and < into XML entities so the cell text
                    ' keeps the markup well formed; a DBNull cell prints as empty text.
                    .WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(j, i).Value.ToString.Trim))
                    .WriteLine("        </Cell>")
                Next
                .WriteLine("        </Row>")
            Next
            .WriteLine("        </Table>")
            .WriteLine("    </Worksheet>")
            .WriteLine("</Workbook>")
            .Close()
        End With
        FS = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the previous export first, and a failed delete is taken to mean the file is open in
    ''' Excel. The export runs only when the grid has a row other than the new-row line, but the
    ''' file is started either way, so an empty grid ends with nothing opened and no message.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If IO.File.Exists(Flnm) Then
                IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If
        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception


        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' In ASIGN mode, opens frmcancelarsalida for the selection with the same ids as
    ''' tsbNuevo_Click, plus the destination from getdestino as hacia. In ALMACEN mode, opens
    ''' frmEntradaManto as the entry path does. With several rows selected, getrows must succeed or
    ''' the handler stops.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        If txttipo.Text.Contains("ASIGN") Then

            ' getdestino runs here to fill destino for hacia.
            getdestino()
            If Grid.Rows.GetRowCount(DataGridViewElementStates.Selected) > 1 Then
                With frmcancelarsalida
                    If getrows() Then
                        .lblsel.Text = "Seleccionado: " & clave
                        .idref = idselec
                        .idcond = idcond
                        .hacia = destino
                        .MdiParent = frmPrincipalEx
                        .StartPosition = FormStartPosition.CenterScreen
                        .Show()
                        .multiple = True
                        .multref = idselecv
                        .multcond = idfolios
                    Else
                        Exit Sub
                    End If

                End With
            Else
                With frmcancelarsalida
                    .lblsel.Text = "Seleccionado: " & clave
                    .idref = idselec
                    .idcond = idfol
                    .hacia = destino
                    .MdiParent = frmPrincipalEx
                    .StartPosition = FormStartPosition.CenterScreen
                    .Show()
                End With
            End If


        End If
        If txttipo.Text.Contains("ALMACEN") Then

            If Grid.Rows.GetRowCount(DataGridViewElementStates.Selected) > 1 Then
                With frmEntradaManto
                    If getrows() Then

                        .idref = idselec
                        .idcond = idcond
                        .MdiParent = frmPrincipalEx
                        .StartPosition = FormStartPosition.CenterScreen
                        .Show()
                        .multiple = True
                        .multref = idselecv
                        .multcond = idfolios
                    Else
                        Exit Sub
                    End If

                End With
            Else
                With frmEntradaManto
                    .idref = idselec
                    .idcond = idfol
                    .MdiParent = frmPrincipalEx
                    .StartPosition = FormStartPosition.CenterScreen
                    .Show()
                End With
            End If


        End If


    End Sub
    ''' <summary>
    ''' Public entry point that reruns the current search with the trimmed text of the search box.
    ''' </summary>
    Public Sub cargaauto()
        cargab(txtBusqueda.Text.Trim)
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        cargab(txtBusqueda.Text.Trim)

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same search as cmdBusquedaNext.
    ''' </summary>
    Private Sub txtBusqueda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusqueda.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cargab(txtBusqueda.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the full listing for the current mode without search filters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        carga(False)

    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
