' Closes out maintenance exits for one or several spare parts. On confirmation, the parts get a
' new shared folio and both the parts and their exit rows are marked as delivered; after that the
' user can build a notification email and a printable exit document for that folio. The public
' fields are read by the load handler and by tsbNuevo_Click, which runs the updates first and then
' calls imprimemanto (an HTML table handed to frmmail_refacciones) and imprimemantofolio (an Excel
' template filled in and exported to PDF). Both of those re-query tblsalidas_manto_ref by folio,
' so they only find rows after the updates have written that folio. GetDataFromSQLServer and
' SendDataToWebService form a separate path that turns a folio's rows into JSON and posts it over
' HTTP.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmAsignarGuiaSalida
    ''' <summary>
    ''' Part id used on the single path; on the multiple path tsbNuevo_Click overwrites it with each
    ''' listed id in turn.
    ''' </summary>
    Public idref As String = ""
    ''' <summary>
    ''' Comma-separated part ids, paired by position with multcond's exit-row ids; tsbNuevo_Click
    ''' skips the last split element, so both lists are expected to end with a comma, e.g. "5,7,".
    ''' </summary>
    Public multref As String = ""
    Public multcond As String = ""
    ''' <summary>
    ''' Destination name shown in lbldestino; tsbNuevo_Click later takes the destination from the
    ''' label text rather than from this field.
    ''' </summary>
    Public hacia As String = ""
    Public idcond As String = ""
    ''' <summary>
    ''' True selects the list path (multref/multcond); False selects the single path (idref/idcond).
    ''' </summary>
    Public multiple As Boolean = False

    ''' <summary>
    ''' The form still opens when hacia is empty; the user only gets a warning after the label is
    ''' set.
    ''' </summary>
    Private Sub frmAsignarGuiaSalida_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carga()
        lbldestino.Text = "Destino: " & hacia
        If hacia.Length <= 0 Then
            MessageBox.Show("Error al traer el destino")
        End If

    End Sub
    Private Sub carga()
        Try
            ' Only origins flagged mantenimiento=1 are offered; any load error is swallowed and
            ' leaves the combo as it was.
            Dim consulta As String = "select idorigenes,nombre_origen from tblorigenes where mantenimiento=1"
            lfCargarCatalogoIDConsulta(txtOrigen, "idorigenes", "nombre_origen", consulta)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Cursor = Cursors.WaitCursor
        Dim folrealentrega As String = ""
        ' Next folio is one past the table maximum; Val turns an empty or non-numeric result into
        ' 0, so an empty table gives folio 1 and a maximum of 41 gives 42.
        Dim folio As Integer = Val(getdato("select MAX(folio) as dato from tblsalidas_manto_ref", "dato")) + 1
        If multiple = True Then
            Dim idsRef() As String = multref.Split(",")
            Dim idsCond() As String = multcond.Split(",")

            Dim cont As Integer = 0
            ' Length minus 2 drops the empty element after the trailing comma: "5,7," splits into
            ' {"5","7",""}, so max is 1 and indices 0 and 1 are processed.
            Dim max As Integer = idsRef.Length - 2
            pb.Value = 0
            pb.Maximum = max
            pb.Value = 0
            ' Builds an OR filter over every listed part, e.g. " idrefacciones = 5 or
            ' idrefacciones = 7".
            Dim params As String = " idrefacciones = "
            For cont = 0 To max
                If cont = 0 Then
                    params = params & idsRef(cont)
                Else
                    params = params & " or idrefacciones = " & idsRef(cont)
                End If
            Next
            ' Each pair gets the same folio, receiver and timestamp, so the whole batch shares one
            ' exit document; the progress bar value follows the index up to max.
            For cont = 0 To max
                idref = idsRef(cont)
                idcond = idsCond(cont)
                pb.Value = cont

                pfExecQuery("update tblrefacciones set estado_ref=2 where idrefacciones = " & idref, Nothing)
                ' Single quotes in the receiver name are doubled so the name stays inside the SQL
                ' string literal.
                pfExecQuery("update tblsalidas_manto_ref set estado=1,recibe ='" & txtpersona.Text.Replace("'", "''") & "',fecha_entrega=" & pfFechaSQL(Now) & ", folio =" & folio & " where idsalidas_manto_ref = " & idcond, Nothing)
            Next

            ' The folio is read back from the first exit row just updated, and this value is what
            ' gets printed.
            folrealentrega = getdato2("select folio from tblsalidas_manto_ref where idsalidas_manto_ref = " & idsCond(0), "folio")

            Try
                Dim resp As Integer = MessageBox.Show("¿Desea enviar correo?", "TortebexTrack Salidas a salas", MessageBoxButtons.YesNo)
                If resp = DialogResult.Yes Then
                    ' imprimemanto builds its query from the folio number passed as the second
                    ' argument.
                    imprimemanto(params, folio)
                Else

                End If
            Catch ex As Exception
                MessageBox.Show("No se pudo imprimir el documento")
            End Try

        Else
            ' Single path: the same two updates as in the loop, applied to idref and idcond
            ' directly.
            pfExecQuery("update tblrefacciones set estado_ref=2 where idrefacciones = " & idref, Nothing)
            pfExecQuery("update tblsalidas_manto_ref set estado=1,recibe ='" & txtpersona.Text.Replace("'", "''") & "',fecha_entrega=" & pfFechaSQL(Now) & ",folio=" & folio & " where idsalidas_manto_ref = " & idcond, Nothing)
            folrealentrega = getdato2("select folio from tblsalidas_manto_ref where idsalidas_manto_ref = " & idcond, "folio")
            Try
                Dim resp As Integer = MessageBox.Show("¿Desea enviar correo?", "TortebexTrack Salidas a salas", MessageBoxButtons.YesNo)
                If resp = DialogResult.Yes Then
                    imprimemanto("idrefacciones = " & idref, folio)
                Else

                End If
            Catch ex As Exception
                MessageBox.Show("No se pudo imprimir el documento ")
            End Try
        End If
        ' Refreshes the exits list so the delivered rows show their new state before this form
        ' closes.
        prjCtrlActivos.frmsalidasmanto.cargaauto()
        Dim n As Integer = lbldestino.Text.IndexOf(":")
        ' Everything after the colon is kept, so "Destino: X" gives " X" with a leading space;
        ' imprimemantofolio only tests it with Contains, so the space does not matter there.
        Dim hacia As String = lbldestino.Text.Substring(n + 1)
        Cursor = Cursors.WaitCursor
        Dim respuesta As Integer = MessageBox.Show("¿Desea imprimir el documento de salida?", "TortebexTrack Salidas a salas", MessageBoxButtons.YesNo)
        If respuesta = DialogResult.Yes Then
            ' Prints using the folio read back from the database, not the locally computed one.
            imprimemantofolio(folrealentrega, hacia)
        Else

        End If
        Cursor = Cursors.Default
        Close()

    End Sub

    ''' <summary>
    ''' Returns a folio's exit rows as a JSON array of objects keyed by column name; "[]" means no
    ''' rows, and an empty string means the query failed.
    ''' </summary>
    Function GetDataFromSQLServer(folio As String) As String
        Dim usuarioEntrega = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
        Dim usuarioEntrega1 = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
        Dim usuarioAutoriza = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
        Dim consulta As String = "SELECT INVENTARIO, CANT, DESCRIPCIÓN, MARCA, MODELO, SERIE, No_Empleado_Actual_Ubicacion_Origen, UBICACIÓN_DESTINO, ORDEN FROM Detalles"
        ' Correlated subquery: for each part it takes the origin name of its most recent guide
        ' detail, ordered by tbldetalles_guia.fecha descending.
        Dim origen1 As String = " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen"
        consulta = "  select no_inventario,linea,descripcion,marca,modelo,serie," & origen1 & ",folio_registro,or2.nombre_origen destino_mantenimiento,tblsalidas_manto_ref.folio as folio,tblsalidas_manto_ref.comentarios as comentarios,recibe from tblRefacciones " &
" inner join tblcondiciones on idcondiciones= idcondicion" &
" inner join tblposiciones on idposiciones = idalmacen " &
" inner join tblrelacion on idrelacion = idrel " &
" inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones " &
" inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino " &
" where  tblsalidas_manto_ref.folio=@folio  and tblsalidas_manto_ref.estado>=0"
        ' Crear una lista para almacenar los resultados
        Dim resultados = New List(Of Dictionary(Of String, Object))()
        Dim con As SqlClient.SqlConnection = pfAbrirConexionEx()
        con.Open()

        ' Realizar la consulta SQL
        Try
            Using comando As New SqlClient.SqlCommand(consulta, con)
                ' The folio is bound as a parameter, so its text never becomes part of the SQL.
                comando.Parameters.AddWithValue("@folio", folio)

                Using reader = comando.ExecuteReader()
                    ' Leer los resultados
                    While reader.Read()
                        ' Every value is stored as a string; DBNull.ToString gives an empty
                        ' string, so null columns become "" in the JSON.
                        Dim fila = New Dictionary(Of String, Object)() From {
                            {"no_inventario", reader("no_inventario").ToString()},
                                {"linea", reader("linea").ToString()},
                                {"descripcion", reader("descripcion").ToString()},
                                {"marca", reader("marca").ToString()},
                                {"modelo", reader("modelo").ToString()},
                                {"serie", reader("serie").ToString()},
                                {"origen", reader("origen").ToString()},
                                {"folio_registro", reader("folio_registro").ToString()},
                                {"destino_mantenimiento", reader("destino_mantenimiento").ToString()},
                                {"folio", reader("folio").ToString()},
                                {"comentarios", reader("comentarios").ToString()},
                                {"recibe", reader("recibe").ToString()}
                            }

                        resultados.Add(fila)
                    End While
                End Using
            End Using

            ' Convertir la lista a formato JSON
            Return Newtonsoft.Json.JsonConvert.SerializeObject(resultados)

        Catch ex As Exception
            ' Errors are only written to the console; callers have to treat the empty string as
            ' failure.
            Console.WriteLine("Error en la consulta SQL: " & ex.Message)
            Return String.Empty
        Finally
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Posts the JSON body as UTF-8 application/json and returns the server's response text.
    ''' </summary>
    Function SendDataToWebService(jsonData As String) As String
        ' Envía los datos al servidor web con HttpClient

        Dim apiUrl As String = "http://service.example/refacciones/manto.php"

        Dim httpClient As Net.Http.HttpClient = New Net.Http.HttpClient()
        Dim content As Net.Http.StringContent = New Net.Http.StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        ' .Result blocks the calling thread until the request and the body read finish, so a slow
        ' server freezes the UI thread if this is called from it.
        Try
            ' Realizar la solicitud HTTP POST
            Dim response As Net.Http.HttpResponseMessage = httpClient.PostAsync(apiUrl, content).Result

            ' Leer la respuesta del servidor (puede ser el estado, un mensaje, etc.)
            Dim responseContent As String = response.Content.ReadAsStringAsync().Result

            ' The body is returned whatever the HTTP status code is, so an error page comes back
            ' like a normal reply.
            Return responseContent

        Catch ex As Exception
            ' Exceptions also come back as text, with this prefix as the only way to tell them
            ' apart from a server reply.
            Return "Error en la solicitud HTTP: " & ex.Message
        Finally
            ' Content and client are disposed on both the success and the error path.
            content.Dispose()
            httpClient.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Fills an Excel exit-document template with every active exit row of a folio and exports it
    ''' to PDF; hacias containing "LABO" selects the laboratory layout, which moves header cells
    ''' from column J to K and the footer from row 179 to 180.
    ''' </summary>
    Sub imprimemantofolio(folio As String, hacias As String)
        Dim appExcel As Excel.Application
        Dim libro As Excel.Workbook
        Dim hoja As Excel.Worksheet
        Dim origen1 As String = " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen"
        Dim realfol As String = folio
        ' Column order the positional indexes below rely on: 0 inventory, 1 line, 2 description, 3
        ' brand, 4 model, 5 serial, 6 origin, 7 registration folio, 8 destination, 9 folio, 10
        ' comments, 11 receiver. Rows with estado below 0 are left out.
        Dim consulta As String = "  select no_inventario,linea,descripcion,marca,modelo,serie," & origen1 & ",folio_registro,or2.nombre_origen destino_mantenimiento,tblsalidas_manto_ref.folio as folio,tblsalidas_manto_ref.comentarios as comentarios,recibe from tblRefacciones " &
" inner join tblcondiciones on idcondiciones= idcondicion" &
" inner join tblposiciones on idposiciones = idalmacen " &
" inner join tblrelacion on idrelacion = idrel " &
" inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones " &
" inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino " &
" where  tblsalidas_manto_ref.folio=" & folio & "  and tblsalidas_manto_ref.estado>=0"

        Dim com As New SqlClient.SqlCommand
        Dim con As SqlClient.SqlConnection = pfAbrirConexionEx()
        con.Open()
        com.Connection = con
        com.CommandType = CommandType.Text
        Dim dt As DataTable
        Try
            dt = pfExecQuerySelect(consulta, con).Tables(0)
        Finally
            con.Close()
        End Try

        Dim folnombre As String = ""
        Try
            ' Index 9 is the folio column; with no rows the exception is swallowed and the name
            ' stays empty.
            folnombre = dt.Rows(0)(9).ToString.Trim
            folnombre = "MANTO-" & folnombre
        Catch ex As Exception

        End Try
        Dim folnombre2 As String = ""
        Try
            folnombre2 = dt.Rows(0)(8).ToString.Trim
        Catch ex As Exception

        End Try

        Dim j As Integer = 9
        j = dt.Rows.Count - 1
        Dim x As Integer = 0

        ' With n rows, j is n−1, so the ratio is 1.0 for n≥2, 0/0 = NaN for n=1 and −1/−1 = 1.0
        ' for n=0. Both 1.0 and NaN leave hojas at 0, so exactly one sheet is filled.
        Dim avance As Double = (dt.Rows.Count - 1) / j
        Dim hojas As Integer = 0

        For colona = 0 To 500
            If avance >= colona And avance <= colona + 1 Then
                hojas = colona
                Exit For
            End If
        Next
        ' A new Excel instance is started for each print.
        appExcel = New Excel.Application
        Dim RNombreArchivo As String
        Dim RNombreArchivoLABORM As String
        'precarga plantilla
        Dim laplantilla As String
        ' The template is rewritten from the embedded resource on each run, at a fixed path under
        ' c:\ControlActivos\Plantillas, so edits to that file on disk do not survive.
        If hacias.Contains("LABO") Then
            laplantilla = GetSetting("ControldeActivos", "General", "PBAJAS", "")
            RNombreArchivoLABORM = System.IO.Path.GetFileNameWithoutExtension("LABORM.xlsx")
            laplantilla = "c:\ControlActivos\Plantillas\LABORM.xlsx"
            Try
                RNombreArchivoLABORM = System.IO.Path.GetFileNameWithoutExtension("LABORM.xlsx")
            Catch exAchivo As Exception
                RNombreArchivoLABORM = System.IO.Path.GetFileNameWithoutExtension("LABORM.xlsx")
            End Try
            System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\LABORM.xlsx", My.Resources.ResourceManager.GetObject(RNombreArchivoLABORM))
        Else
            laplantilla = GetSetting("ControldeActivos", "General", "PMANTOS", "")
            RNombreArchivo = System.IO.Path.GetFileNameWithoutExtension("LABOM.xlsx")
            laplantilla = "c:\ControlActivos\Plantillas\LABOM.xlsx"
            Try
                RNombreArchivo = System.IO.Path.GetFileNameWithoutExtension("LABOM.xlsx")
            Catch exAchivo As Exception
                RNombreArchivo = System.IO.Path.GetFileNameWithoutExtension("LABOM.xlsx")
            End Try
            System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\LABOM.xlsx", My.Resources.ResourceManager.GetObject(RNombreArchivo))
        End If
        ' If the template could not be written, the user is told and the Excel instance is quit
        ' before any workbook is opened.
        If My.Computer.FileSystem.FileExists(laplantilla) = False Then
            lfPlantillaNoEncontrada(False, Me.Text)
            appExcel.Quit()
            Exit Sub
        End If
        'carga plantilla
        libro = appExcel.Workbooks.Add(laplantilla)

        For i = 0 To hojas
            If i > hojas Then
                Exit Sub
            End If
            If i + 1 <= hojas Then
                ' When more sheets are needed, the current sheet is copied right after itself, so
                ' the next iteration finds a fresh copy of the template at index i+2.
                libro.Worksheets(i + 1).Copy(after:=libro.Worksheets(i + 1))
            End If
            'poner de origen y destino
            hoja = libro.Worksheets(i + 1)
            'pone hoja x de total
            Try
                If hacias.Contains("LABO") Then
                    ' Page counter, e.g. "1 de 1" for the single sheet.
                    hoja.Cells(5, "K").value = (i + 1).ToString & " de " & (hojas + 1).ToString
                Else
                    hoja.Cells(5, "J").value = (i + 1).ToString & " de " & (hojas + 1).ToString
                End If
            Catch ex As Exception

            End Try
            folio = dt.Rows(0)(9).ToString.Trim
            folio = "MANTO-" & folio
            Try
                If hacias.Contains("LABO") Then
                    hoja.Cells(1, "K").value = folio
                Else
                    hoja.Cells(1, "J").value = folio
                End If
            Catch ex As Exception

            End Try

            If hacias.Contains("LABO") Then

                Try
                    ' These footer cells are written before the unused rows are deleted, so they
                    ' move up with their rows and end up just below the data.
                    hoja.Cells(180, "A").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
                    hoja.Cells(9, "B").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
                    hoja.Cells(180, "D").value = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
                Catch ex As Exception

                End Try
                Try

                    hoja.Cells(180, "D").value = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
                Catch ex As Exception

                End Try

            Else
                Try
                    hoja.Cells(179, "A").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
                    hoja.Cells(9, "B").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
                    hoja.Cells(179, "D").value = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
                Catch ex As Exception

                End Try
                Try
                    hoja.Cells(179, "D").value = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
                Catch ex As Exception

                End Try
            End If
            Try
                ' The receiver goes in the header and again in a lower signature cell whose row
                ' differs by layout; that cell also moves up when rows are deleted.
                hoja.Cells(9, "G").value = dt.Rows(0)("recibe").ToString.Trim
                If hacias.Contains("LABO") Then
                    hoja.Cells(59, "I").value = dt.Rows(0)("recibe").ToString.Trim
                Else

                    hoja.Cells(101, "I").value = dt.Rows(0)("recibe").ToString.Trim
                End If
            Catch ex As Exception

            End Try
            Try
                ' Index 8 is the destination name.
                hoja.Cells(10, "G").value = dt.Rows(0)(8).ToString.Trim
            Catch ex As Exception

            End Try

            If dt.Rows.Count <> 0 Then
                Try
                    If hacias.Contains("LABO") Then
                        hoja.Cells(4, "K").value = Now.ToString
                    Else
                        hoja.Cells(4, "J").value = Now.ToString
                    End If
                Catch ex As Exception

                End Try
                Dim cont As Integer = 0
                Dim limcont As Integer = dt.Rows.Count
                ' Keeps exactly j+1 data rows starting at row 19. With 5 rows, j is 4 and limfila
                ' is 23, so row 24 is deleted 146 times (23 to 168); each deletion pulls the next
                ' row up, leaving rows 19–23 followed by the template's footer.
                Dim limfila As Integer = j + 19
                Dim contfila As Integer = 0
                For contfila = limfila To 168
                    hoja.Rows(limfila + 1).Delete()
                Next

                ' On sheet i the indexes run from i·(j+1) to i·(j+1)+j and map to sheet rows 19 to
                ' 19+j; with i=0 and 5 rows, indexes 0–4 go to rows 19–23.
                For cont = i * j + i To i * j + j + i
                    Try
                        hoja.Cells(cont + 19 - i * j - i, "B").value = dt.Rows(cont)(0).ToString.Trim
                        hoja.Cells(cont + 19 - i * j - i, "C").value = "1"
                        hoja.Cells(cont + 19 - i * j - i, "D").value = dt.Rows(cont)(2).ToString.Trim
                        hoja.Cells(cont + 19 - i * j - i, "E").value = dt.Rows(cont)(3).ToString.Trim
                        hoja.Cells(cont + 19 - i * j - i, "F").value = dt.Rows(cont)(4).ToString.Trim
                        hoja.Cells(cont + 19 - i * j - i, "G").value = dt.Rows(cont)(5).ToString.Trim
                        hoja.Cells(cont + 19 - i * j - i, "H").value = dt.Rows(cont)(1).ToString.Trim
                        hoja.Cells(cont + 19 - i * j - i, "I").value = "ALMACÉN SISTEMAS"
                        If hacias.Contains("LABO") Then
                            ' The laboratory layout gets an extra column: registration folio in J,
                            ' comments in K; the other layout puts comments in J.
                            hoja.Cells(cont + 19 - i * j - i, "J").value = dt.Rows(cont)(7).ToString.Trim
                            hoja.Cells(cont + 19 - i * j - i, "K").value = dt.Rows(cont).Item("comentarios").ToString.Trim
                        Else
                            hoja.Cells(cont + 19 - i * j - i, "J").value = dt.Rows(cont).Item("comentarios").ToString.Trim

                        End If
                    Catch ex As Exception

                    End Try
                Next

                hoja = libro.Worksheets(i + 1)
                hoja.Select()

                appExcel.Visible = False
                folio = dt.Rows(0)(9).ToString.Trim
                folio = "MANTO-" & folio
                Try

                    ' Deletes any earlier PDF with the same folio and sheet index before the
                    ' export.
                    Dim filepath As String = "C:\ControlActivos\Folios\" & folio & "_" & i.ToString & ".pdf"
                    If System.IO.File.Exists(filepath) = True Then
                        System.IO.File.Delete(filepath)

                    End If
                Catch ex As Exception

                End Try

            End If
        Next
        Try
            ' The export goes through frmFolios.Pdf; any failure there or in opening the file is
            ' reported as a single message.
            frmFolios.Pdf(libro, folio, "0")

            Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the HTML email for a folio and opens it in frmmail_refacciones; the query uses
    ''' realfol, and the recipient comes from the destination origin's stored address.
    ''' </summary>
    Sub imprimemanto(folio As String, realfol As String)
        Dim origen1 As String = " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen"

        ' No estado filter here, unlike imprimemantofolio, so every exit row carrying this folio
        ' is listed.
        Dim consulta As String = "  select no_inventario,linea,descripcion,marca,modelo,serie," & origen1 & ",folio_registro,or2.nombre_origen destino_mantenimiento,tblsalidas_manto_ref.folio as folio,tblsalidas_manto_ref.comentarios as comentarios from tblRefacciones " &
" inner join tblcondiciones on idcondiciones= idcondicion" &
" inner join tblposiciones on idposiciones = idalmacen " &
" inner join tblrelacion on idrelacion = idrel " &
" inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones " &
" inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino " &
" where  (tblsalidas_manto_ref.folio=" & realfol & ")  "
        Dim com As New SqlClient.SqlCommand
        Dim con As SqlClient.SqlConnection = pfAbrirConexionEx()
        con.Open()
        com.Connection = con
        com.CommandType = CommandType.Text
        Dim dt As DataTable

        Try
            dt = pfExecQuerySelect(consulta, con).Tables(0)
        Finally
            con.Close()
        End Try


        Dim folnombre As String = ""
        Try
            folnombre = realfol
            ' "MANTO-" plus the folio number is the document name used in the subject.
            folnombre = "MANTO-" & folnombre
        Catch ex As Exception

        End Try
        Dim folnombre2 As String = ""
        Try
            folnombre2 = dt.Rows(0)(8).ToString.Trim
        Catch ex As Exception

        End Try

        Dim msgcorreo As String

        msgcorreo = "Que tal buen dia, confirmo el envío del folio: " & folnombre & "<br>"
        Dim msgsalida As String
        msgsalida = "Se envio el siguiente equipo <br>"
        msgsalida = msgsalida & "Persona quien recibe: " & txtpersona.Text & "<br>"
        ' Recipient lookup by destination name (column 8), with quotes doubled; no row for that
        ' destination gives whatever getdato returns for a missing value.
        Dim email As String = getdato("select correo as dato from tblorigenes where nombre_origen ='" & folnombre2.Replace("'", "''") & "'", "dato")
        Dim subject As String
        subject = "Envio a " & folnombre2 & " " & folnombre
        msgcorreo = ""
        ' Header row of the nine-column table; the cells below follow the same order, with ORIGEN
        ' from column 6 and OR from column 7.
        msgcorreo = msgcorreo & "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
        msgcorreo = msgcorreo & " <tr>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">INVENTARIO</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">CANT</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">DESCRIPCION</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">MARCA</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">MODELO</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">SERIE</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">LINEA</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">ORIGEN</th>"
        msgcorreo = msgcorreo & " <th bgcolor=""#006600"">OR</th>"
        msgcorreo = msgcorreo & " </tr>"


        Dim x As Integer = 0
        Dim j As Integer = 9
        ' Blocks hold eleven rows: 12 rows give 1.0 and 23 rows give 2.0. A whole-number ratio
        ' matches only that colona, so these give hojas 1 and 2. No rows gives a negative
        ' ratio, and hojas stays 0.
        Dim avance As Double = (dt.Rows.Count - 1) / 11
        Dim hojas As Integer = 0
        ' Block count, using the eleven-row rule explained above.
        For colona = 0 To 150
            If avance >= colona And avance < colona + 1 Then
                hojas = colona
                Exit For
            End If
        Next

        For x = 0 To hojas
            If x > hojas Then
                Exit Sub
            End If
            folio = dt.Rows(0)(9).ToString.Trim
            folio = "MANTO-" & realfol
            If dt.Rows.Count <> 0 Then
                Dim cont As Integer = 0
                Dim limcont As Integer = dt.Rows.Count
                ' Block x covers indexes 11x to 11x+10; with 15 rows, block 1 asks for 11–21, and
                ' indexes 15–21 throw inside the Try and are skipped.
                For cont = x * 10 + x To x * 10 + 10 + x
                    Try
                        Dim renglon As String = ""

                        renglon = renglon & " <tr>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(0).ToString.Trim & "</td>"
                        renglon = renglon & " <td>1</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(2).ToString.Trim & "</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(3).ToString.Trim & "</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(4).ToString.Trim & "</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(5).ToString.Trim & "</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(1).ToString.Trim & "</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(6).ToString.Trim & "</td>"
                        renglon = renglon & " <td>" & dt.Rows(cont)(7).ToString.Trim & "</td>"
                        msgcorreo = msgcorreo & renglon
                    Catch ex As Exception

                    End Try
                Next
            End If
        Next

        msgcorreo = msgcorreo & "</table>"
        ' Spaces are removed and semicolons become commas, so a list separated by "; " turns into
        ' a comma-separated list with no spaces.
        email = email.Replace(" ", "")
        email = email.Replace(";", ",")
        Dim de As String = ""
        Dim nombre As String = ""
        Dim puesto As String = ""
        Try
            Dim from As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            ' getdatos2 returns the three selected columns joined by "|"; they are assigned in
            ' that order to de, nombre and puesto, and any failure leaves all three empty.
            Dim res As String() = getdatos2("select funNombre_Usuario, fun_mail,funPuesto   from tblFuncionarios where funId = " & from, 3).Split("|")
            de = res(0)
            nombre = res(1)
            puesto = res(2)
        Catch ex As Exception

        End Try


        ' Uses the form's default instance, so a second call reuses the same window and overwrites
        ' its fields.
        Dim frmJMail As frmmail_refacciones = My.Forms.frmmail_refacciones
        With frmJMail
            .iscod = True
            .asunto = subject
            .para = email
            .saludo = msgsalida
            .mensaje = msgsalida
            .tabla = msgcorreo
            ' Opens as a non-modal MDI child of the main window at this form's position; this form
            ' does not wait for the email to be sent.
            .MdiParent = prjCtrlActivos.frmPrincipalEx
            .Location = Me.Location
            .de = de
            .nombre = nombre
            .puesto = puesto

            .StartPosition = FormStartPosition.Manual
            .Show()

        End With

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtOrigen_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigen.SelectedValueChanged
        ' Only origins whose name contains "LABORA" need the extra folio entry.
        If txtOrigen.Text.Contains("LABORA") Then
            lblfolio.Visible = True
            txtfolio.Visible = True
        Else
            lblfolio.Visible = False
            ' The folio text is cleared when the field is hidden, so a value typed for a
            ' laboratory origin is not kept after switching origins.
            txtfolio.Text = ""
            txtfolio.Visible = False
        End If
    End Sub

    Private Sub txtEmpresa_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox6_Enter(sender As Object, e As EventArgs) Handles GroupBox6.Enter

    End Sub
End Class
