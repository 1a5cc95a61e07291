Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmConfigDB
    Inherits System.Windows.Forms.Form
#Region "exportar"
    ''' <summary>
    ''' Writes one .xls file per table into a folder named after today's date, then runs BACKUP
    ''' DATABASE to the path held in the UbicaRespaldo setting. ProgressBar2 is updated directly
    ''' between steps.
    ''' </summary>
    Private Sub exportar()
        Dim cmSQL As New SqlCommand
        ' dtExistentes is reassigned by every step before that step exports. Each workbook is
        ' therefore written from its own step's result and never from the rows of the table before
        ' it.
        Dim dtExistentes As DataTable
        ' This one connection, opened here, serves every export query in the routine.
        Dim cnBase As SqlConnection = pfAbrirConexionEx()
        ' The Finally at the end disposes cnBase on every way out. That covers the normal end,
        ' each Exit Sub taken when an old file cannot be deleted, and any exception from a query
        ' or an export. There is no Catch, so such an exception reaches the caller after the
        ' connection is disposed, and workbooks already written stay in the dated folder.
        Try
        ' This one open connection is handed to every pfExecQuerySelect call below, so all the
        ' export queries run over it one after another.
        cnBase.Open()

        cmSQL.Connection = cnBase
        cmSQL.CommandType = CommandType.Text

        ' Values assigned in this routine run from 0 to 46. A ProgressBar throws
        ' ArgumentOutOfRangeException when Value is set above Maximum, so Maximum must be at least
        ' 46.
        ProgressBar2.Value = 0


        ' This is an unfiltered copy of every column, so it also holds assets that the joined
        ' formats further down may leave out.
        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLBIEN", cnBase).Tables(0)

        ' direc is used only to create the folder. Every FlNm below spells out the same prefix
        ' again. A change to the backup folder must therefore be made in each path's literal as
        ' well as here, or the files will point at a folder that was never created.
        Dim direc = "C:\ControlActivos\RESPALDO"
        ' This folder sits beside C:\ControlActivos\RESPALDO, not inside it, because no separator
        ' comes before the date. The day is not zero-padded, but the month always takes two
        ' digits. Day 5 and month 3 give RESPALDO503 followed by the four-digit year, so no two
        ' dates share a folder. CreateDirectory does nothing when the folder already exists.
        Directory.CreateDirectory(direc & Now.Day & Now.Month.ToString("00") & Now.Year)

        ' Now is read again for every path. Each path must give the same day, month and year as
        ' the folder created above, or the file will not land in an existing folder. Every step
        ' keeps the same order: set FlNm, delete any old file, then export. ExportToExceldt is
        ' passed only the table and the headers, so FlNm has to be assigned before it is called.
        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\BIENES.xls"
        ' Only the delete sits inside this Try. A failure in the export call further down is not
        ' caught here and passes out through the outer Finally.
        Try
            ' The old file is removed first so that a rerun on the same day replaces it. Deleting
            ' a file that Excel still has open throws, which is why the message asks the user to
            ' close Excel.
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento de Encontrados Excel antes de volver a generar", "TortebexTrack")

            ' The cursor is put back here because Exit Sub skips the rest of the routine.
            Me.Cursor = Cursors.Arrow
            ' Leaving here skips every later table and the backup, but the outer Finally still
            ' disposes cnBase. Later tables keep any file that an earlier run on the same day
            ' left, because their own delete step is never reached.
            Exit Sub
        End Try
        ' A one-element array gives the sheet a single title. Longer arrays name the columns in
        ' SELECT order, so any change to a query's column list needs the same change in its header
        ' array.
        Dim enca() As String = {"TABLA DE BIENES"}
        ' An empty result writes no file. Any old file was already deleted above, so that table
        ' has no workbook in the folder for this run.
        If dtExistentes.Rows.Count > 0 Then
            ' SELECT * hands over every column tblBien has. With a one-element title, nothing in
            ' this call has to change when that table gains or loses a column. The brand, model,
            ' area and other references stored there go out as ids, unlike the named columns of
            ' BIENFORMATO.xls, which resolves them through joins.
            ExportToExceldt(dtExistentes, enca)
        End If

        ' The value is a step marker, not a file count. Forty workbooks are written while the bar
        ' climbs to 46, and the last of them is written after the bar has already reached that
        ' value.
        ProgressBar2.Value = 1

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLAREA", cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\AREA.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            ' The wording differs from the first step's message, but the handling is the same:
            ' restore the cursor and leave the routine.
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' tblArea is read with SELECT *, so these two headers label its first two columns in the
        ' table's own order. A column added to tblArea would have no header of its own in this
        ' array.
        enca = {"ID", "NOMBRE DEL AREA"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 2

        ' cadenabienbaja builds this query. The columns it returns must follow the 21 headers
        ' below one to one.
        dtExistentes = pfExecQuerySelect(cadenabienbaja(), cnBase).Tables(0)

        ' BIENBAJA.xls comes from cadenabienbaja. BIENBAJA_FORMATO.xls, near the end, comes from a
        ' query over tblBienBaja that is written out in full in this routine.
        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\BIENBAJA.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The same 21 headers are used again for BIENBAJA_FORMATO.xls. They are BIENFORMATO's list
        ' without ORDEN DE COMPRA.
        enca = {"IDBIEN", "TAG", "TAG_ANTERIOR", "DESCRIPCION", "MARCA", "MODELO", "SERIE", "OBSERVACION", "EMPRESA", "UNIDAD DE NEGOCIO", "EDIFICIO", "PISO", "AREA", "CENTRO DE COSTOS", "CLASE DE ACTIVO", "TIPO DE PROPIEDAD", "TIPO DE ACTIVO", "FECHA DE INVENTARIO", "UBICACION", "REGION", "ESTACION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 3

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLCATEGEQ", cnBase).Tables(0)

        ' The workbook is named CATEGORIA_EQUIPOS.xls although its rows come from TBLCATEGEQ, so a
        ' search by table name will not find the file.
        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\CATEGORIA_EQUIPOS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' A single title lets this export follow whatever columns TBLCATEGEQ holds without any
        ' change here.
        enca = {"TABLA DE CATEGORIAS DE EQUIPOS"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 4

        ' The INNER JOIN drops cost centres whose business unit id has no match in
        ' tblUnidadNegocio. The five selected columns match the five headers below.
        dtExistentes = pfExecQuerySelect(
           "SELECT " & " [idCentroCostos]" &
           " ,[NombreCC]" &
           " ,[CodigoSAPCC]" &
           " ,NombreUN " &
           " ,[LineaNegocio]" &
           " from [tblCentroCostos]" &
           " INNER JOIN tblUnidadNegocio on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio " &
           "", cnBase).Tables(0)

        ' CECOS.xls holds the cost centres of tblCentroCostos. Only the unit's name comes through
        ' the join, and the unit's own id is not exported in this file.
        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\CECOS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' UNIDAD DE NEGOCIO labels NombreUN, the unit's name taken from the join, not the
        ' idUnidadNegocio stored on the cost centre row.
        enca = {"ID", "CENTRO_COSTOS", "CODIGO_SAP", "UNIDAD DE NEGOCIO", "LINEA DE NEGOCIO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 5

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBlCLASEACTIVO", cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\CLASEACTIVO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' These are three headers for a SELECT * read. For the labels to fit, tblClaseActivo's
        ' columns must stay in the order id, class name, SAP code.
        enca = {"ID", "CLASE DE ACTIVO", "CODIGO SAP"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 6
        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLCLAVEREGION", cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\CLAVEREGION.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE CLAVE DE REGION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 7

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLDESCRIPCION", cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\DESCRIPCION.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' As with areas, these two headers rely on tblDescripcion keeping its id and then its
        ' description as its first two columns.
        enca = {"ID", "DESCRIPCION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 8


        ' For the 22 headers below to fit, the query that cadenaduplicados returns must start with
        ' the unit in which the duplicate was found. The asset's columns must then follow in
        ' header order.
        dtExistentes = pfExecQuerySelect(cadenaduplicados(), cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\DUPLICADOS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Unlike the asset formats, this list has no IDBIEN. The duplicate's unit takes the first
        ' position, and the asset's own unit appears later under UNIDAD DE NEGOCIO.
        enca = {"UNIDAD DE NEGOCIO DUPLICADOS", "TAG", "TAG ANTERIOR", "DESCRIPCION", "MARCA", "MODELO", "SERIE", "ORDEN DE COMPRA", "OBSERVACION", "EMPRESA", "UNIDAD DE NEGOCIO", "EDIFICIO", "PISO", "AREA", "CENTRO DE COSTOS", "CLASE DE ACTIVO", "TIPO DE PROPIEDAD", "TIPO DE ACTIVO", "FECHA DE INVENTARIO", "UBICACION", "REGION", "ESTACION"}

        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 9

        ' This query names JalvofenBD explicitly, while the other queries use the connection's
        ' current database. Both must refer to the same database for the workbooks to agree. The
        ' inner joins leave out buildings whose location or business unit id has no match.
        dtExistentes = pfExecQuerySelect("SELECT [idEdificio],[NombreEdificio],NombreUbicacion ,NombreUN FROM [JalvofenBD].[dbo].[tblEdificio] INNER JOIN tblUbicacion on tblEdificio.idUbicacion = tblUbicacion.idUbicacion inner join tblUnidadNegocio on tblUnidadNegocio .idUnidadNegocio = tblEdificio.idUN ", cnBase).Tables(0)

        ' The steps that qualify their main table with [JalvofenBD].[dbo] are EDIFICIO, PISO,
        ' TIPOACTIVO, UBICACION, UNIDADNEGOCIO and USUARIOS. Their joined tables are unqualified
        ' and come from the connection's current database, as do every table in the other steps.
        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\EDIFICIO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The four headers match the four selected columns. They are the id and the building name,
        ' then the location and unit names that the two joins supply in place of their ids.
        enca = {"ID", "EDIFICIO", "UBICACION", "UNIDAD DE NEGOCIO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 10

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLEDOCONSERV", cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\EDOCONSERV.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE ESTADO DE CONSERVACION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 11

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLEMPRESA", cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\EMPRESA.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' These three headers sit over a SELECT * read, so tblEmpresa's columns must stay id,
        ' company name and SAP company code, in that order.
        enca = {"ID", "EMPRESA", "SOCIEDAD SAP"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 12

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLENTSAL", cnBase).Tables(0)

        ' ENTSAL.xls and ES.xls are written from two separate tables, TBLENTSAL and TBLES, and
        ' each is exported whole under a one-line title.
        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\ENTSAL.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE ENTRADAS Y SALIDAS"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 13


        ' TBLES goes out raw here, with every column under one title. The movements workbook later
        ' joins the same table to show names instead of ids.
        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLES", cnBase).Tables(0)

        ' From here on FlNm is set without Me. It is the same form member, so each following
        ' export still reads the path it needs from it.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\ES.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE ENTRADAS ES"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 14


        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLESTACION", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\ESTACION.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Two headers: tblEstacion must hold the id and then the station name as its first two
        ' columns.
        enca = {"ID", "ESTACION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 15


        ' Only these five columns are exported, in the same order as the headers.
        dtExistentes = pfExecQuerySelect("SELECT [funId], [funNo_Empleado], [funNombre_Usuario], [funPuesto], [funExtension] FROM TBLFUNCIONARIOS", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\FUNCIONARIOS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' No bar update follows this export. The value stays at 15 until the incident query string
        ' has been built.
        enca = {"ID", "NO EMPLEADO", "EMPLEADO", "PUESTO", "EXTENSION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If


        ' Each consultainci call receives a select-list fragment and a join-and-filter fragment.
        ' The three branches are joined with UNION ALL. Each branch joins its lookup table twice,
        ' as ante and nuev, so the ids stored in ANTERIOR and NUEVO both become names. UNION ALL
        ' needs every branch to yield the same number of columns in the same order. SQL Server
        ' takes the result's column names from the first branch, which is why only that branch
        ' names Anterior and Nuevo. Only floor, model and brand changes are covered. A row whose
        ' COLUMNA holds any other value matches none of the three filters.
        Dim cadenaIncidencias As String =
                "" &
                consultainci(" 'PISO' AS Columna,ante.NombrePiso as Anterior,nuev.NombrePiso as Nuevo ", " inner join tblPiso as ante on ANTERIOR = ante.idPiso inner join tblPiso as nuev on NUEVO  = nuev .idPiso where COLUMNA = 'bieF_Piso'") & " union all" & consultainci(" 'MODELO' AS Columna,ante.NombreModelo,nuev.NombreModelo ", " inner join tblModelo as ante on ANTERIOR = ante.idModelo  inner join tblModelo as nuev on NUEVO  = nuev .idModelo  where COLUMNA = 'bieF_Modelo'") & " union all" & consultainci(" 'MARCA' AS Columna,ante.NombreMarca,nuev.NombreMarca ", " inner join tblMarca as ante on ANTERIOR = ante.idMarca  inner join tblMarca as nuev on NUEVO  = nuev .idMarca  where COLUMNA = 'bieF_Marca' ")

        ' Here the bar moves before the incident query runs, not after an export.
        ProgressBar2.Value = 16

        ' The union goes to the server as one statement over the shared connection. An incident
        ' whose ANTERIOR or NUEVO id has no match in the floor, model or brand table is dropped by
        ' the inner joins, even when its COLUMNA matches one of the three filters.
        dtExistentes = pfExecQuerySelect(cadenaIncidencias, cnBase).Tables(0)

        Me.FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\INCIDENCIAS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' These 28 headers cover the whole union row, not just the three columns passed to
        ' consultainci. For them to fit, each row must start with the incident tag, then Columna,
        ' Anterior and Nuevo, then 24 more columns in this order, ending with ESTACION.
        enca = {"TAG DE INCIDENCIA", " COLUMNA ", "ANTERIOR", "NUEVO", "FECHA DE REGISTRO", "RESPONSABLE", "AUTORIZADO POR", "OMITIDA / APLICADA", "TAG_ANTERIOR", "DESCRIPCION", "MARCA", "MODELO", "SERIE", "ORDEN DE COMPRA", "OBSERVACION", "EMPRESA", "UNIDAD DE NEGOCIO", "EDIFICIO", "PISO", "AREA", "CENTRO DE COSTOS", "CLASE DE ACTIVO", "TIPO DE PROPIEDAD", "TIPO DE ACTIVO", "FECHA DE INVENTARIO", "UBICACION", "REGION", "ESTACION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 17


        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLINV", cnBase).Tables(0)

        ' INV.xls, LOGS.xls and MISINV.xls each carry their table whole under a one-line title, so
        ' their layout follows the table without changes here.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\INV.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE INVENTARIOS"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 18


        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLLOGS", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\LOGS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE LOGS"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 19

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLMARCA", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\MARCA.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' tblMarca's first two columns must be its id and the brand name for these headers to fit.
        enca = {"ID", "MARCA"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 20

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLMISINV", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\MISINV.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE MISINV"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 21

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLMODELO", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\MODELO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' As with brands, the id and the model name must lead tblModelo's columns for these two
        ' headers to fit.
        enca = {"ID", "MODELO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ' These assignments advance the bar with no export between them, so it goes from 22 to 24
        ' in one step.
        ProgressBar2.Value = 22

        ProgressBar2.Value = 23

        ProgressBar2.Value = 24


        ' The INNER JOIN leaves out floors whose building id has no match.
        dtExistentes = pfExecQuerySelect("SELECT [idPiso],[NombrePiso],NombreEdificio FROM [JalvofenBD].[dbo].[tblPiso] INNER JOIN tblEdificio on tblpiso.idEdificio = tblEdificio .idEdificio ", cnBase).Tables(0)

        ' A floor left out here because its building id has no match is also missing from every
        ' asset format further down. Each of those joins tblPiso to tblEdificio the same way, so
        ' its assets vanish from those files too.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\PISO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' PISO labels NombrePiso, and EDIFICIO labels the building name that the join puts in
        ' place of tblPiso's idEdificio.
        enca = {"ID", "PISO", "EDIFICIO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 25


        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLPUESTO", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\PUESTO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE PUESTOS"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 26

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLREGION", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\REGION.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Two headers over SELECT * on tblRegion: the id, then the region name.
        enca = {"ID", "REGION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ' As above, the bar jumps from 27 to 31 with no export between.
        ProgressBar2.Value = 27

        ProgressBar2.Value = 28

        ProgressBar2.Value = 29

        ProgressBar2.Value = 30

        ProgressBar2.Value = 31


        ' The INNER JOIN leaves out asset types whose class id has no match in tblClaseActivo.
        dtExistentes = pfExecQuerySelect("SELECT [idTipoActivo],[NombreTA] ,NombreCA FROM [JalvofenBD].[dbo].[tblTipoActivo] INNER JOIN tblClaseActivo on tblClaseActivo.idClaseActivo = tblTipoActivo .idClaseActivo ", cnBase).Tables(0)

        ' An asset type left out here for a missing class also takes its assets out of
        ' BIENFORMATO, MOVIMIENTOS, RESGUARDOS_FORMATO and BIENBAJA_FORMATO. All four join
        ' tblTipoActivo to tblClaseActivo the same way.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOACTIVO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The third header labels NombreCA, the class name that the join brings in for each asset
        ' type.
        enca = {"ID", "TIPO DE ACTIVO", "CLASE DE ACTIVO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 32

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPOBAJA", cnBase).Tables(0)

        ' TIPOBAJA, TIPOCONCIL, TIPODEP and TIPOEQPMTO follow one another with the same pattern:
        ' SELECT *, a one-line title, and the bar rising by one after each, from 33 to 36.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOBAJA.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE TIPOBAJA"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 33

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPOCONCIL", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOCONCIL.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE TIPOCONCIL"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 34

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPODEP", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPODEP.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE TIPODEP"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 35

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPOEQPMTO", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOEQPMTO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE TIPOEQPMTO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 36

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPOPROPIEDAD", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOPROPIEDAD.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Two headers: tblTipoPropiedad must keep the id and then the name as its first columns.
        enca = {"ID", "TIPO DE PROPIEDAD"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If
        ProgressBar2.Value = 37

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPOSALIDA", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOSALIDA.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Seven headers sit over SELECT * on tblTipoSalida: the id, the name, then five further
        ' columns in this order. Reordering the table's columns would put these labels over the
        ' wrong data.
        enca = {"ID", "TIPO DE SALIDA", "CAMBIA DE UN", "FACTURACION", "DESHABILITA", "ES PROVEEDOR", "CAMBIA DE UBICACION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 38

        dtExistentes = pfExecQuerySelect("SELECT * FROM TBLTIPOUSUARIO", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\TIPOUSUARIO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        enca = {"TABLA DE TIPOUSUARIO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 39

        ' The INNER JOIN leaves out locations whose region id has no match.
        dtExistentes = pfExecQuerySelect("SELECT [idUbicacion] ,[NombreUbicacion] ,NombreRegion  FROM [JalvofenBD].[dbo].[tblUbicacion] INNER JOIN tblRegion on tblRegion.idRegion = tblUbicacion.idRegion ", cnBase).Tables(0)

        ' A location without a matching region is missing here, and its buildings' assets are
        ' missing from the four asset formats below, which all join tblUbicacion to tblRegion.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\UBICACION.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The third header labels NombreRegion, which the join brings in place of the location's
        ' idRegion.
        enca = {"ID", "UBICACION", "REGION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 40

        ' The INNER JOIN leaves out business units whose company id has no match.
        dtExistentes = pfExecQuerySelect("SELECT [idUnidadNegocio],[NombreUN],NombreEmpresa ,[CBSAP] FROM [JalvofenBD].[dbo].[tblUnidadNegocio] INNER JOIN tblEmpresa on tblEmpresa.idEmpresa = tblUnidadNegocio.idEmpresa ", cnBase).Tables(0)

        ' Every asset format below also joins the unit to tblEmpresa. A unit left out here for a
        ' missing company therefore takes out every asset whose cost centre belongs to it.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\UNIDADNEGOCIO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The headers follow the SELECT order, in which the company name from the join comes
        ' before CBSAP.
        enca = {"ID", "UNIDAD DE NEGOCIO", "EMPRESA", "CBSAP"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 41

        ' Users appear only when they match both an employee and a business unit.
        dtExistentes = pfExecQuerySelect("SELECT [usuId] ,[usuNombre] ,[funNombre_Usuario] ,[funPuesto],[usuPermisos]  ,NombreUN   FROM [JalvofenBD].[dbo].[tblUsuarios] INNER JOIN tblFuncionarios ON usuIdFunc = funId INNER JOIN tblUnidadNegocio ON tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio ", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\USUARIOS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' NOMBRE FUNCIONARIO and PUESTO come from tblFuncionarios through usuIdFunc = funId, and
        ' UNIDAD DE NEGOCIO is the unit's name. PERMISOS is usuPermisos as stored.
        enca = {"ID", "USUARIO", "NOMBRE FUNCIONARIO", "PUESTO", "PERMISOS", "UNIDAD DE NEGOCIO"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 42

        ' LTrim(RTrim()) strips padding from the text columns. The LEFT JOIN keeps assets with no
        ' matching employee number, giving a NULL funNombre_Usuario. Every other join is INNER. An
        ' asset whose catalogue reference has no match is therefore absent here, though it is
        ' still in BIENES.xls from the unfiltered export.
        dtExistentes = pfExecQuerySelect(
         "" &
         " SELECT " &
         " [bieIdBien]" &
         " ,LTrim(RTrim(bieF_Tag)) as TAG" &
         " ,LTrim(RTrim(bieF_Placa_Anterior))  as TagAnterior" &
         " ,LTrim(RTrim(NombreDescripcion)) as Descripcion" &
         " ,[NombreMarca] as Marca" &
         " ,[NombreModelo] as Modelo" &
         " ,LTrim(RTrim(bieC_Serie)) AS Serie" &
         " , bieF_OrdenCompra as OrdenCompra" &
         " ,LTrim(RTrim(bieF_Observ)) AS Observacion" &
         " ,NombreEmpresa as Empresa" &
         " ,NombreUN as UnidadNegocio" &
         " ,[NombreEdificio] as Edificio" &
         " ,[NombrePiso] as Piso" &
         " ,[NombreArea] as Area" &
         " ,NombreCC as CentroCostos" &
         " ,[NombreCA] AS ClaseActivo" &
         " ,[NombreTP] as TipoPropiedad" &
         " ,[NombreTA] AS TipoActivo" &
         " ,[bieF_Fecha_Inventario]as FechaInventario" &
         " ,[NombreUbicacion] as Ubicacion" &
         " ,[NombreRegion] as Region" &
         " ,[NombreEstacion] as Estacion" &
         " ,bieC_Fecha_Adquisicion as Fecha_de_Alta" &
         " ,[funNombre_Usuario]" &
         " FROM [tblBien]" &
         " LEFT JOIN tblFuncionarios" &
         " on tblBien.bieF_No_Empleado = tblFuncionarios.[funNo_Empleado]" &
         " INNER JOIN tblTipoActivo" &
         " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" &
         " INNER JOIN tblClaseActivo" &
         " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" &
         " INNER JOIN tblArea" &
         " on tblBien.bieF_Area = tblArea.idArea" &
         " INNER JOIN tblPiso" &
         " on tblBien.bieF_Piso = tblPiso.idPiso" &
         " INNER JOIN tblEdificio" &
         " on tblEdificio.idEdificio = tblPiso.idEdificio" &
         " INNER JOIN tblUbicacion" &
         " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" &
         " INNER JOIN tblRegion" &
         " on tblUbicacion.idRegion = tblRegion.idRegion" &
         " INNER JOIN tblCentroCostos" &
         " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
         " INNER JOIN tblUnidadNegocio" &
         " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
         " INNER JOIN tblEmpresa" &
         " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" &
         " INNER JOIN tblEstacion" &
         " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion" &
         " INNER JOIN tblDescripcion" &
         " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion" &
         " INNER JOIN tblModelo" &
         " on tblBien.bieF_Modelo = tblModelo.idModelo" &
         " INNER JOIN tblMarca" &
         " on tblMarca.idMarca = tblBien.bieF_Marca" &
         " INNER JOIN tblTipoPropiedad" &
         " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad" &
         "", cnBase).Tables(0)

        ' Compare this file with BIENES.xls to find assets with a broken catalogue reference. A
        ' tag present there but missing here has at least one inner join without a match, for
        ' example a bieF_Marca with no row in tblMarca.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\BIENFORMATO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The 22 headers label the first 22 selected columns in order. Fecha_de_Alta and
        ' funNombre_Usuario come after them.
        enca = {"IDBIEN", "TAG", "TAG_ANTERIOR", "DESCRIPCION", "MARCA", "MODELO", "SERIE", "ORDEN DE COMPRA", "OBSERVACION", "EMPRESA", "UNIDAD DE NEGOCIO", "EDIFICIO", "PISO", "AREA", "CENTRO DE COSTOS", "CLASE DE ACTIVO", "TIPO DE PROPIEDAD", "TIPO DE ACTIVO", "FECHA DE INVENTARIO", "UBICACION", "REGION", "ESTACION"}
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ProgressBar2.Value = 43

        ' tblUnidadNegocio is joined three times. It is joined once without an alias through the
        ' cost centre, then as UNS and UNE for the movement's origin and destination. The aliases
        ' are what let UN_Origen and UN_Destino differ from the asset's own unit. Only movements
        ' whose asset is still in tblBien and matches every catalogue join appear in this file.
        dtExistentes = pfExecQuerySelect("" &
         "" &
         " SELECT " &
         " [Folio]" &
         " ,UNS.NombreUN as UN_Origen" &
         " ,UNE.NombreUN as UN_Destino" &
         " ,[bieC_Serie] AS Serie" &
         " ,[bieF_Tag] as TAG" &
         " ,[NombreDescripcion]" &
         " ,[NombreModelo]" &
         " ,[NombreMarca]" &
         " ,TipoSalida" &
         " ,[funNombre_Usuario] as Nombre_Responsable" &
         " ,[feReg]" &
         " ,[fePendiente]" &
         " ,[feTransito]" &
         " ,[feCompleto]" &
         " ,[fePermisoProv]" &
         " FROM [tblBien]" &
         " INNER JOIN tblTipoActivo" &
         " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" &
         " INNER JOIN tblClaseActivo" &
         " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" &
         " INNER JOIN tblArea" &
         " on tblBien.bieF_Area = tblArea.idArea" &
         " INNER JOIN tblPiso" &
         " on tblBien.bieF_Piso = tblPiso.idPiso" &
         " INNER JOIN tblEdificio" &
         " on tblEdificio.idEdificio = tblPiso.idEdificio" &
         " INNER JOIN tblUbicacion" &
         " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" &
         " INNER JOIN tblRegion" &
         " on tblUbicacion.idRegion = tblRegion.idRegion" &
         " INNER JOIN tblCentroCostos" &
         " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
         " INNER JOIN tblUnidadNegocio" &
         " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
         " INNER JOIN tblEmpresa" &
         " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" &
         " INNER JOIN tblEstacion" &
         " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion" &
         " INNER JOIN tblDescripcion" &
         " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion" &
         " INNER JOIN tblModelo" &
         " on tblBien.bieF_Modelo = tblModelo.idModelo" &
         " INNER JOIN tblMarca" &
         " on tblMarca.idMarca = tblBien.bieF_Marca" &
         " INNER JOIN tblTipoPropiedad" &
         " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad" &
         " INNER JOIN tblES" &
         " on tblBien.bieIDBien = tblES.idBien" &
         " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida" &
         " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId" &
         " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio " &
         " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio " &
         "", cnBase).Tables(0)

        ' In MOVIMIENTOS.xls, the responsible named is the one recorded on the movement through
        ' tblES.idResponsable. It is not the employee number held on the asset, which BIENFORMATO
        ' uses.
        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\MOVIMIENTOS.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Here the bar is set between the delete and the export. It reads 44 while this workbook
        ' is written and 45 while the custody query runs.
        ProgressBar2.Value = 44
        ' The 15 headers follow the 15 selected columns one to one. fePendiente becomes FECHA DE
        ' PERMISO, feTransito becomes FECHA SALIDA DE VIGILANCIA and feCompleto becomes FECHA
        ' ENTRADA DE VIGILANCIA.
        enca = {"FOLIO", "UN ORIGEN", "UN DESTINO", "SERIE", "TAG", "DESCRIPCION", "MODELO", "MARCA", "TIPO DE SALIDA", "NOMBRE DE RESPONSABLE", "FECHA DE REGISTRO", "FECHA DE PERMISO", "FECHA SALIDA DE VIGILANCIA", "FECHA ENTRADA DE VIGILANCIA", "FECHA PERMISO DE PROVEEDOR"}
        ' There is one row per matching tblES row, so an asset moved three times appears three
        ' times. An asset with no movement does not appear at all.
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If


        ProgressBar2.Value = 45

        ' The filter keeps only assets with a custody folio above zero. A zero or NULL folio is
        ' excluded, since NULL > 0 is not true.
        dtExistentes = pfExecQuerySelect("" &
                                         " SELECT " &
                                         " bieF_No_Folio_Resguardo AS FOLIO" &
                                         " ,[bieF_Tag] as TAG" &
                                         " ,[bieC_Serie] AS Serie" &
                                         " ,[NombreDescripcion]" &
                                         " ,[NombreModelo]" &
                                         " ,[NombreMarca]" &
                                         " ,[NombreTA] AS TipoActivo" &
                                         " ,[NombreCA] AS ClaseActivo" &
                                         " ,[bieF_Fecha_Inventario]as FechaInventario" &
                                         " ,[NombreArea]" &
                                         " ,[NombrePiso]" &
                                         " ,[NombreEdificio]" &
                                         " ,[NombreUbicacion]" &
                                         " ,[NombreRegion]" &
                                         " ,NombreEmpresa" &
                                         " ,NombreCC as CentroCostos" &
                                         " ,NombreUN as UnidadNegocio" &
                                         " ,[NombreEstacion]" &
                                         " FROM [tblBien]" &
                                         " INNER JOIN tblTipoActivo" &
                                         " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" &
                                         " INNER JOIN tblClaseActivo" &
                                         " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" &
                                         " INNER JOIN tblArea" &
                                         " on tblBien.bieF_Area = tblArea.idArea" &
                                         " INNER JOIN tblPiso" &
                                         " on tblBien.bieF_Piso = tblPiso.idPiso" &
                                         " INNER JOIN tblEdificio" &
                                         " on tblEdificio.idEdificio = tblPiso.idEdificio" &
                                         " INNER JOIN tblUbicacion" &
                                         " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" &
                                         " INNER JOIN tblRegion" &
                                         " on tblUbicacion.idRegion = tblRegion.idRegion" &
                                         " INNER JOIN tblCentroCostos" &
                                         " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
                                         " INNER JOIN tblUnidadNegocio" &
                                         " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
                                         " INNER JOIN tblEmpresa" &
                                         " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" &
                                         " INNER JOIN tblEstacion" &
                                         " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion" &
                                         " INNER JOIN tblDescripcion" &
                                         " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion" &
                                         " INNER JOIN tblModelo" &
                                         " on tblBien.bieF_Modelo = tblModelo.idModelo" &
                                         " INNER JOIN tblMarca" &
                                         " on tblMarca.idMarca = tblBien.bieF_Marca" &
                                         " INNER JOIN tblTipoPropiedad" &
                                         " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad where bieF_No_Folio_Resguardo > 0", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\RESGUARDOS_FORMATO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' These 18 headers line up with the 18 selected columns, starting with FOLIO.
        enca = {"FOLIO", "TAG", "SERIE", "DESCRIPCION", "MODELO", "MARCA", "TIPO DE ACTIVO", "CLASE DE ACTIVO", "FECHA DE INVENTARIO", "AREA", "PISO", "EDIFICIO", "UBICACION", "REGION", "EMPRESA", "CENTRO DE COSTOS", "UNIDAD DE NEGOCIOS", "ESTACION"}
        ' Assets that share one custody folio each get their own row, so the same FOLIO value may
        ' repeat down the sheet.
        If dtExistentes.Rows.Count > 0 Then
            ExportToExceldt(dtExistentes, enca)
        End If

        ' This is the last bar update. The retired-asset format and the database backup both run
        ' while the bar shows 46.
        ProgressBar2.Value = 46

        ' This uses the same joins as the asset format export, but reads from tblBienBaja. It has
        ' no purchase order column, so the 21 headers below match the 21 selected columns. Retired
        ' assets with any unmatched catalogue reference are left out.
        dtExistentes = pfExecQuerySelect(
                                         "" &
                                         " SELECT " &
                                         " [bieIdBien]" &
                                         " ,[bieF_Tag] as TAG" &
                                         " ,[bieF_Placa_Anterior] as TagAnterior" &
                                         " ,[NombreDescripcion]" &
                                         " ,[NombreMarca]" &
                                         " ,[NombreModelo]" &
                                         " ,[bieC_Serie] AS Serie" &
                                         " ,[bieF_Observ] as Observacion" &
                                         " ,NombreEmpresa" &
                                         " ,NombreUN as UnidadNegocio" &
                                         " ,[NombreEdificio]" &
                                         " ,[NombrePiso]" &
                                         " ,[NombreArea]" &
                                         " ,NombreCC as CentroCostos" &
                                         " ,[NombreCA] AS ClaseActivo" &
                                         " ,[NombreTP] as TipoPropiedad" &
                                         " ,[NombreTA] AS TipoActivo" &
                                         " ,[bieF_Fecha_Inventario]as FechaInventario" &
                                         " ,[NombreUbicacion]" &
                                         " ,[NombreRegion]" &
                                         " ,[NombreEstacion]" &
                                         " FROM [tblBienBaja]" &
                                         " INNER JOIN tblTipoActivo" &
                                         " on tblBienBaja.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" &
                                         " INNER JOIN tblClaseActivo" &
                                         " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" &
                                         " INNER JOIN tblArea" &
                                         " on tblBienBaja.bieF_Area = tblArea.idArea" &
                                         " INNER JOIN tblPiso" &
                                         " on tblBienBaja.bieF_Piso = tblPiso.idPiso" &
                                         " INNER JOIN tblEdificio" &
                                         " on tblEdificio.idEdificio = tblPiso.idEdificio" &
                                         " INNER JOIN tblUbicacion" &
                                         " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" &
                                         " INNER JOIN tblRegion" &
                                         " on tblUbicacion.idRegion = tblRegion.idRegion" &
                                         " INNER JOIN tblCentroCostos" &
                                         " on tblBienBaja.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
                                         " INNER JOIN tblUnidadNegocio" &
                                         " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
                                         " INNER JOIN tblEmpresa" &
                                         " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" &
                                         " INNER JOIN tblEstacion" &
                                         " on tblBienBaja.bieF_No_Estacion = tblEstacion.idEstacion" &
                                         " INNER JOIN tblDescripcion" &
                                         " on tblBienBaja.bieF_Descripcion = tblDescripcion.idDescripcion" &
                                         " INNER JOIN tblModelo" &
                                         " on tblBienBaja.bieF_Modelo = tblModelo.idModelo" &
                                         " INNER JOIN tblMarca" &
                                         " on tblMarca.idMarca = tblBienBaja.bieF_Marca" &
                                         " INNER JOIN tblTipoPropiedad" &
                                         " on tblBienBaja.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad" &
                                         "", cnBase).Tables(0)

        FlNm = "C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\BIENBAJA_FORMATO.xls"
        Try
            If IO.File.Exists(FlNm) Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre los documentos de Excel antes de volver a generar", "TortebexTrack")

            Me.Cursor = Cursors.Arrow
            ' This is the last point where the routine can leave early. After this step only the
            ' database backup remains.
            Exit Sub
        End Try

        ' These headers are identical to those of BIENBAJA.xls. Both workbooks are labelled alike
        ' only if cadenabienbaja returns its columns in this same order.
        enca = {"IDBIEN", "TAG", "TAG_ANTERIOR", "DESCRIPCION", "MARCA", "MODELO", "SERIE", "OBSERVACION", "EMPRESA", "UNIDAD DE NEGOCIO", "EDIFICIO", "PISO", "AREA", "CENTRO DE COSTOS", "CLASE DE ACTIVO", "TIPO DE PROPIEDAD", "TIPO DE ACTIVO", "FECHA DE INVENTARIO", "UBICACION", "REGION", "ESTACION"}
        If dtExistentes.Rows.Count > 0 Then
            ' If no row of tblBienBaja passes every join, no file is written and the routine goes
            ' straight on to the backup.
            ExportToExceldt(dtExistentes, enca)
        End If


        ' Trim removes spaces around the stored name before it is bracketed.
        Dim nombredb As String = GetSetting("ControldeActivos", "General", "DB", "").Trim
        Dim cadena = " BACKUP DATABASE " & nombredb & " TO DISK = 'C:\ControlActivos\RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "\JalvofenBackup.Bak' "
        ' The database name comes from the registry through GetSetting. Doubling ']' keeps a name
        ' such as Ctrl]A inside its brackets as [Ctrl]]A]. Doubling the apostrophe keeps a path
        ' such as D:\Resp'aldo\x.bak inside its quotes as 'D:\Resp''aldo\x.bak'. BACKUP DATABASE
        ' TO DISK writes on the SQL Server machine under the server's service account.
        ' UbicaRespaldo is therefore a path on that machine, and the .bak file goes there rather
        ' than into the dated folder with the workbooks.
        Dim Resultado As String = CStr(pfExecQuery(" BACKUP DATABASE [" & nombredb.Replace("]", "]]") & "] TO DISK = '" & GetSetting("ControldeActivos", "General", "UbicaRespaldo", "").Trim.Replace("'", "''") & "' ", Nothing))
        ' Any '0' character anywhere in the returned text is treated as a failed backup. All
        ' workbooks have been written by this point, so only the backup is reported as missing.
        ' The closing message below is shown in either case.
        If Resultado.Contains("0") Then
            ' A failed backup is reported here, and the routine still goes on to reset the bar and
            ' show the success box, so the user sees both messages in turn.
            MessageBox.Show("Backup no generado. (información a excel exportada con éxito)", "TortebexTrack")
        End If
        ' The bar is reset only on the path that reached the end. An early exit leaves it at the
        ' step where the routine stopped.
        ProgressBar2.Value = 0
        ' This box is reached only when no Exit Sub was taken and nothing threw. An early exit
        ' shows its close-Excel message instead, and an exception leaves with no message from this
        ' routine.
        MessageBox.Show("La información fué respaldada con éxito", "TortebexTrack")
        Finally
            ' Disposing closes the connection opened at the start. It runs after the last message
            ' box is dismissed, and on an early exit or an exception it runs before control
            ' returns to the caller.
            cnBase.Dispose()
        End Try


    End Sub


#End Region




End Class
