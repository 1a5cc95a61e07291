' Supplies the database-maintenance side of the configuration form: SQL builders for incident and
' retired-asset reports, a backup and a restore of the configured database, and an export of a
' DataTable to an Excel XML spreadsheet. The database name always comes from the DB registry
' setting under ControldeActivos/General. Backup reads the saved UbicaRespaldo path, while restore
' reads txtrutaserver directly. The restore and report buttons are enabled from TextBox2 when it
' receives the unlock text, and pressing either one disables both again. Both database actions go
' through pfExecQuery and treat any result whose text contains 0 as failure.
Imports System.IO

Partial Public Class frmConfigDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one SELECT joining each incident in tblInsidencias to its asset in tblBien and that
    ''' asset's lookup tables. con is spliced between [TAG] and FECHA, so it must be column
    ''' expressions with no leading or trailing comma. con2 is appended after the final ON clause,
    ''' which already ends in a space, so it carries any WHERE or ORDER BY. For example, con =
    ''' "tblBien.bieIdBien" yields "[TAG] , tblBien.bieIdBien ,tblInsidencias.[FECHA]".
    ''' </summary>
    Private Function consultainci(con As String, con2 As String) As String
        ' tblFuncionarios is joined three times: FUN on the asset's employee number, FUN2 on
        ' IDRESP and FUN3 on IDAUTH. These LEFT joins give NULL names when no person matches.
        ' Every other join is INNER, so an incident whose asset lacks any referenced lookup row is
        ' dropped. IDAUTH = 0 is reported as OMITIDA and any other value as REALIZADA.
        consultainci = "" & _
                    " SELECT " & _
                     " [TAG] , " & _
                     con & _
            " ,tblInsidencias.[FECHA] " & _
            " ,FUN2.[funNombre_Usuario] AS RESPONSABLE" & _
            " ,FUN3.[funNombre_Usuario] AS AUTORIZADO_POR" & _
             " ,CASE WHEN tblinsidencias.[IDAUTH]=0 THEN 'OMITIDA' ELSE 'REALIZADA' END AS OMITIDA_REALIZADA " & _
                      " ,[bieF_Placa_Anterior] as TagAnterior" & _
                      " ,dee.[NombreDescripcion] as Descripcion" & _
                      " ,maa.[NombreMarca] as Marca" & _
                      " ,moo.[NombreModelo] as Modelo" & _
                      " ,[bieC_Serie] AS Serie" & _
                      " , bieF_OrdenCompra as OrdenCompra" & _
             " ,LTrim(RTrim(bieF_Observ)) AS Observacion" & _
                      " ,NombreEmpresa as Empresa" & _
                      " ,NombreUN as UnidadNegocio" & _
                     " ,[NombreEdificio] as Edificio" & _
                      " ,pii.[NombrePiso] as Piso" & _
                       " ,[NombreArea] as Area" & _
                     " ,NombreCC as CentroCostos" & _
                      " ,[NombreCA] AS ClaseActivo" & _
                      " ,[NombreTP] as TipoPropiedad" & _
                      " ,[NombreTA] AS TipoActivo" & _
                       " ,[bieF_Fecha_Inventario]as FechaInventario" & _
                       " ,[NombreUbicacion] as Ubicacion" & _
                       " ,[NombreRegion] as Region" & _
                      " ,[NombreEstacion] as Estacion" & _
             " ,FUN.[funNombre_Usuario]" & _
             " FROM [tblInsidencias] " & _
             " INNER JOIN tblBien on tblBien.bieF_Tag = tblInsidencias.TAG " & _
             " LEFT JOIN tblFuncionarios AS FUN on tblBien.bieF_No_Empleado = FUN.[funNo_Empleado]  " & _
             " LEFT JOIN tblFuncionarios AS FUN2 on [tblInsidencias].IDRESP = FUN2.[funid]  " & _
             " LEFT JOIN tblFuncionarios AS FUN3 on [tblInsidencias].IDAUTH = FUN3.[funid]  " & _
             " INNER JOIN tblTipoActivo" & _
               " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" & _
             " INNER JOIN tblClaseActivo" & _
               " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" & _
             " INNER JOIN tblArea" & _
               " on tblBien.bieF_Area = tblArea.idArea" & _
             " INNER JOIN tblPiso as pii" & _
               " on tblBien.bieF_Piso = pii.idPiso" & _
              " INNER JOIN tblEdificio" & _
               " on tblEdificio.idEdificio = pii.idEdificio" & _
                " INNER JOIN tblUbicacion" & _
               " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" & _
                " INNER JOIN tblRegion" & _
               " on tblUbicacion.idRegion = tblRegion.idRegion" & _
             " INNER JOIN tblCentroCostos" & _
               " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" & _
             " INNER JOIN tblUnidadNegocio" & _
               " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" & _
             " INNER JOIN tblEmpresa" & _
               " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" & _
             " INNER JOIN tblEstacion" & _
               " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion" & _
                 " INNER JOIN tblDescripcion as dee" & _
               " on tblBien.bieF_Descripcion = dee.idDescripcion" & _
               " INNER JOIN tblModelo as moo" & _
               " on tblBien.bieF_Modelo = moo.idModelo" & _
             " INNER JOIN tblMarca as maa" & _
               " on maa.idMarca = tblBien.bieF_Marca" & _
             " INNER JOIN tblTipoPropiedad" & _
               " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad " & _
           con2
    End Function
    ''' <summary>
    ''' Lets the user pick the Excel template, shows the path and stores it as PlantillaSalidas.
    ''' Cancelling leaves both the textbox and the stored value unchanged.
    ''' </summary>
    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        Me.OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        If Me.OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Me.txtPlantillaSalidas.Text = Me.OpenFileDialog1.FileName
            ' SaveSetting writes to the current user's registry at once, so the chosen path
            ' survives a restart without a separate save step.
            SaveSetting("ControldeActivos", "General", "PlantillaSalidas", Me.txtPlantillaSalidas.Text)
        End If
    End Sub

    Private Sub txtPass_TextChanged(sender As Object, e As EventArgs) Handles txtPass.TextChanged

    End Sub


    ''' <summary>
    ''' Hides the second user and password boxes while wind2 is checked and shows them otherwise.
    ''' Only visibility changes; their contents are kept.
    ''' </summary>
    Private Sub wind2_CheckedChanged(sender As Object, e As EventArgs) Handles wind2.CheckedChanged
        If wind2.Checked Then
            txtUsuario2.Visible = False
            txtPass2.Visible = False
        Else
            txtUsuario2.Visible = True
            txtPass2.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Returns a SELECT over tblBienBaja using the same lookup chain as the incident query,
    ''' exposing names instead of ids. Every join is INNER, so a retired asset missing any
    ''' referenced row is left out. The string stops after the last ON clause with no trailing
    ''' space, so any filter appended to it needs a leading space.
    ''' </summary>
    Private Function cadenabienbaja() As String
        cadenabienbaja = "" & _
                  " SELECT " & _
                   " [bieIdBien]" & _
                   " ,[bieF_Tag] as TAG" & _
                    " ,[bieF_Placa_Anterior] as TagAnterior" & _
         " ,[NombreDescripcion]" & _
         " ,[NombreMarca]" & _
         " ,[NombreModelo]" & _
         " ,[bieC_Serie] AS Serie" & _
         " ,[bieF_Observ] as Observacion" & _
         " ,NombreEmpresa" & _
         " ,NombreUN as UnidadNegocio" & _
         " ,[NombreEdificio]" & _
         " ,[NombrePiso]" & _
         " ,[NombreArea]" & _
         " ,NombreCC as CentroCostos" & _
         " ,[NombreCA] AS ClaseActivo" & _
         " ,[NombreTA] AS TipoActivo" & _
         " ,[NombreTP] as TipoPropiedad" & _
         " ,[bieF_Fecha_Inventario]as FechaInventario" & _
         " ,[NombreUbicacion]" & _
         " ,[NombreRegion]" & _
          " ,[NombreEstacion]" & _
         " FROM [tblBienBaja]" & _
           " INNER JOIN tblTipoActivo" & _
           " on tblBienBaja.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" & _
         " INNER JOIN tblClaseActivo" & _
           " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" & _
         " INNER JOIN tblArea" & _
           " on tblBienBaja.bieF_Area = tblArea.idArea" & _
         " INNER JOIN tblPiso" & _
           " on tblBienBaja.bieF_Piso = tblPiso.idPiso" & _
          " INNER JOIN tblEdificio" & _
           " on tblEdificio.idEdificio = tblPiso.idEdificio" & _
            " INNER JOIN tblUbicacion" & _
           " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" & _
            " INNER JOIN tblRegion" & _
           " on tblUbicacion.idRegion = tblRegion.idRegion" & _
         " INNER JOIN tblCentroCostos" & _
           " on tblBienBaja.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" & _
         " INNER JOIN tblUnidadNegocio" & _
           " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" & _
         " INNER JOIN tblEmpresa" & _
           " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" & _
         " INNER JOIN tblEstacion" & _
           " on tblBienBaja.bieF_No_Estacion = tblEstacion.idEstacion" & _
           " INNER JOIN tblDescripcion" & _
           " on tblBienBaja.bieF_Descripcion = tblDescripcion.idDescripcion" & _
           " INNER JOIN tblModelo" & _
           " on tblBienBaja.bieF_Modelo = tblModelo.idModelo" & _
         " INNER JOIN tblMarca" & _
           " on tblMarca.idMarca = tblBienBaja.bieF_Marca" & _
         " INNER JOIN tblTipoPropiedad" & _
           " on tblBienBaja.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

    End Function
    ''' <summary>
    ''' Backs up the database named in DB to the file in UbicaRespaldo. The name goes inside
    ''' brackets with ] doubled, and the path inside a quoted literal with ' doubled. For example,
    ''' A]B becomes [A]]B] and O'Neil.bak becomes 'O''Neil.bak'. The path is resolved by the SQL
    ''' Server instance, not the client.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.Cursor = Cursors.WaitCursor
        Dim DbBackup As String = GetSetting("ControldeActivos", "General", "DB", "").Trim
        'se intenta ejecutar la orden
        Dim backup As String = " BACKUP DATABASE [" & DbBackup.Replace("]", "]]") & "] TO DISK = '" & GetSetting("ControldeActivos", "General", "UbicaRespaldo", "").Trim.Replace("'", "''") & "' "
        ' The result is converted to text, and any 0 in it counts as failure. Both branches reset
        ' the progress bar and the wait cursor before returning.
        If CStr(pfExecQuery(backup, Nothing)).Contains("0") Then
            MessageBox.Show("Backup no generado. Revise la localización del respaldo", "TortebexTrack")
            ProgressBar1.Value = 0
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ProgressBar1.Value = 0
        Me.Cursor = Cursors.Default
        MessageBox.Show("La información fué respaldada con éxito", "TortebexTrack")
    End Sub

