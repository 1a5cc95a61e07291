Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports OpenNETCF.WindowsCE
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports the first worksheet of an Excel workbook into the tblBien table on SQL Server, one
    ''' sheet row per record, reading rows through Excel interop in blocks of up to 1000. After
    ''' lfVerificaSiContinuar accepts the sheet, the user chooses one of three actions. Yes wipes
    ''' the table and inserts every row, No updates rows that match on bieC_Cons_Original and
    ''' inserts the ones not found, and Cancel stops. pgbProgreso also serves as the row cursor: its
    ''' Minimum and Maximum are read as the first and last sheet rows, and its Value advances once
    ''' per row. The thread culture is switched to en-US for the whole run and restored in Finally.
    ''' </summary>
    Private Sub lfImportar(ByVal pstrRuta As String)
        Dim plngY As Long
        ' Last sheet row to read, copied from the progress bar's Maximum on the first pass of a
        ' row loop.
        Dim plngProgMax As Long
        ' Offset from a block's first row to its last row; 999 for a full block of 1000 rows and
        ' smaller for the final block.
        Dim plngMultiploMax As Long
        Dim plngCorrectos As Long
        Dim pintY As Integer
        ' Holds one block of the sheet as returned by Range.Value, indexed as (row within the
        ' block, column counted from B).
        Dim pvarValor As Object(,)

        Dim pobjExcel As Excel.Application
        Dim pobjLibro As Excel.Workbook
        Dim pobjHoja As Excel.Worksheet


        'Inicializa Excel
        Dim pobjCultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Excel interop calls and the CDate and CStr conversions below all run under this culture.
        ' With en-US the fallback text "01-01-1900" parses as month-day-year, and numbers written
        ' into the SQL text keep a period as decimal separator. The saved culture is put back in
        ' the Finally block on every exit.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("en-US")
        Try


        ' Starts a separate Excel instance. The Cancel path, the delete-failure path and the
        ' normal end each close the workbook without saving and call Quit on it.
        pobjExcel = New Excel.Application

        'Abre Libro y verifica que Exista
        pobjLibro = pobjExcel.Workbooks.Open(pstrRuta)
        ' Worksheets is 1-based, so this is the first sheet of the workbook; no other sheet is
        ' read.
        pobjHoja = pobjLibro.Worksheets(1)

        ' Stays Nothing when lfVerificaSiContinuar rejects the sheet, which is why the final close
        ' checks for Nothing.
        Dim pcnConn As SqlConnection

        ' Everything up to the completion message runs only when the sheet passes this check.
        ' Otherwise control drops straight to closing the workbook and Excel.
        If lfVerificaSiContinuar(pobjHoja) Then

        ' A single command object is reused for the DELETE and for every row's UPDATE and INSERT,
        ' so its text, parameters and timeout carry over from one use to the next.
        Dim pcmdTmp As New SqlClient.SqlCommand
        Dim pstrTmp As String

        Dim pintRes As Integer

        pstrTmp = ""

        ' Open is called right after, so pfAbrirConexionEx has to return a connection that is not
        ' yet open. The connection stays open for the whole import.
        pcnConn = pfAbrirConexionEx()
        pcnConn.Open()

        pcmdTmp.CommandType = CommandType.Text
        pcmdTmp.Connection = pcnConn

        ' Zero marks the first pass of whichever row loop runs first. In the Yes case it is still
        ' zero when the insert loop starts, so that loop seeds its cursor from the progress bar.
        plngY = 0

        ' YesNoCancel returns one of three results. Yes clears tblBien and inserts every row. No
        ' updates matching rows and inserts the rest. Cancel releases everything and leaves the
        ' table untouched.
        pintRes = MessageBox.Show("Sustituir la base de datos con la importación. " +
           vbCrLf + "Preciona NO para actualizar los datos existentes", "Sustituir",
           MessageBoxButtons.YesNoCancel)
        ' Releases the connection, closes the workbook without saving and quits Excel before
        ' returning; Finally still restores the culture.
        If pintRes = System.Windows.Forms.DialogResult.Cancel Then
            pcnConn.Close()
            Call pobjLibro.Close(False)
            Call pobjExcel.Quit()
            Exit Sub
        End If


        If pintRes = System.Windows.Forms.DialogResult.No Then
            Do
            ' On the first pass the cursor starts at the bar's Minimum and the last row is taken
            ' from its Maximum. Later passes resume at the bar's Value, which has advanced once
            ' per processed row. The bar's range must therefore already hold the first and last
            ' data rows before this runs.
            If plngY = 0 Then
                plngY = pgbProgreso.Minimum
                plngProgMax = pgbProgreso.Maximum
                pgbProgreso.Value = plngY
                plngCorrectos = 0
            Else
                plngY = pgbProgreso.Value
            End If
            plngMultiploMax = 999

            ' Cuts the last block so it ends exactly on the last row. Example with Minimum 2 and
            ' Maximum 2500: blocks cover rows 2-1001, then 1002-2001. Next, Y=2002 gives
            ' 2002+999=3001, which is past 2500, so the offset becomes 498 and the block is rows
            ' 2002-2500 (499 rows).
            If plngProgMax < plngY + plngMultiploMax Then plngMultiploMax = plngProgMax - plngY

            ' Reads columns B through BK of the whole block in one interop call. Value returns a
            ' 1-based two-dimensional array, so column index n is sheet column n+1 (index 1 is B,
            ' index 49 is AX).
            pvarValor = pobjHoja.Range("B" & plngY, "BK" & plngY + plngMultiploMax).Value

            Dim pintLong As Integer
            ' UBound without a dimension argument gives the first dimension, which is the number
            ' of rows in the block.
            pintLong = UBound(pvarValor)

            For pintY = 1 To pintLong
                ' Each row has its own Try, so a failing row shows its error and the loop carries
                ' on with the next row instead of ending the import.
                Try
                    plngCorrectos = plngCorrectos + 1
                    ' Builds the UPDATE as literal text. Text cells are cut with Mid to a fixed
                    ' width and quoted, numeric cells go through Val, and date cells fall back to
                    ' 01-01-1900 when IsDate rejects them. Mid(s, 1, 10) keeps the first 10
                    ' characters, and a shorter string is kept whole.
                    pstrTmp = "UPDATE tblBien SET bieC_Cons_Original='" + Mid(pfVerifStr(pvarValor(pintY, 1)), 1, 10) + "' " +
                    ",bieC_Cia='" + CStr(Val(pvarValor(pintY, 2))) + "' " +
                    ", bieC_No_Activo_SOLOMON='" + Mid(pfVerifStr(pvarValor(pintY, 3)), 1, 15) + "' " +
                    ",bieC_Fecha_Adquisicion=" +
    pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 4)), pvarValor(pintY, 4), "01-01-1900"))) + ""
                    pstrTmp = pstrTmp + ", bieC_CentroCostos='" +
    Mid(pfVerifStr(pvarValor(pintY, 5)), 1, 25) + "' " +
                    ",bieC_Codigo_Equipo='" +
    Mid(pfVerifStr(pvarValor(pintY, 6)), 1, 50) + "'" +
                    ",bieC_Serie='" + Mid(pfVerifStr(pvarValor(pintY, 7)), 1, 25) + "'" +
                    ", bieC_Status_Baja='" + Mid(pfVerifStr(pvarValor(pintY, 8)), 1, 2) + "'" +
                    ", bieC_Fecha_Baja=" +
    pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 9)), pvarValor(pintY, 9), "01-01-1900")))
                    ' bieC_Meses_de_Vida goes in unquoted through Val, which reads only leading
                    ' digits: text such as "36 meses" gives 36, and text with no leading digits
                    ' gives 0.
                    pstrTmp = pstrTmp + ", bieC_Factura='" +
    Mid(pfVerifStr(pvarValor(pintY, 10)), 1, 15) + "'" +
    ", bieC_Meses_de_Vida=" + CStr(Val(pvarValor(pintY, 11))) + "" +
    ", bieC_Status_Activo='" + Mid(pfVerifStr(pvarValor(pintY, 12)), 1, 2) + "'" +
    ", bieC_Tipo_Dep='" + Mid(pfVerifStr(pvarValor(pintY, 13)), 1, 2) + "'" +
    ", bieC_Fecha_Inicio_Dep=" +
    pfFechaSQL(
     CDate(IIf(IsDate(pvarValor(pintY, 14)), pvarValor(pintY, 14), "01-01-1900")))
                    ' These numeric columns are formatted by CStr under the en-US culture set
                    ' above, so a value of 1234.5 is written as 1234.5 and never with a decimal
                    ' comma that would split the SQL list.
                    pstrTmp = pstrTmp + ", bieC_Porc_Dep=" + CStr(Val(pvarValor(pintY, 15))) + "" +
    ", bieC_Clase_Activo=" + CStr(Val(pvarValor(pintY, 16))) + "" +
    ", bieC_MOI=" + CStr(Val(pvarValor(pintY, 17))) + "" +
    ", bieC_Dep_Mens=" + CStr(Val(pvarValor(pintY, 18))) + "" +
    ", bieC_Dep_Anual=" + CStr(Val(pvarValor(pintY, 19))) + ""
                    pstrTmp = pstrTmp + ", bieC_Dep_Acumulada=" + CStr(Val(pvarValor(pintY, 20))) + "" +
    ", bieC_Valor_Libros=" + CStr(Val(pvarValor(pintY, 21))) + "" +
    ", bieCN_Tipo_Concil=" + CStr(Val(pvarValor(pintY, 22))) + "" +
    ", bieF_Cons=" + CStr(Val(pvarValor(pintY, 23))) + "" +
    ", bieF_Fecha_Inventario=" +
    pfFechaSQL(CDate(
     IIf(IsDate(pvarValor(pintY, 24)), pvarValor(pintY, 24), "01-01-1900"))) +
    ""
                    pstrTmp = pstrTmp + ", bieF_Nombre_Usuario='" +
    Mid(pfVerifStr(pvarValor(pintY, 25)), 1, 100) + "'" +
    ", bieF_Puesto='" + Mid(pfVerifStr(pvarValor(pintY, 26)), 1, 100) + "'" +
    ", bieF_Area='" + Mid(pfVerifStr(pvarValor(pintY, 27)), 1, 100) + "'" +
    ", bieF_Empresa='" + Mid(pfVerifStr(pvarValor(pintY, 28)), 1, 50) + "'" +
    ", bieF_Ubicacion='" + Mid(pfVerifStr(pvarValor(pintY, 29)), 1, 100) + "'" +
    ", bieF_Clave_Region='" + Mid(pfVerifStr(pvarValor(pintY, 30)), 1, 50) + "'"
                    ' bieF_No_Edificio is built from Val but wrapped in quotes, so a cell reading
                    ' 12B is stored as '12'.
                    pstrTmp = pstrTmp + ", bieF_No_Edificio='" + CStr(Val(pvarValor(pintY, 31))) + "'" +
    ", bieF_Piso='" + Mid(pfVerifStr(pvarValor(pintY, 32)), 1, 10) + "'" +
    ", bieF_Centro_Costos='" + Mid(pfVerifStr(pvarValor(pintY, 33)), 1, 10) + "'" +
    ", bieF_No_Empleado='" + Mid(pfVerifStr(pvarValor(pintY, 34)), 1, 10) + "'" +
    ", bieF_No_Extension='" + Mid(pfVerifStr(pvarValor(pintY, 35)), 1, 25) + "'"
                    pstrTmp = pstrTmp + ", bieF_No_Estacion='" + Mid(pfVerifStr(pvarValor(pintY, 36)), 1, 40) + "'" +
    ", bieF_Placa_Anterior='" + Mid(pfVerifStr(pvarValor(pintY, 37)), 1, 20) + "'" +
    ", bieF_Etiq_Provisional='" + Mid(pfVerifStr(pvarValor(pintY, 38)), 1, 12) + "'" +
    ", bieF_Tag='" + Mid(pfVerifStr(pvarValor(pintY, 39)), 1, 15) + "'" +
    ", bieF_Descripcion='" + Mid(pfVerifStr(pvarValor(pintY, 40)), 1, 250) + "'"
                    pstrTmp = pstrTmp + ", bieF_Marca='" + Mid(pfVerifStr(pvarValor(pintY, 41)), 1, 50) + "'" +
    ", bieF_Modelo='" + Mid(pfVerifStr(pvarValor(pintY, 42)), 1, 50) + "'" +
    ", bieF_Estado_Conserv='" + Mid(pfVerifStr(pvarValor(pintY, 43)), 1, 12) + "'" +
    ", bieF_Tipo_Usuario='" + Mid(pfVerifStr(pvarValor(pintY, 44)), 1, 15) + "'" +
    ", bieF_Observ='" + Mid(pfVerifStr(pvarValor(pintY, 45)), 1, 150) + "'"
                    ' bieF_Restringido is always set to 'False' and never read from the sheet. The
                    ' guarantee dates in columns 48 and 49 use the same 01-01-1900 fallback as the
                    ' other dates.
                    pstrTmp = pstrTmp + ", bieF_No_Folio_Resguardo='" + Mid(pfVerifStr(pvarValor(pintY, 46)), 1, 10) +
                   "'" +
                   ", bieF_Restringido='False'" +
                   ", bieF_TipoEqmto='" + Mid(pfVerifStr(pvarValor(pintY, 47)), 1, 50) + "'" +
                   ", bieC_IniGtia=" +
                   pfFechaSQL(CDate(
     IIf(IsDate(pvarValor(pintY, 48)), pvarValor(pintY, 48), "01-01-1900"))) + "" +
                   ", bieC_FinGtia=" +
    pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 49)), pvarValor(pintY, 49), "01-01-1900")))
                    ' bieC_Fecha1 and bieC_Fecha2 take the time of the import, and the spare Var,
                    ' bigint and Num columns are reset to empty strings and zeros on every update.
                    pstrTmp = pstrTmp + ", bieC_Fecha1=" + pfFechaSQL(Now) + "" +
                        ", bieC_Fecha2=" + pfFechaSQL(Now) + "" +
                        ", bieC_Var1='', bieC_Var2='', bieC_bigint1=0, bieC_bigint2=0"
                    ' Only the key travels as a parameter. Every other value is spliced into the
                    ' text, so each fragment above has to carry its own quotes and leading comma.
                    pstrTmp = pstrTmp + ", bieC_Num1=0, bieC_Num2=0 WHERE bieC_Cons_Original=@p0"

                    ' Index 54 is sheet column BC; it is used only as the label for the row being
                    ' processed.
                    lblStatus.Text = "Actualizando Registros... " + vbCrLf + "(" + pfVerifStr(pvarValor(pintY, 54)) + ")"

                    pcmdTmp.CommandText = pstrTmp
                    ' Clear is needed because the same command is reused for every row; adding @p0
                    ' again without it would leave two parameters with the same name. The key is
                    ' cut to 10 characters, the same as in the SET clause, so the lookup compares
                    ' against what gets stored.
                    pcmdTmp.Parameters.Clear()
                    pcmdTmp.Parameters.AddWithValue("@p0", Mid(pfVerifStr(pvarValor(pintY, 1)), 1, 10))
                    ' ExecuteNonQuery returns the number of rows changed, and zero means no row
                    ' has this bieC_Cons_Original, so the row is inserted instead. For example, a
                    ' key "A-17" not yet in tblBien gives 0 and takes the INSERT branch. A key
                    ' with several matches updates all of them and inserts nothing.
                    If CDbl(CStr(pcmdTmp.ExecuteNonQuery)) = 0 Then
                        ' The column list and the VALUES list below are matched only by position.
                        ' A column added, removed or moved in one list must change at the same
                        ' place in the other.
                        pstrTmp = "INSERT INTO tblBien ("
                        pstrTmp = pstrTmp + " bieC_Cons_Original"
                        pstrTmp = pstrTmp + ", bieC_Cia"
                        pstrTmp = pstrTmp + ", bieC_No_Activo_SOLOMON"
                        pstrTmp = pstrTmp + ", bieC_Fecha_Adquisicion"
                        pstrTmp = pstrTmp + ", bieC_CentroCostos"
                        pstrTmp = pstrTmp + ", bieC_Codigo_Equipo"
                        pstrTmp = pstrTmp + ", bieC_Serie"
                        pstrTmp = pstrTmp + ", bieC_Status_Baja"
                        pstrTmp = pstrTmp + ", bieC_Fecha_Baja"
                        pstrTmp = pstrTmp + ", bieC_Factura"
                        pstrTmp = pstrTmp + ", bieC_Meses_de_Vida"
                        pstrTmp = pstrTmp + ", bieC_Status_Activo"
                        pstrTmp = pstrTmp + ", bieC_Tipo_Dep"
                        pstrTmp = pstrTmp + ", bieC_Fecha_Inicio_Dep"
                        pstrTmp = pstrTmp + ", bieC_Porc_Dep"
                        pstrTmp = pstrTmp + ", bieC_Clase_Activo"
                        pstrTmp = pstrTmp + ", bieC_MOI"
                        pstrTmp = pstrTmp + ", bieC_Dep_Mens"
                        pstrTmp = pstrTmp + ", bieC_Dep_Anual"
                        pstrTmp = pstrTmp + ", bieC_Dep_Acumulada"
                        pstrTmp = pstrTmp + ", bieC_Valor_Libros"
                        pstrTmp = pstrTmp + ", bieCN_Tipo_Concil"
                        pstrTmp = pstrTmp + ", bieF_Cons"
                        pstrTmp = pstrTmp + ", bieF_Fecha_Inventario"
                        pstrTmp = pstrTmp + ", bieF_Nombre_Usuario"
                        pstrTmp = pstrTmp + ", bieF_Puesto"
                        pstrTmp = pstrTmp + ", bieF_Area"
                        pstrTmp = pstrTmp + ", bieF_Empresa"
                        pstrTmp = pstrTmp + ", bieF_Ubicacion"
                        pstrTmp = pstrTmp + ", bieF_Clave_Region"
                        pstrTmp = pstrTmp + ", bieF_No_Edificio"
                        pstrTmp = pstrTmp + ", bieF_Piso"
                        pstrTmp = pstrTmp + ", bieF_Centro_Costos"
                        pstrTmp = pstrTmp + ", bieF_No_Empleado"
                        pstrTmp = pstrTmp + ", bieF_No_Extension"
                        pstrTmp = pstrTmp + ", bieF_No_Estacion"
                        pstrTmp = pstrTmp + ", bieF_Placa_Anterior"
                        pstrTmp = pstrTmp + ", bieF_Etiq_Provisional"
                        pstrTmp = pstrTmp + ", bieF_Tag"
                        pstrTmp = pstrTmp + ", bieF_Descripcion"
                        pstrTmp = pstrTmp + ", bieF_Marca"
                        pstrTmp = pstrTmp + ", bieF_Modelo"
                        pstrTmp = pstrTmp + ", bieF_Estado_Conserv"
                        pstrTmp = pstrTmp + ", bieF_Tipo_Usuario"
                        pstrTmp = pstrTmp + ", bieF_Observ"
                        pstrTmp = pstrTmp + ", bieF_No_Folio_Resguardo"
                        pstrTmp = pstrTmp + ", bieF_Restringido"
                        pstrTmp = pstrTmp + ", bieF_TipoEqmto"
                        pstrTmp = pstrTmp + ", bieC_IniGtia"
                        pstrTmp = pstrTmp + ", bieC_FinGtia"
                        pstrTmp = pstrTmp + ", bieC_Fecha1"
                        pstrTmp = pstrTmp + ", bieC_Fecha2"
                        pstrTmp = pstrTmp + ", bieC_Var1"
                        pstrTmp = pstrTmp + ", bieC_Var2"
                        pstrTmp = pstrTmp + ", bieC_bigint1"
                        pstrTmp = pstrTmp + ", bieC_bigint2"
                        pstrTmp = pstrTmp + ", bieC_Num1"
                        pstrTmp = pstrTmp + ", bieC_Num2"
                        pstrTmp = pstrTmp + ") VALUES ("

                        ' VALUES start here in column-list order. The text widths and the
                        ' 01-01-1900 date fallbacks repeat those of the UPDATE, so a row is stored
                        ' the same way whichever branch writes it.
                        pstrTmp = pstrTmp + " '" + Mid(pfVerifStr(pvarValor(pintY, 1)), 1, 10) + "'"
                        ' bieC_Cia is written here as a bare number, where the UPDATE wraps the
                        ' same Val result in quotes.
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 2)))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 3)), 1, 15) + "'"
                        pstrTmp = pstrTmp + ", " +
                           pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 4)),
                                                 pvarValor(pintY, 4), "01-01-1900")))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 5)), 1, 25) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 6)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 7)), 1, 25) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 8)), 1, 2) + "'"
                        pstrTmp = pstrTmp + ", " +
                           pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 9)),
                                                 pvarValor(pintY, 9), "01-01-1900")))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 10)), 1, 15) + "'"
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 11)))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 12)), 1, 2) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 13)), 1, 2) + "'"
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 14)),
                                                                       pvarValor(pintY, 14), "01-01-1900")))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 15)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 16)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 17)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 18)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 19)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 20)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 21)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 22)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 23)))
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 24)),
                                                                       pvarValor(pintY, 24), "01-01-1900")))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 25)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 26)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 27)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 28)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 29)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 30)), 1, 50) + "'"
                        ' In this branch bieF_No_Edificio goes in unquoted, as the bare number
                        ' from Val.
                        pstrTmp = pstrTmp + ", " +
                           CStr(Val(pvarValor(pintY, 31)))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 32)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 33)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 34)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 35)), 1, 25) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 36)), 1, 40) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 37)), 1, 20) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 38)), 1, 12) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 39)), 1, 15) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 40)), 1, 250) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 41)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 42)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 43)), 1, 12) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 44)), 1, 15) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 45)), 1, 150) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 46)), 1, 10) + "'"
                        ' bieF_Restringido is fixed to 'False' here as well.
                        pstrTmp = pstrTmp + ", '" + "False" + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 47)), 1, 50) + "'"

                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 48)),
                                                                       pvarValor(pintY, 48), "01-01-1900")))
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 49)),
                                                                       pvarValor(pintY, 49), "01-01-1900")))
                        ' Both audit dates take the current time, matching the UPDATE.
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(Now)
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(Now)
                        ' These six literals fill bieC_Var1, bieC_Var2, bieC_bigint1,
                        ' bieC_bigint2, bieC_Num1 and bieC_Num2, in that order.
                        pstrTmp = pstrTmp + ", '','',0,0,0,0 "


                        pstrTmp = pstrTmp + ")"

                        lblStatus.Text = "Insertando Registros... " + vbCrLf + "(" + pfVerifStr(pvarValor(pintY, 54)) + ")"

                        pcmdTmp.CommandText = pstrTmp
                        pcmdTmp.ExecuteNonQuery()
                    End If

                    ' Shows the 1-based position of the row within the range. With Minimum 2,
                    ' Maximum 2500 and Value 2, the label reads "1 de 2499 registros." The label
                    ' is built before the increment below, so it names the row just processed.
                    lblProgreso.Text = CStr(pgbProgreso.Value - (pgbProgreso.Minimum - 1)) + " de " +
                                       CStr(pgbProgreso.Maximum - (pgbProgreso.Minimum - 1)) +
                                       " registros."
                    ' Lets the form repaint the labels and the progress bar during a loop that
                    ' runs entirely on the UI thread. Any other queued UI events are also handled
                    ' at this point.
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' The increment has its own Try so it runs even after a failed row. On the last
                ' row it would go past Maximum; the ProgressBar rejects that with an exception,
                ' which is swallowed here and leaves Value at Maximum.
                Try
                    pgbProgreso.Value += 1
                Catch ex As Exception
                End Try
            Next
            ' The chunk's end decides, as the bar reaches the last row one row early with 1001 rows.
            Loop While plngY + plngMultiploMax < plngProgMax
        ElseIf pintRes = System.Windows.Forms.DialogResult.Yes Then


            ' Yes path: empties tblBien before the insert-only loop. If this fails, the import
            ' stops before any row is inserted.
            Try
                pcmdTmp.CommandText = "DELETE FROM tblBien"
                ' The whole-table DELETE gets 120 seconds. The timeout is then set back to 30 for
                ' the per-row commands that follow on the same object.
                pcmdTmp.CommandTimeout = 120
                pcmdTmp.ExecuteNonQuery()
                pcmdTmp.CommandTimeout = 30
            Catch ex As Exception
                ' Shows the error, releases the connection, the workbook and Excel, and returns;
                ' Finally then restores the culture.
                MsgBox("Error " + ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Tortebex-Track")
                pcnConn.Close()
                Call pobjLibro.Close(False)
                Call pobjExcel.Quit()
                Exit Sub
            End Try

        Else
            Exit Sub
        End If

        ' Runs for Yes, and for No only when the update pass left the bar short of its Maximum.
        ' After a complete No pass the bar stands at Maximum because of the swallowed overflow, so
        ' this loop is skipped. In the No case plngY is already non-zero, so the loop resumes from
        ' the bar's Value instead of restarting at Minimum.
        If pintRes = System.Windows.Forms.DialogResult.Yes OrElse pgbProgreso.Value <> plngProgMax Then
            Do
                ' Same block walk as the update pass. Under Yes, plngY is still zero here, so the
                ' cursor and the last row are taken fresh from the bar.
                If plngY = 0 Then
                    plngY = pgbProgreso.Minimum
                    plngProgMax = pgbProgreso.Maximum
                    pgbProgreso.Value = plngY
                    plngCorrectos = 0
                Else
                    plngY = pgbProgreso.Value
                End If

                plngMultiploMax = 999

                ' Same end-of-range trim as in the update pass, so the final block stops on the
                ' bar's Maximum.
                If plngProgMax < plngY + plngMultiploMax Then plngMultiploMax = plngProgMax - plngY

                pvarValor = pobjHoja.Range("B" & plngY, "BK" & plngY + plngMultiploMax).Value

                Dim pintLong As Integer
                pintLong = UBound(pvarValor)

                For pintY = 1 To pintLong
                    pfFechaSQL(
                     CDate(
                         IIf(IsDate(pvarValor(pintY, 24)), pvarValor(pintY, 24), "05-12-2015")))
                    pfFechaSQL(
                    CDate(
                        IIf(IsDate(pvarValor(pintY, 4)), pvarValor(pintY, 4), "05-12-2015")))
                    ' Plain INSERT per row with no existence check. Under Yes the table was
                    ' emptied just before this loop.
                    Try
                        plngCorrectos = plngCorrectos + 1
                        pstrTmp = "INSERT INTO tblBien ("
                        pstrTmp = pstrTmp + " bieC_Cons_Original"
                        pstrTmp = pstrTmp + ", bieC_Cia"
                        pstrTmp = pstrTmp + ", bieC_No_Activo_SOLOMON"
                        pstrTmp = pstrTmp + ", bieC_Fecha_Adquisicion"
                        pstrTmp = pstrTmp + ", bieC_CentroCostos"
                        pstrTmp = pstrTmp + ", bieC_Codigo_Equipo"
                        pstrTmp = pstrTmp + ", bieC_Serie"
                        pstrTmp = pstrTmp + ", bieC_Status_Baja"
                        pstrTmp = pstrTmp + ", bieC_Fecha_Baja"
                        pstrTmp = pstrTmp + ", bieC_Factura"
                        pstrTmp = pstrTmp + ", bieC_Meses_de_Vida"
                        pstrTmp = pstrTmp + ", bieC_Status_Activo"
                        pstrTmp = pstrTmp + ", bieC_Tipo_Dep"
                        pstrTmp = pstrTmp + ", bieC_Fecha_Inicio_Dep"
                        pstrTmp = pstrTmp + ", bieC_Porc_Dep"
                        pstrTmp = pstrTmp + ", bieC_Clase_Activo"
                        pstrTmp = pstrTmp + ", bieC_MOI"
                        pstrTmp = pstrTmp + ", bieC_Dep_Mens"
                        pstrTmp = pstrTmp + ", bieC_Dep_Anual"
                        pstrTmp = pstrTmp + ", bieC_Dep_Acumulada"
                        pstrTmp = pstrTmp + ", bieC_Valor_Libros"
                        pstrTmp = pstrTmp + ", bieCN_Tipo_Concil"
                        pstrTmp = pstrTmp + ", bieF_Cons"
                        pstrTmp = pstrTmp + ", bieF_Fecha_Inventario"
                        pstrTmp = pstrTmp + ", bieF_Nombre_Usuario"
                        pstrTmp = pstrTmp + ", bieF_Puesto"
                        pstrTmp = pstrTmp + ", bieF_Area"
                        pstrTmp = pstrTmp + ", bieF_Empresa"
                        pstrTmp = pstrTmp + ", bieF_Ubicacion"
                        pstrTmp = pstrTmp + ", bieF_Clave_Region"
                        pstrTmp = pstrTmp + ", bieF_No_Edificio"
                        pstrTmp = pstrTmp + ", bieF_Piso"
                        pstrTmp = pstrTmp + ", bieF_Centro_Costos"
                        pstrTmp = pstrTmp + ", bieF_No_Empleado"
                        pstrTmp = pstrTmp + ", bieF_No_Extension"
                        pstrTmp = pstrTmp + ", bieF_No_Estacion"
                        pstrTmp = pstrTmp + ", bieF_Placa_Anterior"
                        pstrTmp = pstrTmp + ", bieF_Etiq_Provisional"
                        pstrTmp = pstrTmp + ", bieF_Tag"
                        pstrTmp = pstrTmp + ", bieF_Descripcion"
                        pstrTmp = pstrTmp + ", bieF_Marca"
                        pstrTmp = pstrTmp + ", bieF_Modelo"
                        pstrTmp = pstrTmp + ", bieF_Estado_Conserv"
                        pstrTmp = pstrTmp + ", bieF_Tipo_Usuario"
                        pstrTmp = pstrTmp + ", bieF_Observ"
                        pstrTmp = pstrTmp + ", bieF_No_Folio_Resguardo"
                        pstrTmp = pstrTmp + ", bieF_Restringido"
                        pstrTmp = pstrTmp + ", bieF_TipoEqmto"
                        pstrTmp = pstrTmp + ", bieC_IniGtia"
                        pstrTmp = pstrTmp + ", bieC_FinGtia"
                        pstrTmp = pstrTmp + ", bieC_Fecha1"
                        pstrTmp = pstrTmp + ", bieC_Fecha2"
                        pstrTmp = pstrTmp + ", bieC_Var1"
                        pstrTmp = pstrTmp + ", bieC_Var2"
                        pstrTmp = pstrTmp + ", bieC_bigint1"
                        pstrTmp = pstrTmp + ", bieC_bigint2"
                        pstrTmp = pstrTmp + ", bieC_Num1"
                        pstrTmp = pstrTmp + ", bieC_Num2"
                        pstrTmp = pstrTmp + ") VALUES ("

                        pstrTmp = pstrTmp + " '" + Mid(pfVerifStr(pvarValor(pintY, 1)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 2)))
                        ' Several text widths in this branch differ from the update branch:
                        ' columns 3, 10, 38 and 44 are cut to 50 characters here, against 15, 15,
                        ' 12 and 15 there.
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 3)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", " +
                           pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 4)),
                                                 pvarValor(pintY, 4), "01-01-1900")))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 5)), 1, 25) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 6)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 7)), 1, 25) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 8)), 1, 2) + "'"
                        pstrTmp = pstrTmp + ", " +
                           pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 9)),
                                                 pvarValor(pintY, 9), "01-01-1900")))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 10)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 11)))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 12)), 1, 2) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 13)), 1, 2) + "'"
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 14)),
                                                                       pvarValor(pintY, 14), "01-01-1900")))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 15)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 16)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 17)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 18)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 19)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 20)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 21)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 22)))
                        pstrTmp = pstrTmp + ", " + CStr(Val(pvarValor(pintY, 23)))
                        ' An invalid or empty inventory date in column 24 falls back to 05-12-2015
                        ' here, read as May 12 under en-US, where the other date columns fall back
                        ' to 01-01-1900.
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 24)),
                                                                       pvarValor(pintY, 24), "05-12-2015")))
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 25)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 26)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 27)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 28)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 29)), 1, 100) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 30)), 1, 50) + "'"
                        ' bieF_No_Edificio is stored here as quoted text cut to 50 characters
                        ' rather than through Val, so a cell reading 12B keeps its letter.
                        pstrTmp = pstrTmp + ", '" +
                           Mid(pfVerifStr(pvarValor(pintY, 31)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 32)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 33)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 34)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 35)), 1, 25) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 36)), 1, 40) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 37)), 1, 20) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 38)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 39)), 1, 15) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 40)), 1, 250) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 41)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 42)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 43)), 1, 12) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 44)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 45)), 1, 150) + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 46)), 1, 10) + "'"
                        pstrTmp = pstrTmp + ", '" + "False" + "'"
                        pstrTmp = pstrTmp + ", '" + Mid(pfVerifStr(pvarValor(pintY, 47)), 1, 50) + "'"
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 48)),
                                                                       pvarValor(pintY, 48), "01-01-1900")))
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(CDate(IIf(IsDate(pvarValor(pintY, 49)),
                                                                       pvarValor(pintY, 49), "01-01-1900")))
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(Now)
                        pstrTmp = pstrTmp + ", " + pfFechaSQL(Now)
                        pstrTmp = pstrTmp + ", '','',0,0,0,0 "

                        pstrTmp = pstrTmp + ")"

                        ' The status label again names the row by sheet column BC.
                        lblStatus.Text = "Insertando Registros... " + vbCrLf + "(" + pfVerifStr(pvarValor(pintY, 54)) + ")"

                        pcmdTmp.CommandText = pstrTmp
                        pcmdTmp.ExecuteNonQuery()
                        ' Same 1-based counter as in the update pass, built before the bar is
                        ' advanced.
                        lblProgreso.Text = CStr(pgbProgreso.Value - (pgbProgreso.Minimum - 1)) + " de " +
                                           CStr(pgbProgreso.Maximum - (pgbProgreso.Minimum - 1)) +
                                           " registros."
                        ' Repaints the form between inserts, as in the update loop.
                        System.Windows.Forms.Application.DoEvents()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    Try
                        ' Past Maximum on the final row this throws and is ignored, which leaves
                        ' the bar at Maximum.
                        pgbProgreso.Value += 1
                    Catch ex As Exception
                    End Try
                Next

            Loop While plngY + plngMultiploMax < plngProgMax
        End If

        ' Called once after the chosen pass finishes and before the completion message. It is not
        ' reached when the user cancels or the DELETE fails.
        Call lfCargarCatalogos()

        Dim pstrLeng As String
        Dim pstrMsg As String
        ' GetSetting reads the language from the saved application settings under
        ' ControldeActivos/General, defaulting to ESPANOL. Only the exact value INGLES switches
        ' the message to English.
        pstrLeng = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
        pstrMsg = "El proceso ha terminado exitosamente."
        If pstrLeng = "INGLES" Then
            pstrMsg = "This process has finished correctly"
        End If
        ' Appears even when individual rows failed, because those errors were already shown and
        ' skipped inside the loops.
        MsgBox(pstrMsg, MsgBoxStyle.Information, "Importar DB")
        End If

        ' Reached both when the sheet is rejected (pcnConn is Nothing) and when the import
        ' finishes. An exception thrown earlier skips these lines and goes only through Finally.
        If pcnConn IsNot Nothing Then pcnConn.Close()
        pcnConn = Nothing
        ' Close(False) discards any changes to the workbook without prompting, and Quit ends the
        ' Excel instance started above.
        Call pobjLibro.Close(False)
        Call pobjExcel.Quit()


        ' Drops the interop references once Excel has quit.
        pobjHoja = Nothing
        pobjLibro = Nothing
        pobjExcel = Nothing

        Finally
            ' Runs on every exit, including the Exit Sub paths and exceptions, so the caller
            ' always gets its original culture back.
            Threading.Thread.CurrentThread.CurrentCulture = pobjCultura
        End Try
    End Sub


End Class
