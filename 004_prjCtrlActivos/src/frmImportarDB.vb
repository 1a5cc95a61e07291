' Imports an Excel inventory sheet into tblBien, then rebuilds lookup catalog tables from the
' imported data. lfVerificaSiContinuar finds the data rows below the CONSECUTIVO header in column
' B and stores that row range in the progress bar's Minimum and Maximum. lfImportar reads that
' range back to drive a chunked read of the sheet. It empties tblBien, inserts one row per sheet
' row, and then calls lfCargarCatalogos. lfCargarCatalogos clears and refills tblFuncionarios and
' thirteen single-column catalogs with the distinct trimmed values now in tblBien. Other buttons
' rerun only the catalog step or empty every table after two confirmations.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop


Public Class frmImportarDB

    ''' <summary>
    ''' Only fills txtRuta with the chosen path; nothing is opened until cmdImportar is clicked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarArchivo.Click
        OpenFileDialog1.Filter = "Libro de Excel (*.xls; *.xlsx)|*.xls; *.xlsx"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.ShowDialog()
        txtRuta.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub cmdImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportar.Click
        ' A blank path is the only check made here; opening and validating the workbook happens in
        ' lfImportar.
        If txtRuta.Text = "" Then Exit Sub

        lfImportar(txtRuta.Text)

    End Sub

    ''' <summary>
    ''' Runs the whole import on the UI thread. It opens the workbook, lets lfVerificaSiContinuar
    ''' validate it and set the row range, replaces tblBien row by row, then rebuilds the catalogs
    ''' from the new data.
    ''' </summary>
    Private Sub lfImportar(ByVal pstrRuta As String)
        Dim xlApp As New Excel.ApplicationClass

        xlApp.Visible = True

        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(pstrRuta)
        ' Only the first worksheet is read.
        Dim xlSheet As Excel.Worksheet = xlBook.Worksheets(1)

        'Verificar si se puede continuar
        Dim booContinuar As Boolean = lfVerificaSiContinuar(xlSheet)

        ' A missing header or a No answer closes the workbook without saving and quits Excel
        ' before any database change is made.
        If Not booContinuar Then
            xlBook.Close(False)
            xlApp.Quit()
            xlSheet = Nothing
            xlBook = Nothing
            xlApp = Nothing
            Return
        End If

        'Comando para las instrucciones SQL
        Dim xcmdComando As New SqlCommand
        Dim strSQL As String = ""

        'Abrir conexion
        Dim conn As SqlConnection = pfAbrirConexionEx()
        conn.Open()
        Try

        xcmdComando.CommandType = CommandType.Text
        xcmdComando.Connection = conn

        'Limpieza de la DB
        Dim lngI As Long = 0
        Dim lngLimit1, lngMin2 As Long

        ' All earlier tblBien rows are removed, so each import replaces the table rather than
        ' adding to it. The longer timeout covers this bulk delete and is set back to 30 seconds
        ' for the single-row inserts.
        xcmdComando.CommandText = "DELETE FROM tblBien"
        xcmdComando.CommandTimeout = 120
        xcmdComando.ExecuteNonQuery()
        xcmdComando.CommandTimeout = 30

        While (True)
            ' The first pass seeds the row cursor from the range lfVerificaSiContinuar stored in
            ' the progress bar. Later passes resume at pgbProgreso.Value, which the inner loop
            ' advanced once per inserted row.
            If lngI = 0 Then
                lngI = pgbProgreso.Minimum
                lngLimit1 = pgbProgreso.Maximum
                pgbProgreso.Value = lngI
                lngMin2 = 0
            Else
                lngI = pgbProgreso.Value
            End If

            ' Each chunk spans lngStep + 1 rows, at most 1000, clamped to end on the last data
            ' row. Example: rows 5 to 2504 are read as 5–1004, 1005–2004, then 2005–2504 with
            ' lngStep 499.
            Dim lngStep As Long = 999
            If lngLimit1 < lngI + lngStep Then
                lngStep = lngLimit1 - lngI
            End If

            ' Reading B through BK returns a 1-based two-dimensional array with 62 columns, so
            ' array column k holds sheet column k + 1. One Value call fetches the whole block
            ' instead of reading cell by cell.
            Dim aobjRows(,) As System.Object = xlSheet.Range("B" & lngI, "BK" & lngI + lngStep).Value()

            For lngJ As Integer = 1 To UBound(aobjRows, 1)
                ' lngMin2 numbers rows from 1 across all chunks and becomes bieIdBien, whatever
                ' the sheet's own consecutive values are.
                lngMin2 += 1
                ' Clearing first restarts lfParamTexto's numbering at @p0 for every row, so the
                ' placeholder names refer only to this statement's parameters.
                xcmdComando.Parameters.Clear()
                strSQL = "INSERT INTO tblBien ("
                strSQL &= "bieIdBien"
                strSQL &= ", bieC_Cons_Original"
                strSQL &= ", bieC_Cia"
                strSQL &= ", bieC_No_Activo_SOLOMON"
                strSQL &= ", bieC_Fecha_Adquisicion"
                strSQL &= ", bieC_CentroCostos"
                strSQL &= ", bieC_Codigo_Equipo"
                strSQL &= ", bieC_Serie"
                strSQL &= ", bieC_Status_Baja"
                strSQL &= ", bieC_Fecha_Baja"
                strSQL &= ", bieC_Factura"
                strSQL &= ", bieC_Meses_de_Vida"
                strSQL &= ", bieC_Status_Activo"
                strSQL &= ", bieC_Tipo_Dep"
                strSQL &= ", bieC_Fecha_Inicio_Dep"
                strSQL &= ", bieC_Porc_Dep"
                strSQL &= ", bieC_Clase_Activo"
                strSQL &= ", bieC_MOI"
                strSQL &= ", bieC_Dep_Mens"
                strSQL &= ", bieC_Dep_Anual"
                strSQL &= ", bieC_Dep_Acumulada"
                strSQL &= ", bieC_Valor_Libros"
                strSQL &= ", bieCN_Tipo_Concil"
                strSQL &= ", bieF_Cons"
                strSQL &= ", bieF_Fecha_Inventario"
                strSQL &= ", bieF_Nombre_Usuario"
                strSQL &= ", bieF_Puesto"
                strSQL &= ", bieF_Area"
                strSQL &= ", bieF_Empresa"
                strSQL &= ", bieF_Ubicacion"
                strSQL &= ", bieF_Clave_Region"
                strSQL &= ", bieF_No_Edificio"
                strSQL &= ", bieF_Piso"
                strSQL &= ", bieF_Centro_Costos"
                strSQL &= ", bieF_No_Empleado"
                strSQL &= ", bieF_No_Extension"
                strSQL &= ", bieF_No_Estacion"
                strSQL &= ", bieF_Placa_Anterior"
                strSQL &= ", bieF_Etiq_Provisional"
                strSQL &= ", bieF_Tag"
                strSQL &= ", bieF_Descripcion"
                strSQL &= ", bieF_Marca"
                strSQL &= ", bieF_Modelo"
                strSQL &= ", bieF_Estado_Conserv"
                strSQL &= ", bieF_Tipo_Usuario"
                strSQL &= ", bieF_Observ"
                strSQL &= ", bieF_No_Folio_Resguardo"
                strSQL &= ") VALUES ("

                ' Text cells go through parameters and numeric cells are embedded via Val, where
                ' non-numeric text becomes 0. Date cells go through pfFechaSQL, with 01-01-1900
                ' used when the cell is not a date. Several array columns, such as 2, 7 and 9 to
                ' 12, are not imported.
                strSQL &= "" & lngMin2 & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 1))
                strSQL &= ", " & Val(aobjRows(lngJ, 3)) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 4))
                strSQL &= ", " & pfFechaSQL(IIf(IsDate(aobjRows(lngJ, 5)), aobjRows(lngJ, 5), "01-01-1900")) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 6))
                strSQL &= ", " & Val(aobjRows(lngJ, 8)) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 13))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 14))
                strSQL &= ", " & pfFechaSQL(IIf(IsDate(aobjRows(lngJ, 15)), aobjRows(lngJ, 15), "01-01-1900")) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 16))
                strSQL &= ", " & Val(aobjRows(lngJ, 17)) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 19))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 20))
                strSQL &= ", " & pfFechaSQL(IIf(IsDate(aobjRows(lngJ, 21)), aobjRows(lngJ, 21), "01-01-1900")) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 22)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 25)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 26)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 27)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 28)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 29)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 30)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 33)) & ""
                strSQL &= ", " & Val(aobjRows(lngJ, 36)) & ""
                strSQL &= ", " & pfFechaSQL(IIf(IsDate(aobjRows(lngJ, 37)), aobjRows(lngJ, 37), "01-01-1900")) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 38))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 39))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 40))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 41))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 42))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 43))
                strSQL &= ", " & Val(aobjRows(lngJ, 44)) & ""
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 45))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 46))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 47))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 48))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 49))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 50))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 51))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 52))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 54))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 55))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 56))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 58))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 60))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 61))
                strSQL &= ", " & lfParamTexto(xcmdComando, aobjRows(lngJ, 62))
                strSQL &= ")"

                ' Shows the value of array column 54, the one stored as bieF_Descripcion, for the
                ' row being inserted.
                lblStatus.Text = "Insertando Registros... " + vbCrLf + "(" + pfVerifStr(aobjRows(lngJ, 54)) + ")"

                xcmdComando.CommandText = strSQL
                xcmdComando.ExecuteNonQuery()
                ' Value equals the sheet row being inserted. With Minimum 5 and Maximum 2504, the
                ' first row prints "1 de 2500".
                lblProgreso.Text = (pgbProgreso.Value - (pgbProgreso.Minimum - 1)) & " de " & (pgbProgreso.Maximum - (pgbProgreso.Minimum - 1)) & " registros."

                Try
                    ' Setting Value past Maximum throws, and that is swallowed here. On the last
                    ' row Value stays at Maximum.
                    pgbProgreso.Value += 1
                Catch ex As Exception
                End Try

                ' DoEvents lets the labels and bar repaint between inserts.
                Application.DoEvents()
            Next

            ' Ends after the chunk whose last row reached lngLimit1; in the example, 2005 + 499 =
            ' 2504.
            If lngI + lngStep >= lngLimit1 Then Exit While
        End While

        ' Catalogs are read from tblBien, so they are rebuilt only after every insert has run.
        lfCargarCatalogos()

        MsgBox("El proceso ha terminado exitosamente.", MsgBoxStyle.Information, "Importar DB")

        Finally
            'Cerramos la conexion
            conn.Close()
            ' The Finally closes the connection whether the import completes or throws.
            conn = Nothing
        End Try

        ' Reached only when the import completes; the workbook is closed and Excel quits.
        xlBook.Close()
        xlApp.Quit()

        xlSheet = Nothing
        xlBook = Nothing
        xlApp = Nothing

    End Sub

    Private Function lfParamTexto(ByVal pxcmd As SqlCommand, ByVal pobjValor As Object) As String
        Dim strNombre As String = "@p" & pxcmd.Parameters.Count
        pxcmd.Parameters.AddWithValue(strNombre, Convert.ToString(pobjValor))
        Return strNombre
    End Function

    ''' <summary>
    ''' Returns True only when the header is found and the user answers Yes. Exit Function leaves
    ''' the default False. On success it stores the first and last data rows in pgbProgreso, which
    ''' lfImportar depends on. Example: header at row 4 and the search stopping at row 2505 give
    ''' rows 5 to 2504, reported as 2504 - 4 = 2500 records.
    ''' </summary>
    Private Function lfVerificaSiContinuar(ByVal pxlSheet As Excel.Worksheet) As Boolean
        Dim booContinuar As Boolean = False

        Dim xlRange As Excel.Range = pxlSheet.Range("B1", "B65536").Find("CONSECUTIVO")
        If IsNothing(xlRange) Then
            MsgBox("No es un archivo de datos válido.", MsgBoxStyle.Critical, "Importar DB")
            Exit Function
        End If

        Dim lngInicio As Long = xlRange.Row + 1

        ' The data is taken to end on the row above the cell this Find returns for an empty search
        ' string, starting from the first data row.
        xlRange = pxlSheet.Range("B" & lngInicio, "B65536").Find("")
        Dim lngFin As Long = xlRange.Row - 1

        Dim lngRespuesta As MsgBoxResult = MsgBox("Se han detectado " & lngFin - (lngInicio - 1) & " registros en el documento. ¿Desea continuar con la importación?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Importar DB")

        If lngRespuesta = MsgBoxResult.No Then
            Return False
        End If

        booContinuar = True
        ' CInt keeps the rows within Integer range, which the 65536-row search limit already
        ' ensures.
        pgbProgreso.Minimum = CInt(lngInicio)
        pgbProgreso.Maximum = CInt(lngFin)
        pgbProgreso.Value = CInt(lngInicio)

        Return booContinuar
    End Function

    ''' <summary>
    ''' Each call deletes and refills its own table, so the sequence can be rerun at any time. The
    ''' progress bar is reset per catalog, and funcionarios is rebuilt first.
    ''' </summary>
    Private Sub lfCargarCatalogos()
        lfCargarFuncionarios()
        lfCargarCatalogoSimple("Puestos", "tblBien", "bieF_Puesto", "tblPuesto", "puePuesto")
        lfCargarCatalogoSimple("Areas", "tblBien", "bieF_Area", "tblArea", "areArea")
        lfCargarCatalogoSimple("Empresas", "tblBien", "bieF_Empresa", "tblEmpresa", "empEmpresa")
        lfCargarCatalogoSimple("Ubicaciones", "tblBien", "bieF_Ubicacion", "tblUbicacion", "ubiUbicacion")
        lfCargarCatalogoSimple("Marcas", "tblBien", "bieF_Marca", "tblMarca", "marMarca")
        lfCargarCatalogoSimple("Estados de Conservacion", "tblBien", "bieF_Estado_Conserv", "tblEdoConserv", "edoEdoConserv")
        lfCargarCatalogoSimple("Tipos de Usuario", "tblBien", "bieF_Tipo_Usuario", "tblTipoUsuario", "tiuTipoUsuario")
        lfCargarCatalogoSimple("Tipos de Conciliacion", "tblBien", "bieCN_Tipo_Concil", "tblTipoConcil", "ticTipoConcil")
        lfCargarCatalogoSimple("Tipos de Depreciacion", "tblBien", "bieC_Tipo_Dep", "tblTipoDep", "tidTipoDep")

        lfCargarCatalogoSimple("Status de Activo", "tblBien", "bieC_Status_Activo", "tblStatusActivo", "staStatusActivo")
        lfCargarCatalogoSimple("Status de Baja", "tblBien", "bieC_Status_Baja", "tblStatusBaja", "stbStatusBaja")
        lfCargarCatalogoSimple("Claves de Region", "tblBien", "bieF_Clave_Region", "tblClaveRegion", "creClaveRegion")

        lfCargarCatalogoSimple("Clases de Activo", "tblBien", "bieC_Clase_Activo", "tblClaseActivo", "cacClaseActivo")


    End Sub

    ''' <summary>
    ''' Nothing is deleted unless both prompts, each defaulting to No, are answered Yes. tblBien is
    ''' emptied first, then tblFuncionarios, every catalog that lfCargarCatalogos fills, and
    ''' tblUsuarios. The bar shows marquee style while this runs and returns to blocks, which
    ''' lfImportar's Value-based progress needs.
    ''' </summary>
    Private Sub lfLimpiarDB()
        Dim lngRespuesta As MsgBoxResult = MsgBox("¿Está seguro de que desea limpiar completamente la base de datos? Esta acción es irreparable.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Limpiar Base de Datos")
        If lngRespuesta = MsgBoxResult.No Then
            Exit Sub
        End If

        lngRespuesta = MsgBox("Se dispone a limpiar la base de datos. ¿Está seguro de que desea continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Limpiar Base de Datos")
        If lngRespuesta = MsgBoxResult.No Then
            Exit Sub
        End If

        'Mostrar la barra de progreso en modo marquee
        pgbProgreso.Style = ProgressBarStyle.Marquee

        'Preparacion de objetos
        Dim xcmd As New SqlClient.SqlCommand
        Dim conn As SqlConnection = pfAbrirConexionEx()
        conn.Open()
        xcmd.Connection = conn

        'Limpieza de tablas
        pfExecQuery("DELETE FROM tblBien", xcmd)
        pfExecQuery("DELETE FROM tblFuncionarios", xcmd)
        pfExecQuery("DELETE FROM tblPuesto", xcmd)
        pfExecQuery("DELETE FROM tblArea", xcmd)
        pfExecQuery("DELETE FROM tblEmpresa", xcmd)
        pfExecQuery("DELETE FROM tblUbicacion", xcmd)
        pfExecQuery("DELETE FROM tblMarca", xcmd)
        pfExecQuery("DELETE FROM tblEdoConserv", xcmd)
        pfExecQuery("DELETE FROM tblTipoUsuario", xcmd)
        pfExecQuery("DELETE FROM tblTipoConcil", xcmd)
        pfExecQuery("DELETE FROM tblTipoDep", xcmd)
        pfExecQuery("DELETE FROM tblStatusActivo", xcmd)
        pfExecQuery("DELETE FROM tblStatusBaja", xcmd)
        pfExecQuery("DELETE FROM tblClaveRegion", xcmd)
        pfExecQuery("DELETE FROM tblClaseActivo", xcmd)

        pfExecQuery("DELETE FROM tblUsuarios", xcmd)
        conn.Close()

        'Regresar la barra de progreso a modo normal
        pgbProgreso.Style = ProgressBarStyle.Blocks

        lngRespuesta = MsgBox("Se ha limpiado la base de datos.", MsgBoxStyle.Information, "Limpiar Base de Datos")

    End Sub

    ''' <summary>
    ''' Builds tblFuncionarios from the distinct trimmed pairs of employee number and name in
    ''' tblBien, ordered by number. The same number with two spellings of a name yields two rows.
    ''' </summary>
    Private Sub lfCargarFuncionarios()
        'Preparacion de objetos
        Dim xcmd As New SqlClient.SqlCommand

        lblStatus.Text = "Creando Catalogo de Funcionarios..."
        lblProgreso.Text = "Calculando..."

        Try

            Dim strSQL As String = "SELECT DISTINCT "
            strSQL &= "LTrim(RTrim(bieF_No_Empleado)) AS bieF_No_Empleado "
            strSQL &= ", LTrim(RTrim(bieF_Nombre_Usuario)) AS bieF_Nombre_Usuario"
            strSQL &= " FROM tblBien"
            strSQL &= " ORDER By bieF_No_Empleado ASC"

            'Abrir conexion
            Dim conn As SqlConnection = pfAbrirConexionEx()
            conn.Open()

            Dim da As New SqlDataAdapter(strSQL, conn)
            Dim ds As New DataSet()
            da.Fill(ds, "Bien")

            xcmd.Connection = conn

            'Pregeneracion de tablas
            xcmd.CommandText = "DELETE FROM tblFuncionarios"
            xcmd.ExecuteNonQuery()

            'Carga de registros
            pgbProgreso.Minimum = 0
            pgbProgreso.Value = 0
            ' The bar counts rows of the distinct result, not sheet rows.
            pgbProgreso.Maximum = ds.Tables(0).Rows.Count

            Dim lngI As Integer
            For lngI = 0 To ds.Tables(0).Rows.Count - 1
                ' The values are cast straight to String. Any exception outside the inner Try goes
                ' to the outer Catch, which ends the whole load without a message.
                Dim strNumEmpleado As String = ds.Tables(0).Rows(lngI)("bieF_No_Empleado")
                Dim strNombre As String = ds.Tables(0).Rows(lngI)("bieF_Nombre_Usuario")

                ' Pairs with both parts empty are skipped and do not advance the bar. funId comes
                ' from the row index plus one, so it has gaps where rows were skipped.
                If strNumEmpleado = "" And strNombre = "" Then
                Else
                    strSQL = "INSERT INTO tblFuncionarios ("
                    strSQL &= "funId"
                    strSQL &= ", funNo_Empleado"
                    strSQL &= ", funNombre_Usuario"
                    strSQL &= ") VALUES ("

                    strSQL &= "" & lngI + 1 & ""
                    strSQL &= ", @NoEmpleado"
                    strSQL &= ", @Nombre"
                    strSQL &= ")"

                    ' A failed insert is ignored and the loop moves to the next pair without
                    ' advancing the bar.
                    Try
                        xcmd.CommandText = strSQL
                        xcmd.Parameters.Clear()
                        xcmd.Parameters.AddWithValue("@NoEmpleado", strNumEmpleado)
                        xcmd.Parameters.AddWithValue("@Nombre", strNombre)
                        xcmd.ExecuteNonQuery()
                        pgbProgreso.Value += 1

                        lblProgreso.Text = pgbProgreso.Value & " de " & pgbProgreso.Maximum & " registros."
                        Application.DoEvents()
                    Catch ex As Exception
                    End Try


                End If
            Next
            conn.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lfCargarCatalogoSimple(ByVal pstrNomCat As String, ByVal pstrSourceTableName As String, ByVal pstrSourceFldName As String, ByVal pstrDestinationTableName As String, ByVal pstrDestinationFldName As String)
        'Preparacion de objetos
        Dim xcmd As New SqlClient.SqlCommand

        lblStatus.Text = "Creando Catalogo de " & pstrNomCat & "..."
        lblProgreso.Text = "Calculando..."
        Application.DoEvents()

        Try

            Dim strSQL As String = "SELECT DISTINCT "
            ' Trimming inside the DISTINCT makes "A" and " A " one entry. No ORDER BY is given,
            ' unlike the funcionarios query.
            strSQL &= "LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & " "
            strSQL &= " FROM " & pstrSourceTableName & ""

            'Abrir conexion
            Dim conn As SqlConnection = pfAbrirConexionEx()
            conn.Open()

            Dim da As New SqlDataAdapter(strSQL, conn)
            Dim ds As New DataSet()
            da.Fill(ds, "Bien")

            xcmd.Connection = conn

            'Pregeneracion de tablas
            xcmd.CommandText = "DELETE FROM " & pstrDestinationTableName & " "
            ' The destination is emptied before refilling, so rerunning never duplicates entries.
            xcmd.ExecuteNonQuery()

            'Carga de registros
            pgbProgreso.Minimum = 0
            pgbProgreso.Value = 0
            pgbProgreso.Maximum = ds.Tables(0).Rows.Count

            Dim lngI As Integer
            For lngI = 0 To ds.Tables(0).Rows.Count - 1
                Dim strParametro As String = ds.Tables(0).Rows(lngI)(pstrSourceFldName)

                strSQL = "INSERT INTO " & pstrDestinationTableName & " ("
                strSQL &= "" & pstrDestinationFldName & ""
                strSQL &= ") VALUES ("

                strSQL &= "@Valor"
                strSQL &= ")"

                Try
                    xcmd.CommandText = strSQL
                    xcmd.Parameters.Clear()
                    xcmd.Parameters.AddWithValue("@Valor", strParametro)

                    ' Empty values are not inserted but still advance the bar, so it reaches
                    ' Maximum unless an insert throws.
                    If strParametro <> "" Then
                        xcmd.ExecuteNonQuery()
                    End If

                    pgbProgreso.Value += 1

                    lblProgreso.Text = pgbProgreso.Value & " de " & pgbProgreso.Maximum & " registros."
                    Application.DoEvents()
                Catch ex As Exception
                End Try
            Next
            conn.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Labels start blank and are written only by the import and catalog routines.
    ''' </summary>
    Private Sub frmImportarDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProgreso.Text = ""
        lblStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the catalogs from the current tblBien without rereading the sheet.
    ''' </summary>
    Private Sub lfImportarCatalogos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lfImportarCatalogos.Click
        lfCargarCatalogos()
    End Sub

    ''' <summary>
    ''' Both confirmations are asked inside lfLimpiarDB.
    ''' </summary>
    Private Sub cmdLimpiarDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiarDB.Click
        lfLimpiarDB()
    End Sub
End Class
