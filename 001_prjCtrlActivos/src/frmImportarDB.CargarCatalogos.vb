' Imports spreadsheet data and rebuilds lookup catalogs for the asset table on a Windows form.
' lfVerificaSiContinuar finds the data block under a CONSECUTIVO header in column B of an Excel
' sheet. It asks the user to confirm the row count, checks that count against a limit picked from
' a stored code, and primes the progress bar with the sheet's row range. lfCargarCatalogos
' rebuilds the staff catalog and then each single-column catalog from distinct values already in
' tblBien; each routine opens its own SQL Server connection, empties its destination table and
' reports through the shared progress bar and labels. lfLimpiarDB empties tblBien, the catalog
' tables and several others after two confirmations.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the header is found, the user answers Yes and the row count fits the
    ''' limit; on True the progress bar's range becomes the sheet rows of the data block.
    ''' </summary>
    Private Function lfVerificaSiContinuar(ByVal pxlSheet As Microsoft.Office.Interop.Excel.Worksheet) As Boolean
        Dim pintNumeroLicencia As Integer
        Dim pblnExito As Boolean = False
        Dim plngLimiteSup As Long
        Dim plngLimiteInf As Long
        Dim pintFinFor As Integer
        Dim pstrLiteral As String
        Dim pstrTipoLicencia As String
        Dim prngBuscar As Microsoft.Office.Interop.Excel.Range
        ' Searches column B down to row 65536 for the header cell; a Nothing result means the
        ' sheet lacks the expected layout.
        prngBuscar = pxlSheet.Range("B1", "B65536").Find("CONSECUTIVO", System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, Microsoft.Office.Interop.Excel.XlSearchDirection.xlNext, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value)

        If prngBuscar Is Nothing Then
            ' Message language comes from the stored user setting: "INGLES" selects English, and
            ' any other value, including the default, selects Spanish.
            If GetSetting("ControldeActivos", "General", "idioma", "ESPANOL") = "INGLES" Then
                MsgBox("This document hasn't a correct layout", MsgBoxStyle.Critical, "Importar DB")
            Else
                MsgBox("No es un archivo válido.", MsgBoxStyle.Critical, "Importar DB")
            End If
        Else
            ' Data starts on the row just below the header.
            plngLimiteInf = prngBuscar.Row + 1
            ' Searches for an empty value from the first data row down; the row before the match
            ' is taken as the last data row.
            prngBuscar = pxlSheet.Range("B" & plngLimiteInf, "B65536").Find("", System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, Microsoft.Office.Interop.Excel.XlSearchDirection.xlNext, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            plngLimiteSup = prngBuscar.Row - 1
            pstrTipoLicencia = GetSetting("ControldeActivos", "General", "NoActivos", "")
            pstrTipoLicencia = Mid(Trim(pstrTipoLicencia), 1, 5)
            ' Only the first five characters are kept by the previous line, so Mid from position 6
            ' is empty and Val yields 0; a code not listed in the Select Case therefore keeps a
            ' limit of 0.
            pintNumeroLicencia = Val(Mid(Trim(pstrTipoLicencia), 6, Len(Trim(pstrTipoLicencia))))
            ' Row count of the block. Example: header on row 3 gives LimiteInf 4, and a blank on
            ' row 10 gives LimiteSup 9, so 9 - (4 - 1) = 6 rows (4 through 9).
            pintFinFor = plngLimiteSup - (plngLimiteInf - 1)
            ' Maps each known five-character code to the largest row count it allows.
            Select Case pstrTipoLicencia
                Case "AF350" : pintNumeroLicencia = 350
                Case "AF600" : pintNumeroLicencia = 600
                Case "AFI1K" : pintNumeroLicencia = 1000
                Case "AFI5K" : pintNumeroLicencia = 1500
                Case "AF10K" : pintNumeroLicencia = 10000
                Case "AF20K" : pintNumeroLicencia = 20000
                Case "AF40K" : pintNumeroLicencia = 40000
                Case "ACFIN" : pintNumeroLicencia = 12345
            End Select

            If GetSetting("ControldeActivos", "General", "idioma", "ESPANOL") = "INGLES" Then
                pstrLiteral = "Number of items detected: " & plngLimiteSup - (plngLimiteInf - 1) & " in this file, continue with import?"
            Else
                pstrLiteral = "Se han detectado " & plngLimiteSup - (plngLimiteInf - 1) & " registros en el documento. ¿Desea continuar con la importación?"
            End If

            ' Any answer other than No continues, so only Yes proceeds with this Yes/No box.
            If MsgBox(pstrLiteral, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Importar DB") <> MsgBoxResult.No Then
                ' The "ACFIN" code bypasses the row-count limit entirely.
                If pstrTipoLicencia <> "ACFIN" Then
                    If pintFinFor > pintNumeroLicencia Then
                        MsgBox("Licencia error" & pintNumeroLicencia & "Tortebex-3000", MsgBoxStyle.Critical, "Tortebex-Track")
                        ' Exceeding the limit returns False before the progress bar is touched.
                        Return pblnExito
                    End If
                End If

                pblnExito = True
                ' The progress bar is scaled to sheet row numbers, not to a zero-based count, so
                ' callers advance it by row number.
                pgbProgreso.Minimum = plngLimiteInf
                pgbProgreso.Maximum = plngLimiteSup
                pgbProgreso.Value = plngLimiteInf
            End If
        End If

        Return pblnExito
    End Function

    ''' <summary>
    ''' Runs the staff catalog first, then each single-column catalog in turn, each reading one
    ''' tblBien column and writing one destination table, and finally resets the status display.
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
        lfCargarCatalogoSimple("Categoria de Equipo", "tblBien", "bieC_Codigo_Equipo", "tblCategEq", "CategEquipo")
        lfCargarCatalogoSimple("Tipo de Equipamiento", "tblBien", "bieF_TipoEqmto", "tblTipoEqpmto", "TipoEqmto")
        Terminado()
    End Sub

    ''' <summary>
    ''' Clears the progress display once all catalogs are rebuilt.
    ''' </summary>
    Public Sub Terminado()
        lblProgreso.Text = "Terminado"
        lblStatus.Text = "Terminado"
        pgbProgreso.Value = 0
    End Sub

    Private Sub lfLimpiarDB()
        ' Both confirmations default to No (DefaultButton2), so pressing Enter on either one
        ' cancels the wipe.
        If MsgBox("¿Está seguro de que desea limpiar completamente la base de datos? Esta acción es irreparable.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Limpiar Base de Datos") = MsgBoxResult.No Then Exit Sub
        If MsgBox("Se dispone a limpiar la base de datos. ¿Está seguro de que desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Limpiar Base de Datos") = MsgBoxResult.No Then Exit Sub

        ' Marquee style shows activity without a known step count while the deletes run.
        pgbProgreso.Style = ProgressBarStyle.Marquee
        Dim myConn As SqlConnection
        Dim mySqlCmd As New SqlCommand

        myConn = pfAbrirConexionEx()
        myConn.Open()
        mySqlCmd.Connection = myConn
        ' Every delete below shares this command and its two-minute timeout.
        mySqlCmd.CommandTimeout = 120 '2 minutes
        Try

        ' tblBien is emptied first, ahead of the catalog tables it takes its values from.
        pfExecQuery("DELETE FROM tblBien", mySqlCmd)
        pfExecQuery("DELETE FROM tblFuncionarios", mySqlCmd)
        pfExecQuery("DELETE FROM tblPuesto", mySqlCmd)
        pfExecQuery("DELETE FROM tblArea", mySqlCmd)
        pfExecQuery("DELETE FROM tblEmpresa", mySqlCmd)
        pfExecQuery("DELETE FROM tblUbicacion", mySqlCmd)
        pfExecQuery("DELETE FROM tblMarca", mySqlCmd)
        pfExecQuery("DELETE FROM tblEdoConserv", mySqlCmd)
        pfExecQuery("DELETE FROM tblTipoUsuario", mySqlCmd)
        pfExecQuery("DELETE FROM tblTipoConcil", mySqlCmd)
        pfExecQuery("DELETE FROM tblTipoDep", mySqlCmd)
        pfExecQuery("DELETE FROM tblStatusActivo", mySqlCmd)
        pfExecQuery("DELETE FROM tblStatusBaja", mySqlCmd)
        pfExecQuery("DELETE FROM tblClaveRegion", mySqlCmd)
        pfExecQuery("DELETE FROM tblClaseActivo", mySqlCmd)
        pfExecQuery("DELETE FROM tblUsuarios", mySqlCmd)

        pfExecQuery("DELETE FROM tblRegistro", mySqlCmd)

        pfExecQuery("DELETE FROM tblCategEq", mySqlCmd)
        pfExecQuery("DELETE FROM tblTipoEqpmto", mySqlCmd)
        Finally
            ' The connection is closed even when a delete throws; the exception then propagates,
            ' leaving the marquee style set and skipping the success message.
            myConn.Close()
        End Try

        pgbProgreso.Style = ProgressBarStyle.Blocks
        MsgBox("Se ha limpiado la base de datos.", MsgBoxStyle.Information, "Limpiar Base de Datos")
    End Sub

    ''' <summary>
    ''' Rebuilds tblFuncionarios from the distinct trimmed employee columns of tblBien, keeping one
    ''' row per employee number and name.
    ''' </summary>
    Private Sub lfCargarFuncionarios()
        Dim mySqlCmd As New SqlCommand

        Dim strQuery As String
        Dim intRow As Integer
        Dim strNoEmpleado As String
        Dim strNombreUsuario As String

        Dim strPrevNoEmplado As String = ""
        Dim strPrevNombreUsuario As String = ""
        Dim myConn As SqlConnection = Nothing

        lblStatus.Text = "Creando Catalogo de Funcionarios..."
        lblProgreso.Text = "Calculando..."

        Try
            strQuery = "SELECT DISTINCT "
            strQuery &= "LTrim(RTrim(bieF_No_Empleado)) AS bieF_No_Empleado "
            strQuery &= ", LTrim(RTrim(bieF_Nombre_Usuario)) AS bieF_Nombre_Usuario"
            strQuery &= ", LTrim(RTrim(bieF_Puesto)) AS bieF_Puesto"
            strQuery &= ", LTrim(RTrim(bieF_No_Extension)) AS bieF_No_Extension"
            strQuery &= ", LTrim(RTrim(bieF_No_Estacion)) AS bieF_No_Estacion"
            strQuery &= " FROM tblBien"
            ' Ordering by employee number puts rows for the same employee next to each other,
            ' which the duplicate check in the loop relies on.
            strQuery &= " ORDER By bieF_No_Empleado ASC"

            myConn = pfAbrirConexionEx()
            myConn.Open()
            Dim objAdapter As New SqlDataAdapter(strQuery, myConn)
            Dim objDataSet As New DataSet
            objAdapter.Fill(objDataSet, "Bien")

            mySqlCmd.Connection = myConn
            mySqlCmd.CommandText = "DELETE FROM tblFuncionarios"
            ' The destination is emptied before any insert, so a run that fails midway leaves a
            ' partial catalog.
            mySqlCmd.ExecuteNonQuery()
            Dim strPuesto, strExtension, strEstacion As String

            pgbProgreso.Minimum = 0
            pgbProgreso.Value = 0
            ' The maximum is the number of distinct rows, but the bar only advances on inserted
            ' rows, so it can stop short of the maximum.
            pgbProgreso.Maximum = objDataSet.Tables(0).Rows.Count
            For intRow = 0 To objDataSet.Tables(0).Rows.Count - 1 Step 1
                strNoEmpleado = objDataSet.Tables(0).Rows(intRow).Item("bieF_No_Empleado").ToString()
                strNombreUsuario = objDataSet.Tables(0).Rows(intRow).Item("bieF_Nombre_Usuario").ToString()
                strPuesto = objDataSet.Tables(0).Rows(intRow).Item("bieF_Puesto").ToString()
                strExtension = objDataSet.Tables(0).Rows(intRow).Item("bieF_No_Extension").ToString()
                strEstacion = objDataSet.Tables(0).Rows(intRow).Item("bieF_No_Estacion").ToString()

                ' Rows with both number and name blank are skipped; a row equal to the previous
                ' inserted row in number and name is also skipped, even if its position, extension
                ' or station differ.
                If strNoEmpleado = "" And strNombreUsuario = "" Then
                ElseIf strPrevNoEmplado = strNoEmpleado And strPrevNombreUsuario = strNombreUsuario Then
                Else
                    strPrevNoEmplado = strNoEmpleado
                    strPrevNombreUsuario = strNombreUsuario

                    strQuery = "INSERT INTO tblFuncionarios ("
                    strQuery &= "funId"
                    strQuery &= ", funNo_Empleado"
                    strQuery &= ", funNombre_Usuario"
                    strQuery &= ", funPuesto"
                    strQuery &= ", funExtension"
                    strQuery &= ", funEstacion"
                    strQuery &= ") VALUES ("

                    ' funId is the row position plus one, so ids follow the result order and leave
                    ' gaps for skipped rows. Example: if rows 0 and 1 share an employee, row 0
                    ' gets id 1, row 1 is skipped, and row 2 gets id 3.
                    strQuery &= CStr(intRow + 1) & ""
                    strQuery &= ", @NoEmpleado"
                    strQuery &= ", @NombreUsuario"
                    strQuery &= ", @Puesto"
                    strQuery &= ", @Extension"
                    strQuery &= ", @Estacion"
                    strQuery &= ")"

                    Try
                        mySqlCmd.CommandText = strQuery
                        mySqlCmd.Parameters.Clear()
                        mySqlCmd.Parameters.AddWithValue("@NoEmpleado", strNoEmpleado)
                        mySqlCmd.Parameters.AddWithValue("@NombreUsuario", strNombreUsuario)
                        mySqlCmd.Parameters.AddWithValue("@Puesto", strPuesto)
                        mySqlCmd.Parameters.AddWithValue("@Extension", strExtension)
                        mySqlCmd.Parameters.AddWithValue("@Estacion", strEstacion)
                        ' A failing insert is swallowed by the inner Catch; that row is lost and
                        ' the progress bar does not advance for it.
                        mySqlCmd.ExecuteNonQuery()
                        pgbProgreso.Value += 1
                        lblProgreso.Text = CStr(pgbProgreso.Value) & " de " & CStr(pgbProgreso.Maximum) & " registros."
                        Application.DoEvents()
                    Catch Ex As Exception
                    End Try
                End If
            Next intRow
        Catch Ex As Exception

        Finally
            ' Errors from the query, the delete or the loop end the routine silently; the
            ' connection is still closed here.
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub

    Private Sub lfCargarCatalogoSimple(ByVal pstrNomCat As String, ByVal pstrSourceTableName As String, ByVal pstrSourceFldName As String, ByVal pstrDestinationTableName As String, ByVal pstrDestinationFldName As String)
        Dim intRow As Integer
        Dim strValor As String
        Dim mySqlCmd As New SqlCommand

        lblStatus.Text = "Creando Catalogo de " & pstrNomCat & "..."
        lblProgreso.Text = "Calculando..."
        Application.DoEvents()

        Dim strQuery As String
        Dim myConn As SqlConnection = Nothing

        Try
            strQuery = "SELECT DISTINCT "
            ' The trimmed column keeps its original name as alias, so the loop can read it back
            ' through pstrSourceFldName.
            strQuery &= "LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & " "
            strQuery &= " FROM " & pstrSourceTableName

            myConn = pfAbrirConexionEx()
            myConn.Open()
            Dim objAdapter As New SqlDataAdapter(strQuery, myConn)
            Dim objDataSet As New DataSet
            objAdapter.Fill(objDataSet, "Bien")

            mySqlCmd.Connection = myConn
            ' The destination catalog is emptied before reinserting, so every run replaces it
            ' fully.
            mySqlCmd.CommandText = "DELETE FROM " & pstrDestinationTableName & " "
            mySqlCmd.ExecuteNonQuery()

            pgbProgreso.Minimum = 0
            pgbProgreso.Value = 0
            pgbProgreso.Maximum = objDataSet.Tables(0).Rows.Count
            For intRow = 0 To objDataSet.Tables(0).Rows.Count - 1 Step 1
                strValor = objDataSet.Tables(0).Rows(intRow).Item(pstrSourceFldName).ToString()

                strQuery = "INSERT INTO " & pstrDestinationTableName & " ("
                strQuery &= pstrDestinationFldName & ""
                strQuery &= ") VALUES ("
                strQuery &= "@Valor"
                strQuery &= ")"

                Try
                    mySqlCmd.CommandText = strQuery
                    mySqlCmd.Parameters.Clear()
                    ' Values are stored upper-cased; empty values are skipped on the next line,
                    ' yet the progress bar still advances for them.
                    mySqlCmd.Parameters.AddWithValue("@Valor", strValor.ToUpper)
                    If strValor <> "" Then mySqlCmd.ExecuteNonQuery()
                    pgbProgreso.Value += 1
                    lblProgreso.Text = CStr(pgbProgreso.Value) & " de " & CStr(pgbProgreso.Maximum) & " registros."
                    Application.DoEvents()
                Catch Ex As Exception
                End Try
            Next intRow

        Catch Ex As Exception

        Finally
            If myConn IsNot Nothing Then myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Swaps the form's button and label captions to English.
    ''' </summary>
    Private Sub ing()
        cmdBuscarArchivo.Text = "Search Template"
        cmdImportar.Text = "Import"
        cmdLimpiarDB.Text = "Delete DB"

        Label5.Text = "Delete all Dat base"
        Label1.Text = "Select Excel document:"
        Label7.Text = "Import Just Catalog, with actual Items Table"
    End Sub

    Private Sub frmImportarDB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblProgreso.Text = ""
        lblStatus.Text = ""

        ' Creates the four columns of the results grid by setting the count, then names them.
        DataGridView1.ColumnCount = 4
        ' Set once the columns are there: Mono sizes the new row's missing cells otherwise.
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridView1.Columns(0).Name = "HOJA"
        DataGridView1.Columns(1).Name = "DATO"
        DataGridView1.Columns(2).Name = "EVENTO"
        DataGridView1.Columns(3).Name = "DETALLES"
        ' When isbienes is True, the clear, search and import controls and two more buttons are
        ' disabled.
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
