' Checks an Excel import sheet and rebuilds the lookup tables in SQL Server from the values
' already stored in tblBien. lfVerificaSiContinuar finds the data block under the CONSECUTIVO
' header in column B and asks the user to confirm. It refuses the import when the row count
' exceeds the limit for the configured catalog code, and on success sets the progress bar to the
' sheet's row range. lfCargarCatalogos runs the employee step and then each simple catalog in a
' fixed order. Every step opens its own connection, shares the form's progress bar and labels, and
' logs failed inserts to DataGridView1.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the sheet has a header, the user says Yes and the row count is within
    ''' the limit. Every other exit leaves the default False.
    ''' </summary>
    Private Function lfVerificaSiContinuar(ByVal pxlSheet As Worksheet) As Boolean

        Dim ilngConsFila As Long, ilngUlFila As Long
        Dim istrNumCerosConsecutivoUnidad As String
        Dim iintVal As Integer
        Dim xCatalog As String
        Dim xCountSheet1 As Integer

        Dim Range1 As Excel.Range

        lfVerificaSiContinuar = False

        ' Searches column B for the header cell; the data rows start on the row just below it.
        Range1 = pxlSheet.Range("B1", "B65536").Find("CONSECUTIVO", , , , , Excel.XlSearchDirection.xlNext)

        'Abrimos y buscamos el archivo
        If Range1 Is Nothing Then
            ' The language setting is read from the application's registry settings. Only "INGLES"
            ' switches the message to English; any other value keeps the Spanish text.
            Dim stridioma1 As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim stridiomatxt As String = "No es un archivo válido."
            If stridioma1 = "INGLES" Then
                stridiomatxt = "This document hasn't a correct layout"
            End If
            MsgBox(stridiomatxt, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Importar DB")
            Exit Function
        Else
            ilngConsFila = Range1.Row + 1
        End If

        ' The cell found from the first data row downward marks the end of the block, so the last
        ' data row is the one above it.
        Range1 = pxlSheet.Range("B" & ilngConsFila, "B65536").Find("")

        ilngUlFila = (Range1.Row - 1)
        ' The setting holds a five-character catalog code, optionally followed by a number that
        ' Val parses from the rest. For example, "AF600" gives code "AF600" and limit 600.
        xCatalog = GetSetting("ControldeActivos", "General", "NoActivos", "")
        Dim istrCatalogo As String = Mid(Trim(xCatalog), 1, 5)
        istrNumCerosConsecutivoUnidad = Val(Mid(Trim(xCatalog), 6, Len(Trim(xCatalog))))
        xCatalog = istrCatalogo
        ' Row count is inclusive of both ends. With the header at B3, ilngConsFila is 4; if the
        ' search stops at B10, ilngUlFila is 9 and the count is 9 - 3 = 6.
        xCountSheet1 = (ilngUlFila - (ilngConsFila - 1))

        ' Maps the catalog code to a maximum row count. A code not listed leaves iintVal at 0, so
        ' any sheet with rows fails the check further down.
        Select Case xCatalog
            Case "AF350"
                iintVal = 350
            Case "AF600"
                iintVal = 600
            Case "AFI1K"
                iintVal = 1000
            Case "AFI5K"
                iintVal = 1500
            Case "AF10K"
                iintVal = 10000
            Case "AF20K"
                iintVal = 20000
            Case "AF40K"
                iintVal = 40000
            Case "ACFIN"
                iintVal = 12345
        End Select



        Dim stridioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
        Dim stridiomatxt1 As String = "Se han detectado " & (ilngUlFila - (ilngConsFila - 1)) & " registros en el documento. ¿Desea continuar con la importación?"
        If stridioma = "INGLES" Then
            stridiomatxt1 = "Number of items detected: " & (ilngUlFila - (ilngConsFila - 1)) & "in this file, continue with import?"
        End If


        If MsgBox(stridiomatxt1, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Importar DB") = MsgBoxResult.No Then
            Exit Function
        Else
            ' "ACFIN" is exempt from the row-count limit, so its value in the Select is never
            ' compared.
            If xCatalog <> "ACFIN" Then

                If xCountSheet1 > iintVal Then
                    MsgBox("Licencia error" & iintVal & "Tortebex-3000", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Tortebex-Track")
                    Exit Function
                End If
            End If
            lfVerificaSiContinuar = True
            ' The bar's bounds are sheet row numbers rather than 0..count, so the caller can set
            ' Value directly to the current row.
            pgbProgreso.Minimum = ilngConsFila
            pgbProgreso.Maximum = ilngUlFila
            pgbProgreso.Value = ilngConsFila
        End If
    End Function

    ''' <summary>
    ''' Each catalog step clears and refills its own table and resets the progress bar, so the steps
    ''' run one after another with no shared state between them. Terminado then resets the labels
    ''' and bar.
    ''' </summary>
    Private Sub lfCargarCatalogos()
        ' Employees go first and use their own routine, because they combine five columns instead
        ' of the single column the simple catalogs read.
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
        lfCargarCatalogoSimple("Categoria de Equipo", "tblBien", "bieC_Codigo_Equipo", "tblCategEq", "CategEquipo")
        lfCargarCatalogoSimple("Tipo de Equipamiento", "tblBien", "bieF_TipoEqmto", "tblTipoEqpmto", "TipoEqmto")
        'Hasta aqui ya estan contemplados y terminados los catalogos.
        Terminado()
    End Sub

    ''' <summary>
    ''' Resets the status labels to "Terminado" and the bar to 0. It is public so code outside this
    ''' routine can use it to mark completion.
    ''' </summary>
    Public Sub Terminado()
        lblProgreso.Text = "Terminado"
        lblStatus.Text = "Terminado"
        pgbProgreso.Value = 0
    End Sub

    ''' <summary>
    ''' Empties every table, including tblUsuarios and tblRegistro, which the catalog load never
    ''' refills.
    ''' </summary>
    Private Sub lfLimpiarDB()
        Dim comman As New SqlClient.SqlCommand
        Dim connection As SqlClient.SqlConnection

        ' Both prompts use DefaultButton2, so pressing Enter answers No and cancels.
        If MsgBox("¿Está seguro de que desea limpiar completamente la base de datos? Esta acción es irreparable.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Limpiar Base de Datos") = MsgBoxResult.No Then
            Exit Sub
        End If

        If MsgBox("Se dispone a limpiar la base de datos. ¿Está seguro de que desea continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Limpiar Base de Datos") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Marquee style is shown because the deletes report no per-row progress; Finally switches
        ' it back to Blocks even if a delete throws.
        pgbProgreso.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        ' All deletes share one command and connection. There is no Catch, so a failing statement
        ' stops the remaining deletes, the exception reaches the caller, and the success message
        ' is not shown.
        connection = pfAbrirConexionEx()
        Try
        connection.Open()
        comman.Connection = connection
        comman.CommandTimeout = 120
        pfExecQuery("DELETE FROM tblBien", comman)
        pfExecQuery("DELETE FROM tblFuncionarios", comman)
        pfExecQuery("DELETE FROM tblPuesto", comman)
        pfExecQuery("DELETE FROM tblArea", comman)
        pfExecQuery("DELETE FROM tblEmpresa", comman)
        pfExecQuery("DELETE FROM tblUbicacion", comman)
        pfExecQuery("DELETE FROM tblMarca", comman)
        pfExecQuery("DELETE FROM tblEdoConserv", comman)
        pfExecQuery("DELETE FROM tblTipoUsuario", comman)
        pfExecQuery("DELETE FROM tblTipoConcil", comman)
        pfExecQuery("DELETE FROM tblTipoDep", comman)
        pfExecQuery("DELETE FROM tblStatusActivo", comman)
        pfExecQuery("DELETE FROM tblStatusBaja", comman)
        pfExecQuery("DELETE FROM tblClaveRegion", comman)
        pfExecQuery("DELETE FROM tblClaseActivo", comman)
        pfExecQuery("DELETE FROM tblUsuarios", comman)
        pfExecQuery("DELETE FROM tblRegistro", comman)
        pfExecQuery("DELETE FROM tblCategEq", comman)
        pfExecQuery("DELETE FROM tblTipoEqpmto", comman)
        Finally
            pgbProgreso.Style = System.Windows.Forms.ProgressBarStyle.Blocks
            comman.Dispose()
            connection.Dispose()
        End Try

        MsgBox("Se ha limpiado la base de datos.", MsgBoxStyle.Information, "Limpiar Base de Datos")
    End Sub

    ''' <summary>
    ''' Rebuilds tblFuncionarios from the distinct employee data in tblBien. A failing insert is
    ''' logged to the grid and the loop continues; an error in the query or the delete ends the
    ''' routine with a message box.
    ''' </summary>
    Private Sub lfCargarFuncionarios()
        Dim command As New SqlClient.SqlCommand, connection As SqlClient.SqlConnection, dset As DataSet
        Dim istrSQL As String, iIntCt As Integer
        Dim istrNoEmpleado As String, istrNombreUsuario As String
        Dim istrPuesto As String, istrNoExtension As String, istrNoEstacion As String
        Dim istrNoEmpleadoAnterior As String, istrNombreUsuarioAnterior As String

        istrNoEmpleadoAnterior = ""
        istrNombreUsuarioAnterior = ""
        lblStatus.Text = "Creando Catalogo de Funcionarios..."
        lblProgreso.Text = "Calculando..."
        Try
            ' Creamos la consulta original apartir de los datos originales
            istrSQL = "SELECT DISTINCT "
            ' DISTINCT applies to all five trimmed columns together. One employee with two
            ' different positions therefore yields two rows, and the loop below keeps only the
            ' first.
            istrSQL &= "LTrim(RTrim(bieF_No_Empleado)) AS bieF_No_Empleado "
            istrSQL &= ", LTrim(RTrim(bieF_Nombre_Usuario)) AS bieF_Nombre_Usuario"
            istrSQL &= ", LTrim(RTrim(bieF_Puesto)) AS bieF_Puesto"
            istrSQL &= ", LTrim(RTrim(bieF_No_Extension)) AS bieF_No_Extension"
            istrSQL &= ", LTrim(RTrim(bieF_No_Estacion)) AS bieF_No_Estacion"
            istrSQL &= " FROM tblBien"
            ' Sorting by employee number places rows of the same employee next to each other,
            ' which is what the previous-row comparison relies on.
            istrSQL &= " ORDER By bieF_No_Empleado ASC"
            connection = pfAbrirConexionEx()
            connection.Open()
            Dim dataadapter As New SqlClient.SqlDataAdapter(istrSQL, connection)
            dset = New DataSet()
            dataadapter.Fill(dset, "Bien")
            command.Connection = connection
            command.CommandText = "DELETE FROM tblFuncionarios"
            command.ExecuteNonQuery()
            'BARRA DE PROGRESO
            pgbProgreso.Minimum = 0
            pgbProgreso.Value = 0
            pgbProgreso.Maximum = dset.Tables(0).Rows.Count
            For iIntCt = 0 To dset.Tables(0).Rows.Count - 1
                ' Convert.ToString turns a DBNull column into an empty string, so null employee
                ' number and name both count as blank in the test below.
                istrNoEmpleado = Convert.ToString(dset.Tables(0).Rows(iIntCt)("bieF_No_Empleado"))
                istrNombreUsuario = Convert.ToString(dset.Tables(0).Rows(iIntCt)("bieF_Nombre_Usuario"))
                istrPuesto = Convert.ToString(dset.Tables(0).Rows(iIntCt)("bieF_Puesto"))
                istrNoExtension = Convert.ToString(dset.Tables(0).Rows(iIntCt)("bieF_No_Extension"))
                istrNoEstacion = Convert.ToString(dset.Tables(0).Rows(iIntCt)("bieF_No_Estacion"))
                ' Rows with neither an employee number nor a name are skipped; skipped rows also
                ' do not advance the bar.
                If istrNoEmpleado = "" And istrNombreUsuario = "" Then GoTo Sig
                ' Only the immediately previous row is compared. For (E1, Ana, Jefe) followed by
                ' (E1, Ana, Gerente), only the first is inserted.
                If istrNoEmpleadoAnterior = istrNoEmpleado And istrNombreUsuarioAnterior = istrNombreUsuario Then GoTo Sig
                istrNoEmpleadoAnterior = istrNoEmpleado
                istrNombreUsuarioAnterior = istrNombreUsuario
                istrSQL = "INSERT INTO tblFuncionarios ("
                istrSQL &= "funId"
                istrSQL &= ", funNo_Empleado"
                istrSQL &= ", funNombre_Usuario"
                istrSQL &= ", funPuesto"
                istrSQL &= ", funExtension"
                istrSQL &= ", funEstacion"
                istrSQL &= ") VALUES ("
                ' funId is the row's position in the query result plus one, not a running count of
                ' inserts, so skipped rows leave gaps in the ids.
                istrSQL &= CStr(iIntCt + 1) & ""
                istrSQL &= ", @NoEmpleado"
                istrSQL &= ", @NombreUsuario"
                istrSQL &= ", @Puesto"
                istrSQL &= ", @Extension"
                istrSQL &= ", @Estacion"
                istrSQL &= ")"
                ' A failed insert is logged in the grid and does not advance the bar, so the bar can stop
                ' short of its maximum.
                Try
                    command.CommandText = istrSQL
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@NoEmpleado", istrNoEmpleado)
                    command.Parameters.AddWithValue("@NombreUsuario", istrNombreUsuario)
                    command.Parameters.AddWithValue("@Puesto", istrPuesto)
                    command.Parameters.AddWithValue("@Extension", istrNoExtension)
                    command.Parameters.AddWithValue("@Estacion", istrNoEstacion)
                    command.ExecuteNonQuery()
                    pgbProgreso.Value += 1
                    lblProgreso.Text = CStr(pgbProgreso.Value) & " de " & CStr(pgbProgreso.Maximum) & " registros."
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    DataGridView1.Rows.Add("tblFuncionarios", istrNoEmpleado, "ERROR", ex.Message)
                End Try
Sig:
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Importar DB")
        Finally
            command.Dispose()
            ' connection is still Nothing if pfAbrirConexionEx fails, which is why the dispose is
            ' guarded.
            If connection IsNot Nothing Then connection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds one lookup table from the distinct trimmed values of one source column. The table
    ''' and column names are built into the SQL text; only the value is passed as a parameter.
    ''' </summary>
    Private Sub lfCargarCatalogoSimple(ByVal pstrNomCat As String, ByVal pstrSourceTableName As String, ByVal pstrSourceFldName As String, ByVal pstrDestinationTableName As String, ByVal pstrDestinationFldName As String)
        Dim command As New SqlClient.SqlCommand, connection As SqlClient.SqlConnection, dset As DataSet
        Dim istrSQL As String, iIntCt As Integer
        Dim istrValor As String
        lblStatus.Text = "Creando Catalogo de " & pstrNomCat & "..."
        lblProgreso.Text = "Calculando..."
        System.Windows.Forms.Application.DoEvents()

        Try

            ' Creamos la consulta original apartir de los datos originales
            istrSQL = "SELECT DISTINCT "
            ' For bieF_Marca this builds "SELECT DISTINCT LTrim(RTrim(bieF_Marca)) AS bieF_Marca
            ' FROM tblBien". The alias keeps the original column name so the loop can read it back
            ' by name.
            istrSQL &= "LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & " "
            istrSQL &= " FROM " & pstrSourceTableName
            connection = pfAbrirConexionEx()
            connection.Open()
            Dim dataadapter As New SqlClient.SqlDataAdapter(istrSQL, connection)
            dset = New DataSet()
            dataadapter.Fill(dset, "Bien")

            ' Vaciamos la tabla destino
            command.Connection = connection
            ' The destination is emptied before the inserts, so each run replaces the catalog
            ' instead of adding to it.
            command.CommandText = "DELETE FROM " & pstrDestinationTableName & " "
            command.ExecuteNonQuery()

            'BARRA DE PROGRESO
            pgbProgreso.Minimum = 0
            pgbProgreso.Value = 0
            pgbProgreso.Maximum = dset.Tables(0).Rows.Count

            ' Añadimos registros
            For iIntCt = 0 To dset.Tables(0).Rows.Count - 1

                istrValor = Convert.ToString(dset.Tables(0).Rows(iIntCt)(pstrSourceFldName))
                istrSQL = "INSERT INTO " & pstrDestinationTableName & " ("
                istrSQL &= pstrDestinationFldName
                istrSQL &= ") VALUES ("
                istrSQL &= "@Valor"
                istrSQL &= ")"

                Try
                    command.CommandText = istrSQL
                    command.Parameters.Clear()
                    ' Values are stored in upper case. DISTINCT runs before upper-casing, so
                    ' values that differ only in case can each produce an insert of the same text.
                    command.Parameters.AddWithValue("@Valor", istrValor.ToUpper())
                    ' An empty value is not inserted, but it still advances the bar. So, unlike
                    ' the employee step, the bar reaches its maximum when no insert fails.
                    If istrValor <> "" Then command.ExecuteNonQuery()
                    pgbProgreso.Value += 1
                    lblProgreso.Text = CStr(pgbProgreso.Value) & " de " & CStr(pgbProgreso.Maximum) & " registros."
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    ' Grid columns are sheet, data, event and details, matching the headers set in
                    ' the Load handler.
                    DataGridView1.Rows.Add(pstrDestinationTableName, istrValor, "ERROR", ex.Message)
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Importar DB")
        Finally
            command.Dispose()
            If connection IsNot Nothing Then connection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the Spanish captions of the buttons and labels with English text.
    ''' </summary>
    Private Sub ing()
        cmdBuscarArchivo.Text = "Search Template"
        cmdImportar.Text = "Import"
        cmdLimpiarDB.Text = "Delete DB"

        Label1.Text = "Select Excel document:"
        Label7.Text = "Import Just Catalog, with actual Items Table"
    End Sub

    Private Sub frmImportarDB2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProgreso.Text = ""
        lblStatus.Text = ""
        ' Four log columns are needed because every Rows.Add call in this class passes four
        ' values.
        DataGridView1.ColumnCount = 4
        ' Set once the columns are there: Mono sizes the new row's missing cells otherwise.
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridView1.Columns(0).Name = "HOJA"
        DataGridView1.Columns(1).Name = "DATO"
        DataGridView1.Columns(2).Name = "EVENTO"
        DataGridView1.Columns(3).Name = "DETALLES"

        ' When isbienes is True, the buttons that clear the database, browse for a file or import
        ' catalogs are disabled, along with Button4 and Button5.
        If isbienes = True Then
            cmdLimpiarDB.Enabled = False
            cmdBuscarArchivo.Enabled = False
            lfImportarCatalogos.Enabled = False
            Button5.Enabled = False
            Button4.Enabled = False
        End If
    End Sub

    Private Sub sincronizararchivo()


    End Sub

End Class