#Region "Exportar a excell"
    ''' <summary>
    ''' Writes DGV as an XML Spreadsheet to the path in FlNm, overwriting any existing file.
    ''' encabezado supplies one header text per column. Every cell is typed String, so numbers and
    ''' dates reach Excel as text.
    ''' </summary>
    Private Sub ExportToExceldt(ByVal DGV As DataTable, ByVal encabezado() As String)
        Dim Sw As StreamWriter
        'Create the Writer
        Sw = New StreamWriter(FlNm, False)
        'Write the XML Strings
        Sw.WriteLine("<?xml version=""1.0""?>")
        Sw.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        Sw.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        Sw.WriteLine("    <Styles>")
        '  
        ' encabezado style  
        ' в примере для изменения стилей меняйте шрифт.  
        ' только для первой строки таблицы  
        Sw.WriteLine("        <Style ss:ID=""hdr"">")
        ' hdr is centred, bold Calibri 11 with left, right and top borders, and is used only for
        ' header cells.
        Sw.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        Sw.WriteLine("            <Borders>")
        Sw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("            </Borders>")
        Sw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        Sw.WriteLine("        </Style>")

        ' default style  
        Sw.WriteLine("        <Style ss:ID=""ksg"">")
        ' ksg is the row style shared by the header row and all data rows.
        Sw.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        Sw.WriteLine("            <Borders/>")
        Sw.WriteLine("            <Font ss:FontName=""Calibri""/>")
        Sw.WriteLine("        </Style>")

        ' style for text with border  
        ' здесь можно менять шрифт текста  
        Sw.WriteLine("        <Style ss:ID=""isi"">")
        ' isi draws all four borders in Calibri 10 and is applied to every data cell.
        Sw.WriteLine("            <Borders>")
        Sw.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Sw.WriteLine("            </Borders>")
        Sw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        Sw.WriteLine("        </Style>")
        Sw.WriteLine("    </Styles>")
        ' Имя  
        Sw.WriteLine("    <Worksheet ss:Name=""TortebexTrack"">")
        ' Only the first five columns get a width of 100; any further columns keep Excel's default
        ' width.
        Sw.WriteLine("        <Table>")
        ' свойства столбцов  
        Sw.WriteLine("            <Column ss:Width=""100""/>")
        Sw.WriteLine("            <Column ss:Width=""100""/>")
        Sw.WriteLine("            <Column ss:Width=""100""/>")
        Sw.WriteLine("            <Column ss:Width=""100""/>")
        Sw.WriteLine("            <Column ss:Width=""100""/>")
        ' заголовок таблицы  
        Sw.WriteLine("            <Row ss:StyleID=""ksg"">")
        ' проверка на наличие первой строки, столбцов  
        For i As Integer = 0 To encabezado.Length - 1

            ' Reading DGV.Rows(0)(i) throws when the table has no rows or fewer than i+1 columns,
            ' and the empty Catch then skips that heading. For example, three headings over a
            ' two-column table write two header cells, and an empty table leaves the header row
            ' empty.
            Try
                DGV.Rows(0)(i).ToString()
                ' DoEvents pumps the message loop so the form keeps repainting during a long
                ' export.
                Application.DoEvents()
                ' сам заголовок  
                Sw.WriteLine("            <Cell ss:StyleID=""hdr"">")
                ' тут можно менять тип значения  
                ' String, Number, DateTime, Boolean, Error  
                Sw.WriteLine("                <Data ss:Type=""String"">{0}</Data>", encabezado(i).ToString())
                Sw.WriteLine("            </Cell>")
            Catch ex As Exception
            End Try
        Next
        Sw.WriteLine("            </Row>")


        ' The counts are turned into last indexes, so an empty table runs the loop zero times and
        ' produces a header-only sheet.
        Dim Rows As Integer = DGV.Rows.Count - 1
        Dim Cols As Integer = DGV.Columns.Count - 1
        For i As Integer = 0 To Rows
            Application.DoEvents()
            Sw.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For j As Integer = 0 To Cols
                Application.DoEvents()
                ' тут можно менять тип значения  
                ' String, Number, DateTime, Boolean, Error  
                Sw.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' SecurityElement.Escape turns &, <, >, quote and apostrophe into XML entities, so
                ' cell text cannot break the markup.
                Sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Rows(i)(j).ToString()))
                Sw.WriteLine("        </Cell>")
            Next
            Sw.WriteLine("        </Row>")
        Next

        ' закрываем теги  
        Sw.WriteLine("        </Table>")
        Sw.WriteLine("    </Worksheet>")
        ' The closing tags must follow every row. Close then flushes the buffered writer, and the
        ' file is incomplete until it runs.
        Sw.WriteLine("</Workbook>")
        ' сохраняем  
        Sw.Close()
        Sw = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Watches for the unlock text anywhere in TextBox2; when it appears, the restore and report
    ''' buttons are enabled and the box is cleared. Clearing raises TextChanged again, but the empty
    ''' text fails the check, so nothing repeats.
    ''' </summary>
    Private Sub TextBox2_TextChanged_2(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text.Contains("<UNLOCK_CODE>") Then
            Button10.Enabled = True
            TextBox2.Text = ""
            btnConsultar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the DB-named database from the file typed in txtrutaserver, not from the saved
    ''' UbicaRespaldo path. Both gated buttons are disabled first and are not re-enabled here, so
    ''' another run needs the unlock text again.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Button10.Enabled = False
        btnConsultar.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim restauracion As String = ""
        Dim DbRestaurar As String = GetSetting("ControldeActivos", "General", "DB", "").Trim
        Dim strPath As String = txtrutaserver.Text
        ' Kills every session attached to the target database, because RESTORE needs exclusive use
        ' of it. For sessions 53 and 57, @spidstr becomes "kill 53; kill 57; ", which EXEC runs as
        ' one batch. @spidstr starts as '', so coalesce keeps it and adds no comma. Databases with
        ' an id below 4 stop at PRINT/RETURN with their sessions untouched.
        Dim disc As String = " SET NOCOUNT ON" & _
                            " DECLARE @DBName varchar(50)" & _
                            " DECLARE @spidstr varchar(8000)" & _
                            " DECLARE @ConnKilled smallint" & _
                            " SET @ConnKilled=0" & _
                            " SET @spidstr = ''" & _
                            " Set @DBName = '" & DbRestaurar.Replace("'", "''") & "'" & _
                            " IF db_id(@DBName) < 4" & _
                            " BEGIN" & _
                            " PRINT 'Connections to system databases cannot be killed'" & _
                            " RETURN" & _
                            " END" & _
                            " SELECT @spidstr=coalesce(@spidstr,',' )+'kill '+convert(varchar, spid)+ '; '" & _
                            " FROM master..sysprocesses WHERE dbid=db_id(@DBName)" & _
                            " IF LEN(@spidstr) > 0" & _
                            " BEGIN" & _
                            " EXEC(@spidstr)" & _
                            " SELECT @ConnKilled = COUNT(1)" & _
                            " FROM master..sysprocesses WHERE dbid=db_id(@DBName)" & _
                            " END"
        ' The restore statement is built here but runs only after the kill batch succeeds. Name
        ' and path are escaped the same way as in the backup.
        restauracion = restauracion & "RESTORE DATABASE [" & DbRestaurar.Replace("]", "]]") & "]"
        restauracion = restauracion & " FROM DISK = '" & strPath.Replace("'", "''") & "'"

        ' If the kill batch's result text contains 0, the restore is abandoned and only the cursor
        ' is reset.
        If CStr(pfExecQuery(disc, Nothing)).Contains("0") Then
            MessageBox.Show("Restauración no realizada, conexiones Activas", "TortebexTrack")
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            ' restauracion now holds the restore result rather than the statement.
            restauracion = CStr(pfExecQuery(restauracion, Nothing))
        End If
        'Muestra mensaje en caso de error al realizar la obtencion de los datos
        If restauracion.Contains("0") Then
            MessageBox.Show("Restauración no realizada.", "TortebexTrack")
        Else
            ' On success the progress bar is reset; the cursor is restored after either outcome.
            ProgressBar1.Value = 0
            MessageBox.Show("La información fué restaurada", "TortebexTrack")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stores txtrutaserver as UbicaRespaldo, the file the backup button writes to; it takes effect
    ''' on the next backup.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        SaveSetting("ControldeActivos", "General", "UbicaRespaldo", txtrutaserver.Text)
        MessageBox.Show("Ruta de backup guardada con éxito")
    End Sub

    ''' <summary>
    ''' Disables both gated buttons and shows frmLog without waiting for it to close; enabling them
    ''' again requires the unlock text.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Button10.Enabled = False
        btnConsultar.Enabled = False
        frmLog.Show()
    End Sub
End Class
