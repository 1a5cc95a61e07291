Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Net.Http
Imports Newtonsoft.Json
''' <summary>
''' Form that confirms the write-off ("baja") of spare parts. Its public fields are set before it is
''' shown. On confirmation it marks each selected record as written off and records it under one new
''' folio. It then stores any extra uninventoried items, builds the Excel/PDF write-off sheet and
''' opens the mail form carrying an HTML table of the same rows.
''' </summary>
Public Class frmbajaconfirmar
    ''' <summary>
    ''' Id of the record to write off when multiple is False. In multiple mode it is reassigned on
    ''' each pass over multref, so after the loop it holds the last id.
    ''' </summary>
    Public idref As String = ""
    Public multref As String = ""
    ''' <summary>
    ''' Comma-separated condition ids parallel to multref. Position i in one list belongs to
    ''' position i in the other, so both must have the same number of entries.
    ''' </summary>
    Public multcond As String = ""
    Public idcond As String = ""
    ''' <summary>
    ''' Chooses between the comma-list path (True) and the single-record path (False) in
    ''' tsbNuevo_Click.
    ''' </summary>
    Public multiple As Boolean = False
    ''' <summary>
    ''' Extra items read by agreganuevos. Items are separated by "{" and each item holds eight
    ''' "@"-separated fields in the order cantidad, linea, descripcion, marca, modelo, serie,
    ''' motivo, inventario, with a trailing "{" after the last item.
    ''' </summary>
    Public addfilas As String = ""
    Public masfilas As String = ""
    ''' <summary>
    ''' Runs the write-off query for one folio and returns the rows as a JSON array of objects keyed
    ''' by the 13 column aliases. It returns an empty string if the query or reading fails.
    ''' </summary>
    Function GetDataFromSQLServer(folio As String) As String
        Dim connectionString As String = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
        Dim reentrega As String = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
        Dim refautoriza As String = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
        ' Crear la consulta SQL
        Dim query As String = "SELECT INVENTARIO, CANT, DESCRIPCIÓN, MARCA, MODELO, SERIE, No_Empleado_Actual_Ubicacion_Origen, UBICACIÓN_DESTINO, ORDEN FROM Detalles"
        ' The query joins three result sets with UNION ALL, which matches columns by position, so
        ' every branch must keep the same column order. The first branch returns one row per
        ' serial-tracked part, with origin, reception comments and lab folio taken from that
        ' part's most recent maintenance exit (top 1 ordered by fecha_salida desc). The second
        ' branch returns one grouped row per linea/descripcion/marca/modelo/acta_baja for parts
        ' whose relation has llevaserie = 0, with 'NA' as inventory and serial.
        query = "  select no_inventario, linea,descripcion,marca,modelo,serie,tblSalidas_salas.fecha as fecha,'0' as isnoinv " &
            " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen " &
            " ,(select top 1 comentarios_recepcion from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Comentarios_Recepcion " &
            " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Folio_labo ,'' as NI" &
            ", acta_baja" &
            " from tblRefacciones " &
            " inner join tblcondiciones on idcondiciones= idcondicion" &
            " inner join tblrelacion on idrelacion = idrel " &
            "  inner join tblSalidas_salas on idrefa = idRefacciones" &
            " where tblSalidas_salas.folio = @folio and isbaja=1
UNION ALL

   select 'NA', linea,descripcion,marca,modelo,'NA','' as fecha,'0' as isnoinv 
         ,'' as Origen 
         ,'' as Comentarios_Recepcion 
         ,'' as Folio_labo ,'' as NI
      
        , acta_baja
         from tblRefacciones 
         inner join tblcondiciones on idcondiciones= idcondicion
         inner join tblrelacion on idrelacion = idrel 

          inner join tblSalidas_salas on idrefa = idRefacciones
         where tblSalidas_salas.folio =  @folio  and isbaja=1 and tblrelacion.llevaserie= 0
		 group by linea,descripcion,marca,modelo,acta_baja

"
        ' Third branch: uninventoried items saved by agreganuevos. Here the quantity is cast to
        ' text and placed in the no_inventario column, the real inventory number goes in NI, and
        ' isnoinv is '1' so readers can tell these rows apart.
        query = query &
            "  union all" &
            "  select CAST(cantidad AS VARCHAR(10)) as no_inventario,Linea,Descripcion,Marca,Modelo,Serie,'' as fecha,'1' as isnoinv,'NA' AS origen, 'NA' AS comentarios,0 as Folio_labo, inventario as NI, '' AS ACTA  from tblnoinvref where Folio_n = @folio"

        ' Lista para almacenar los datos
        Dim dataTable As New List(Of Dictionary(Of String, Object))()

        ' Opened here and closed in Finally, so the connection is released on both the success and
        ' the error path.
        Dim connection As SqlConnection = pfAbrirConexionEx()
        connection.Open()
        Try
            Using command As New SqlCommand(query, connection)
                ' The single @folio parameter is used by all three branches of the union.
                command.Parameters.AddWithValue("@folio", folio)
                Using reader As SqlDataReader = command.ExecuteReader()
                    ' Leer los datos y agregarlos a la lista
                    While reader.Read()
                        ' ToString on every column turns DBNull into an empty string. A key whose
                        ' alias is missing from the query raises an exception, which the Catch
                        ' below turns into an empty result.
                        Dim row As New Dictionary(Of String, Object) From {
                            {"no_inventario", reader("no_inventario").ToString()},
                            {"linea", reader("linea").ToString()},
                            {"descripcion", reader("descripcion").ToString()},
                            {"marca", reader("marca").ToString()},
                            {"modelo", reader("modelo").ToString()},
                            {"serie", reader("serie").ToString()},
                            {"fecha", reader("fecha").ToString()},
                            {"isnoinv", reader("isnoinv").ToString()},
                            {"Origen", reader("Origen").ToString()},
                            {"Comentarios_Recepcion", reader("Comentarios_Recepcion").ToString()},
                            {"Folio_labo", reader("Folio_labo").ToString()},
                            {"NI", reader("NI").ToString()},
                            {"acta_baja", reader("acta_baja").ToString()}
                        }
                        dataTable.Add(row)
                    End While
                End Using
            End Using

            ' Convertir la lista en un objeto JSON
            Return JsonConvert.SerializeObject(dataTable)
        Catch ex As Exception
            ' Manejo de errores
            Console.WriteLine("Error en la consulta SQL: " & ex.Message)
            ' Callers receive an empty string instead of an exception and must check for it.
            Return String.Empty
        Finally
            connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Posts the JSON as UTF-8 application/json and blocks until the body is read. It returns the
    ''' response text whatever the HTTP status. On an exception it returns a message beginning
    ''' "Error en la solicitud HTTP: ", so callers can tell failure only by inspecting the string.
    ''' </summary>
    Function SendDataToWebService(jsonData As String) As String
        ' URL del servicio web
        Dim apiUrl As String = "http://servicios.example/refacciones/bajas.php"

        ' Crear el cliente HTTP
        Dim client As HttpClient = New HttpClient()
        Dim content As StringContent = New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Try
            ' Realizar la solicitud POST
            Dim response As HttpResponseMessage = client.PostAsync(apiUrl, content).Result
            Dim responseString As String = response.Content.ReadAsStringAsync().Result

            ' Retornar la respuesta del servidor
            Return responseString
        Catch ex As Exception
            ' Manejo de errores
            Return "Error en la solicitud HTTP: " & ex.Message
        Finally
            ' Both disposals run in Finally, whether the request succeeded or not.
            content.Dispose()
            client.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Builds the write-off sheet for a folio. It runs the same three-branch query, writes one
    ''' sheet row per result onto a template picked by the "ismx" setting, exports the workbook to
    ''' PDF and opens it, then opens the mail form with an HTML copy of the rows. tsbNuevo_Click
    ''' calls it after the records for the folio are inserted.
    ''' </summary>
    Sub imprimebaja(folio As String)
        ' Same query as GetDataFromSQLServer, but the folio is placed in the SQL text, so it must
        ' be a number for the WHERE clauses to parse.
        Dim sql As String = "  select no_inventario, linea,descripcion,marca,modelo,serie,tblSalidas_salas.fecha as fecha,'0' as isnoinv " &
            " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen " &
            " ,(select top 1 comentarios_recepcion from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Comentarios_Recepcion " &
            " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Folio_labo ,'' as NI" &
             ", acta_baja" &
            " from tblRefacciones " &
            " inner join tblcondiciones on idcondiciones= idcondicion" &
            " inner join tblrelacion on idrelacion = idrel " &
            "  inner join tblSalidas_salas on idrefa = idRefacciones" &
            " where tblSalidas_salas.folio = " & folio & " and isbaja=1
UNION ALL

   select 'NA', linea,descripcion,marca,modelo,'NA','' as fecha,'0' as isnoinv 
         ,'' as Origen 
         ,'' as Comentarios_Recepcion 
         ,'' as Folio_labo ,'' as NI
      
        , acta_baja
         from tblRefacciones 
         inner join tblcondiciones on idcondiciones= idcondicion
         inner join tblrelacion on idrelacion = idrel 

          inner join tblSalidas_salas on idrefa = idRefacciones
         where tblSalidas_salas.folio =  " & folio & "  and isbaja=1 and tblrelacion.llevaserie= 0
		 group by linea,descripcion,marca,modelo,acta_baja

"
        sql = sql &
            "  union all" &
            "  select CAST(cantidad AS VARCHAR(10)) as no_inventario,Linea,Descripcion,Marca,Modelo,Serie,'' as fecha,'1' as isnoinv,'NA' AS origen, 'NA' AS comentarios,0 as Folio_labo, inventario as NI, '' AS ACTA  from tblnoinvref where Folio_n = " & folio

        Dim sqlc As New SqlCommand

        Dim bd As SqlConnection
        bd = pfAbrirConexionEx()
        bd.Open()
        sqlc.Connection = bd
        sqlc.CommandType = CommandType.Text


        ' Only the first table is used. Its rows come in union order: serial-tracked parts first,
        ' then grouped parts, then uninventoried items.
        Dim dt As DataTable = pfExecQuerySelect(sql, bd).Tables(0)
        Dim folio2 As String = ""
        Dim msg As String = ""
        Dim msg2 As String = ""
        Dim email As String = ""
        Dim saludo As String = ""
        Dim asunto As String = ""
        Dim fila As Integer
        Dim nofilas As Double

        Try
            folio2 = folio
            folio2 = "BAJA-" & folio2
        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try
        msg = "Deteccion de baja de refacciones: " & folio2 & "<br>"
        msg2 = "Deteccion de baja de refacciones <br>"
        email = ""
        asunto = "Registro de baja"
        msg = ""
        ' Six header cells. Each data row below adds six matching td cells in the same order.
        msg = msg + "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
        msg = msg + " <tr>"
        msg = msg + " <th bgcolor=""#006600"">INVENTARIO</th>"
        msg = msg + " <th bgcolor=""#006600"">CANT</th>"
        msg = msg + " <th bgcolor=""#006600"">DESCRIPCION</th>"
        msg = msg + " <th bgcolor=""#006600"">MARCA</th>"
        msg = msg + " <th bgcolor=""#006600"">MODELO</th>"
        msg = msg + " <th bgcolor=""#006600"">SERIE</th>"
        msg = msg + " </tr>"
        fila = 0
        ' Index of the last row. With 3 rows it is 2, so the loops below run for i = 0, 1, 2. With
        ' no rows it is -1 and none of those loops run.
        nofilas = dt.Rows.Count - 1

        ' A new Excel instance. It is made visible at the end so the user can see the filled
        ' workbook.
        Dim ExcelApp As New Excel.Application
        Dim workbook As Excel.Workbook
        Dim worksheet As Excel.Worksheet
        Dim nombreArchivo As String

        nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("BAJASPAN.xlsx")
        Dim esMex As String = "0"

        ' Picks the template from the "ismx" setting, defaulting to "1" when unset. Contains("1")
        ' matches any value that has a 1 anywhere in it.
        esMex = GetSetting("ControldeActivos", "General", "ismx", "1")

        If esMex.Contains("1") Then
            Try
                nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("BAJASMEX.xlsx")
            Catch ex As Exception
                nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("BAJASMEX.xlsx")
            End Try

            ' Writes the embedded template resource to a fixed path on every run, overwriting the
            ' file. The folder must already exist, because WriteAllBytes does not create it.
            ' Workbooks.Add then opens a new workbook based on that file, so the template file
            ' itself is not edited.
            File.WriteAllBytes("c:\ControlActivos\Plantillas\BAJASMEX.xlsx", My.Resources.ResourceManager.GetObject(nombreArchivo))

            workbook = ExcelApp.Workbooks.Add("c:\ControlActivos\Plantillas\BAJASMEX.xlsx")
        Else
            Try
                nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("BAJASPAN.xlsx")
            Catch ex As Exception
                nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("BAJASPAN.xlsx")
            End Try

            File.WriteAllBytes("c:\ControlActivos\Plantillas\BAJASPAN.xlsx", My.Resources.ResourceManager.GetObject(nombreArchivo))

            workbook = ExcelApp.Workbooks.Add("c:\ControlActivos\Plantillas\BAJASPAN.xlsx")
        End If


        ' The first worksheet holds the layout; row 10 is the model data row that is copied below.
        worksheet = workbook.Worksheets(1)

        folio = "BAJA-" & folio

        Try
            ' J5 receives the prefixed folio. A failed write is ignored so the sheet is still
            ' produced.
            worksheet.Cells(5, "J").value = folio
        Catch ex As Exception

        End Try

        Try
            ' The write-off record text from the first row goes to B59 on the MEX template and B51
            ' on the other, since the two layouts place it differently. With no rows, Rows(0)
            ' throws and the cell stays empty.
            If esMex.Contains("1") Then
                worksheet.Cells(59, "B").value = dt.Rows(0)("acta_baja").ToString.Trim
            Else
                worksheet.Cells(51, "B").value = dt.Rows(0)("acta_baja").ToString.Trim
            End If

        Catch ex As Exception

        End Try

        Try
            ' J4 shows the date of the first row only.
            worksheet.Cells(4, "J").value = dt.Rows(0)("fecha").ToString.Trim
        Catch ex As Exception

        End Try

        fila = 0
        Dim nofilas2 = dt.Rows.Count

        ' Inserts nofilas + 1 rows at row 11 to push the template's lower part down. With 3 data
        ' rows it inserts three rows, and the paste below formats rows 10 to 12.
        For i = 0 To nofilas
            worksheet.Rows(11).Insert()
        Next

        ' Copies model row 10 (A to L) to the clipboard. Each PasteSpecial with xlPasteAll then
        ' repeats its formats and contents on rows 10 through 10 + nofilas, before values are
        ' written.
        worksheet.Range("A10:L10").Copy

        Dim loopTo As Integer = nofilas
        For i = 0 To loopTo
            worksheet.Range("A" & (i + 10).ToString() & ":L" & (i + 10).ToString()).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        Next

        Dim loopTo2 As Integer = nofilas
        For i = 0 To loopTo2
            Try
                Try
                    If dt.Rows(i)("isnoinv").ToString.Trim.Contains("0") Then
                        worksheet.Cells(i + 10, "I").value = dt.Rows(i)("no_inventario").ToString.Trim
                    Else
                        Try
                            worksheet.Cells(i + 10, "I").value = dt.Rows(i)("NI").ToString.Trim
                        Catch ex As Exception

                        End Try

                        worksheet.Cells(i + 10, "B").value = dt.Rows(i)("no_inventario").ToString.Trim
                    End If
                Catch ex As Exception

                End Try


                If dt.Rows(i)("isnoinv").ToString.Trim.Contains("0") Then worksheet.Cells(i + 10, "B").value = 1

                ' Column C gets the description and E, F and G the brand, model and serial. Sheet
                ' row i + 10 matches result row i.
                worksheet.Cells(i + 10, "C").value = dt.Rows(i)("descripcion").ToString.Trim

                worksheet.Cells(i + 10, "E").value = dt.Rows(i)("marca").ToString.Trim
                worksheet.Cells(i + 10, "F").value = dt.Rows(i)("modelo").ToString.Trim
                worksheet.Cells(i + 10, "G").value = dt.Rows(i)("serie").ToString.Trim

                worksheet.Cells(i + 10, "J").value = dt.Rows(i)("Origen").ToString.Trim

                ' Column J ends up with the fixed text "IRREPARABLE" on every row.
                worksheet.Cells(i + 10, "J").value = "IRREPARABLE"

                dt.Rows(i)("Origen").ToString.Trim
                Dim msg3 As String = ""

                ' Creamos el cuerpo del mensaje
                msg3 = msg3 + " <tr>"
                Try
                    If dt.Rows(i)("isnoinv").ToString.Trim.Contains("0") Then
                        msg3 = msg3 + " <td>" & dt.Rows(i)("no_inventario").ToString.Trim & "</td>"

                        msg3 = msg3 + " <td>1</td>"
                    Else
                        msg3 = msg3 + " <td>" & dt.Rows(i)("NI").ToString.Trim & "</td>"

                        msg3 = msg3 + " <td>" & dt.Rows(i)("no_inventario").ToString.Trim & "</td>"
                    End If
                Catch ex As Exception

                End Try


                msg3 = msg3 + " <td>" & dt.Rows(i)("descripcion").ToString.Trim & "</td>"

                msg3 = msg3 + " <td>" & dt.Rows(i)("marca").ToString.Trim & "</td>"
                msg3 = msg3 + " <td>" & dt.Rows(i)("modelo").ToString.Trim & "</td>"
                msg3 = msg3 + " <td>" & dt.Rows(i)("serie").ToString.Trim & "</td>"


                ' The row is appended only if nothing above threw; an error anywhere earlier in
                ' the iteration drops the whole row from the mail table.
                msg = msg + msg3


            Catch ex As Exception

            End Try
        Next

        ' Re-selects the first sheet so it is active when the PDF is produced.
        worksheet = workbook.Worksheets(1)

        worksheet.Select()


        ExcelApp.Visible = True
        ' pdf
        folio = folio
        folio = "BAJA-" & folio
        Try
            Dim archivo As String = "C:\ControlActivos\Folios\" & folio & "_" & fila.ToString & ".pdf"
            If (File.Exists(archivo)) Then
                File.Delete(archivo)
            End If
        Catch ex As Exception

        End Try
        Try
            ' frmFolios.Pdf exports the workbook. The opened path expects the file
            ' "Folios-<folio>_0.pdf" in C:\ControlActivos\Folios. A failure in either the export
            ' or the open shows one message and the mail form still opens.
            frmFolios.Pdf(workbook, folio, "0")
            Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try

        ' Closes the HTML table built across the loop.
        msg = msg + "</table>"

        ' Hands the content to the mail form. tabla gets the HTML table, saludo and mensaje both
        ' get the short heading, and the recipient is left as an empty string.
        With frmmail_refacciones
            .iscod = True
            .asunto = asunto
            .para = email
            .saludo = msg2
            .mensaje = msg2
            .tabla = msg
            .MdiParent = frmPrincipalEx
            ' Places the mail form at this form's location; StartPosition Manual is needed for
            ' Location to take effect.
            .Location = Location
            .de = "ana.lopez@almacen.example"
            .nombre = "Nombre ANA LOPEZ"
            .puesto = "SISTEMA GESTION ALMACEN"
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Paged variant that uses the SALAS template. It splits the results into pages of ten rows,
    ''' one worksheet per page, with page numbering and signer names from settings. Its query has
    ''' two branches (no grouped non-serial rows) and no acta_baja column.
    ''' </summary>
    Sub imprimebaja2(folio As String)
        Dim sql As String = "  select no_inventario, linea,descripcion,marca,modelo,serie,tblSalidas_salas.fecha as fecha,'0' as isnoinv " &
            " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen " &
            " ,(select top 1 comentarios_recepcion from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Comentarios_Recepcion " &
            " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Folio_labo ,'' as NI" &
            " from tblRefacciones " &
            " inner join tblcondiciones on idcondiciones= idcondicion" &
            " inner join tblrelacion on idrelacion = idrel " &
            "  inner join tblSalidas_salas on idrefa = idRefacciones" &
            " where tblSalidas_salas.folio = " & folio & " and isbaja=1"
        sql = sql &
            "  union all" &
            "  select CAST(cantidad AS VARCHAR(10)) as no_inventario,Linea,Descripcion,Marca,Modelo,Serie,'' as fecha,'1' as isnoinv,'NA' AS origen, 'NA' AS comentarios,0 as Folio_labo, inventario as NI  from tblnoinvref where Folio_n = " & folio


        Dim sqlc As New SqlCommand

        Dim bd As SqlConnection
        bd = pfAbrirConexionEx()
        bd.Open()
        sqlc.Connection = bd
        sqlc.CommandType = CommandType.Text


        Dim dt As DataTable = pfExecQuerySelect(sql, bd).Tables(0)
        Dim folio2 As String = ""
        Dim msg As String = ""
        Dim msg2 As String = ""
        Dim email As String = ""
        Dim saludo As String = ""
        Dim asunto As String = ""
        Dim fila As Integer
        Dim nofilas As Double

        Try
            folio2 = folio
            folio2 = "BAJA-" & folio2
        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try
        msg = "Deteccion de baja de refacciones: " & folio2 & "<br>"
        msg2 = "Deteccion de baja de refacciones <br>"
        email = ""
        asunto = "Registro de baja"
        msg = ""
        msg = msg + "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
        msg = msg + " <tr>"
        msg = msg + " <th bgcolor=""#006600"">INVENTARIO</th>"
        msg = msg + " <th bgcolor=""#006600"">CANT</th>"
        msg = msg + " <th bgcolor=""#006600"">DESCRIPCION</th>"
        msg = msg + " <th bgcolor=""#006600"">MARCA</th>"
        msg = msg + " <th bgcolor=""#006600"">MODELO</th>"
        msg = msg + " <th bgcolor=""#006600"">SERIE</th>"
        msg = msg + " </tr>"
        fila = 0
        ' Floating-point division: page count minus one. The loop below takes its whole part. For
        ' example, 25 rows give 2.4, so iend is 2 and three pages hold rows 0–9, 10–19 and 20–24;
        ' 10 rows give 0.9, so iend is 0. No rows give -0.1, nothing matches and iend stays 0.
        nofilas = (dt.Rows.Count - 1) / 10
        Dim iend As Integer
        Dim loopTo As Integer = 100
        For i = 0 To loopTo
            If nofilas >= i And nofilas < i + 1 Then
                iend = i
                Exit For
            End If

        Next

        ' Inicia Excel
        Dim ExcelApp As New Excel.Application
        Dim workbook As Excel.Workbook
        Dim worksheet As Excel.Worksheet
        Dim nombreArchivo As String

        nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("SALAS.xlsx")

        ' Extrae y guarda la plantilla de los recursos
        Try
            nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("SALAS.xlsx")
        Catch ex As Exception
            nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("SALAS.xlsx")
        End Try

        ' Same pattern as imprimebaja: the embedded template is written to a fixed path and a new
        ' workbook is based on it.
        File.WriteAllBytes("c:\ControlActivos\Plantillas\SALAS.xlsx", My.Resources.ResourceManager.GetObject(nombreArchivo))

        workbook = ExcelApp.Workbooks.Add("c:\ControlActivos\Plantillas\SALAS.xlsx")

        Dim loopTo2 As Integer = iend
        For fila = 0 To loopTo2
            If fila > iend Then
                Exit Sub
            End If

            ' Before a page is filled, its sheet is copied right after itself, so the next page
            ' starts as an unfilled template. The last page makes no copy. For example, at fila 0
            ' sheet 1 is copied to make sheet 2, then sheet 1 is filled.
            If fila + 1 <= iend Then
                workbook.Worksheets(fila + 1).Copy(After:=workbook.Worksheets(fila + 1))
            End If
            worksheet = workbook.Worksheets(fila + 1)

            ' Establece datos generales
            Try
                worksheet.Cells(9, "G").value = "BAJA"
                ' Page label such as "2 de 3" in J5.
                worksheet.Cells(5, "J").value = (fila + 1).ToString + " de " + (iend + 1).ToString
            Catch ex As Exception

            End Try
            ' folio2 already carries the "BAJA-" prefix added above.
            folio = folio2
            Try
                worksheet.Cells(1, "J").value = folio
            Catch ex As Exception

            End Try

            Try
                ' Signer names come from settings, with placeholder labels as defaults when unset.
                worksheet.Cells(39, "A").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")

                worksheet.Cells(39, "D").value = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
            Catch ex As Exception

            End Try

            Try
                worksheet.Cells(18, "J").value = "FOLIO DE BAJA"
                worksheet.Cells(18, "I").value = "ESTADO"
                worksheet.Cells(10, "G").value = "BAJA DE EQUIPOS"
                ' G85 receives whatever the user typed in txtpersona.
                worksheet.Cells(85, "G").value = txtpersona.Text
            Catch ex As Exception

            End Try


            ' Establece datos generales
            If dt.Rows.Count <> 0 Then
                ' This whole block runs only when the query returned rows, so an empty result
                ' leaves the sheet with only the general data.
                Try
                    worksheet.Cells(4, "J").value = dt.Rows(0)("fecha").ToString.Trim
                Catch ex As Exception

                End Try

                Dim i As Integer = 0
                Dim nofilas2 = dt.Rows.Count
                ' Page fila covers result rows fila*10 through fila*10+9. The sheet row is i + 19
                ' - fila*10, so every page fills rows 19 to 28. For example, on page 2 (fila 1)
                ' result row 13 lands on sheet row 22. On the last page, indexes past the end
                ' throw inside the Try and those rows stay blank.
                Dim inicioFilas As Integer = (fila * 9) + fila
                Dim finFilas As Integer = (fila * 9) + 9 + fila
                For i = inicioFilas To finFilas

                    Try
                        Try
                            If dt.Rows(i)("isnoinv").ToString.Trim.Contains("0") Then
                                ' Inventoried rows show the inventory number in B and "1" in C.
                                ' Other rows show NI in B, falling back to linea if reading NI
                                ' throws, and the quantity in C.
                                worksheet.Cells(i + 19 - (fila * 9) - fila, "B").value = dt.Rows(i)("no_inventario").ToString.Trim
                                worksheet.Cells(i + 19 - (fila * 9) - fila, "C").value = "1"
                            Else
                                Try
                                    worksheet.Cells(i + 19 - (fila * 9) - fila, "B").value = dt.Rows(i)("NI").ToString.Trim
                                Catch ex As Exception
                                    worksheet.Cells(i + 19 - (fila * 9) - fila, "B").value = dt.Rows(i)("linea").ToString.Trim
                                End Try

                                worksheet.Cells(i + 19 - (fila * 9) - fila, "C").value = dt.Rows(i)("no_inventario").ToString.Trim
                            End If
                        Catch ex As Exception

                        End Try
                        worksheet.Cells(i + 19 - (fila * 9) - fila, "D").value = dt.Rows(i)("descripcion").ToString.Trim


                        worksheet.Cells(i + 19 - (fila * 9) - fila, "E").value = dt.Rows(i)("marca").ToString.Trim
                        worksheet.Cells(i + 19 - (fila * 9) - fila, "F").value = dt.Rows(i)("modelo").ToString.Trim

                        worksheet.Cells(i + 19 - (fila * 9) - fila, "G").value = dt.Rows(i)("serie").ToString.Trim

                        worksheet.Cells(i + 19 - (fila * 9) - fila, "H").value = dt.Rows(i)("Origen").ToString.Trim

                        worksheet.Cells(i + 19 - (fila * 9) - fila, "I").value = "BAJA"

                        ' Rows whose origin contains "LABO" show the lab folio in J; all others
                        ' show the reception comments.
                        If dt.Rows(i)("Origen").ToString.Trim.Contains("LABO") Then
                            worksheet.Cells(i + 19 - (fila * 9) - fila, "J").value = dt.Rows(i)("Folio_labo").ToString.Trim
                        Else
                            worksheet.Cells(i + 19 - (fila * 9) - fila, "J").value = dt.Rows(i)("Comentarios_Recepcion").ToString.Trim
                        End If



                        Dim msg3 As String = ""

                        ' Creamos el cuerpo del mensaje
                        msg3 = msg3 + " <tr>"
                        Try
                            If dt.Rows(i)("isnoinv").ToString.Trim.Contains("0") Then
                                msg3 = msg3 + " <td>" & dt.Rows(i)("no_inventario").ToString.Trim & "</td>"

                                msg3 = msg3 + " <td>1</td>"
                            Else
                                msg3 = msg3 + " <td>" & dt.Rows(i)("NI").ToString.Trim & "</td>"

                                msg3 = msg3 + " <td>" & dt.Rows(i)("no_inventario").ToString.Trim & "</td>"
                            End If
                        Catch ex As Exception

                        End Try


                        msg3 = msg3 + " <td>" & dt.Rows(i)("descripcion").ToString.Trim & "</td>"

                        msg3 = msg3 + " <td>" & dt.Rows(i)("marca").ToString.Trim & "</td>"
                        msg3 = msg3 + " <td>" & dt.Rows(i)("modelo").ToString.Trim & "</td>"
                        msg3 = msg3 + " <td>" & dt.Rows(i)("serie").ToString.Trim & "</td>"


                        msg = msg + msg3


                    Catch ex As Exception

                    End Try
                Next
                ' Selects the page just filled.
                worksheet = workbook.Worksheets(fila + 1)

                worksheet.Select()

                ExcelApp.Visible = True
                ' pdf
                folio = folio
                folio = "BAJA-" & folio
                Try
                    Dim archivo As String = "C:\ControlActivos\Folios\" & folio & "_" & fila.ToString & ".pdf"
                    If (File.Exists(archivo)) Then
                        File.Delete(archivo)
                    End If
                Catch ex As Exception

                End Try

            End If
        Next
        Try
            ' Runs once after all pages are filled, so the PDF covers the whole workbook.
            frmFolios.Pdf(workbook, folio, "0")
            Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try

        msg = msg + "</table>"

        ' Same mail handoff as in imprimebaja, with a different fixed sender identity.
        With frmmail_refacciones
            .iscod = True
            .asunto = asunto
            .para = email
            .saludo = msg2
            .mensaje = msg2
            .tabla = msg
            .MdiParent = frmPrincipalEx
            .Location = Location
            .de = "laura.ramirez@almacen.example"
            .nombre = "Nombre LAURA RAMIREZ"
            .puesto = "SISTEMA GESTION ALMACEN"
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Confirms and records the write-off. It checks the record text, asks for confirmation and
    ''' takes the next folio. Each selected record is set to state 10 with its write-off data, and
    ''' an exit row with isbaja = 1 is inserted under that folio. Extra items are then stored, the
    ''' sheet is printed, the list on frmBajaRefacciones is reloaded and the form closes.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click

        ' The record text must have at least two characters. The message says it cannot be
        ' replaced later.
        If txtpersona.Text.Length <= 1 Then
            MessageBox.Show("Ingrese el número de acta de los bienes, este parámetro no se podrá reemplazar")
            Exit Sub
        End If

        Dim confirmacion As Integer
        ' The dialog offers only Yes and No; No stops the process before any database change.
        confirmacion = MessageBox.Show("Las refacciones seleccionadas se deshabilitarán del sistema, desea continuar?", "TortebexTrack Salidas a mantenimiento", MessageBoxButtons.YesNo)
        If confirmacion = vbCancel Then
            MessageBox.Show("Cancel pressed")

        ElseIf confirmacion = vbNo Then ' Elegimos la rama si eligió 'No'
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If

        Dim folio As Integer
        ' Next folio is the current maximum plus one. Val turns the returned text into a number
        ' and gives 0 for non-numeric text.
        folio = Val(getdato("select MAX(folio) as dato from tblSalidas_salas", "dato")) + 1

        If multiple = True Then
            ' Both lists are expected to end with a comma. For example, "5,8,12," splits into four
            ' entries with the last one empty, so nofilas is 2 and the loop handles indexes 0 to
            ' 2.
            Dim multiarr() = multref.Split(",")
            Dim arrcon() = multcond.Split(",")
            Dim i As Integer = 0
            Dim nofilas As Integer = multiarr.Length - 2

            pb.Value = 0
            ' The progress bar runs from 0 to the last index and shows the current index on each
            ' pass.
            pb.Maximum = nofilas
            pb.Value = 0

            Dim nombre As String = txtpersona.Text.ToString.ToUpper

            For i = 0 To nofilas

                idref = multiarr(i)
                idcond = arrcon(i)
                pb.Value = i
                Dim sql As String = ""
                ' State 10 marks the part as written off. The record text is uppercased and its
                ' single quotes are doubled for the SQL literal; the id is inserted as it comes
                ' from the list.
                sql = "update tblrefacciones set estado_ref=10,acta_baja='" & nombre.Replace("'", "''") & "',fecha_baja=" & pfFechaSQL(Now) & " where idrefacciones = " & idref
                pfExecQuery(sql, Nothing)

                ' Each written-off part gets an exit row carrying the shared folio and isbaja = 1.
                ' The report queries select on exactly those two values.
                sql = "  insert into tblSalidas_salas(idrefa,guia,idempresa,fecha,comentarios,motivo,idsolicitud,idcondicion_salida,iddestino,folio,isbaja,iscancel)"

                sql = sql & " values(" & idref & ",'',0," & pfFechaSQL(Now) & ",'','',0," & idcond & ",0," & folio & ",1,0)"
                pfExecQuery(sql, Nothing)


            Next


        Else
            Dim sql As String = ""
            ' Single path: the typed text goes to both detalles_baja (uppercased) and acta_baja
            ' (as typed).
            sql = "update tblrefacciones set estado_ref=10,detalles_baja='" & txtpersona.Text.ToString.ToUpper.Replace("'", "''") & "',fecha_baja=" & pfFechaSQL(Now) & ", acta_baja= '" & txtpersona.Text.Replace("'", "''") & "' where idrefacciones = " & idref
            pfExecQuery(sql, Nothing)

            sql = "  insert into tblSalidas_salas(idrefa,guia,idempresa,fecha,comentarios,motivo,idsolicitud,idcondicion_salida,iddestino,folio,isbaja,iscancel)"

            ' Same exit-row insert as the multiple path, using the single idref and idcond fields.
            sql = sql & " values(" & idref & ",'',0," & pfFechaSQL(Now) & ",'','',0," & idcond & ",0," & folio & ",1,0)"
            pfExecQuery(sql, Nothing)

        End If


        ' Wait cursor while the inserts, the Excel work and the list reload run.
        Cursor = Cursors.WaitCursor

        Try
            ' A failure while storing extra items is reported, but the sheet is still printed and
            ' the form still closes.
            agreganuevos(folio)
        Catch ex As Exception
            MessageBox.Show("Er: agregando nuevos " & ex.Message.ToString)
        End Try


        ' The Integer folio becomes the String parameter. Rows inserted above and by agreganuevos
        ' are what the report query picks up.
        imprimebaja(folio)

        ' Reloads the write-off list on the calling form so the parts just processed show their
        ' new state.
        frmBajaRefacciones.cargadan()
        Cursor = Cursors.Default


        Close()

    End Sub

    ''' <summary>
    ''' Inserts the extra items from addfilas into tblnoinvref under the given folio, using
    ''' parameterized commands on one connection. Each insert commits on its own, so if an item
    ''' fails, the ones before it stay saved. The exception then reaches tsbNuevo_Click.
    ''' </summary>
    Private Sub agreganuevos(folio As String)
        Dim arradd() As String = addfilas.Split("{")
        Dim query As String = ""
        Dim i As Integer = 0
        ' Same trailing-separator rule as the comma lists. "2@L@D@M@Mo@S@Mot@INV{" splits into two
        ' parts, so nofilas is 0 and one item is inserted. An empty addfilas gives -1 and no
        ' inserts.
        Dim nofilas As Integer = arradd.Length - 2
        Dim arritem() As String
        query = ""
        Dim loopTo As Integer = nofilas
        Dim connection As SqlConnection = pfAbrirConexionEx()
        connection.Open()
        Try
            For i = 0 To loopTo
                ' Fields are read by position. An item with fewer than eight fields throws
                ' IndexOutOfRangeException and stops the remaining inserts.
                arritem = arradd(i).Split("@")
                query = "insert into tblnoinvref(Cantidad,Linea,Descripcion,Marca,Modelo,Serie,Motivo,Folio_n,fecha,inventario)"
                ' The date is placed in the SQL text through pfFechaSQL, while every other value
                ' goes through a parameter.
                query = query & " values (@cantidad,@linea,@descripcion,@marca,@modelo,@serie,@motivo,@folio," & pfFechaSQL(Now) & ",@inventario)"
                Using command As New SqlCommand(query, connection)
                    command.Parameters.AddWithValue("@cantidad", arritem(0))
                    command.Parameters.AddWithValue("@linea", arritem(1))
                    command.Parameters.AddWithValue("@descripcion", arritem(2))
                    command.Parameters.AddWithValue("@marca", arritem(3))
                    command.Parameters.AddWithValue("@modelo", arritem(4))
                    command.Parameters.AddWithValue("@serie", arritem(5))
                    command.Parameters.AddWithValue("@motivo", arritem(6))
                    command.Parameters.AddWithValue("@folio", folio)
                    command.Parameters.AddWithValue("@inventario", arritem(7))
                    command.ExecuteNonQuery()
                End Using
            Next
        Finally
            ' Runs in Finally, so the connection closes even when an insert throws.
            connection.Close()
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub txtEmpresa_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox6_Enter(sender As Object, e As EventArgs) Handles GroupBox6.Enter

    End Sub

    Private Sub frmbajaconfirmar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Opens frmnoinv as a child window of the main MDI form, centered on screen.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        With frmnoinv
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.CenterScreen

            .Show()

        End With
    End Sub
End Class
