Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.IO
Public Class frmResguardar

    ''' <summary>
    ''' Person who takes custody of the goods. Its Id becomes id_funcionario of each new
    ''' tblResguardos row. Its name, position, employee number and extension are written onto each
    ''' good. Its fields fill the receiver side of every document. CheckBox1 can swap it for the
    ''' logged-in user and back.
    ''' </summary>
    Public QuienResguarda As Info_Funcionarios
    ''' <summary>
    ''' Info_Funcionarios is a Structure, so assigning Nothing only sets every field to its default
    ''' and the field itself is never null. The form instead tests IsNothing(QuienEntrega.Nombre) to
    ''' decide whether there is a previous holder whose goods are being reassigned.
    ''' </summary>
    Public QuienEntrega As Info_Funcionarios = Nothing
    ''' <summary>
    ''' Column name that btnBuscar splices into its LIKE filter. cmbFiltro_SelectedIndexChanged sets
    ''' it, always to one of a fixed list of tblBien column names and never to typed text.
    ''' </summary>
    Dim QueCampo As String
    ''' <summary>
    ''' Next folio predicted by ObtenerFolio from the highest existing Id_Resguardo. The folio
    ''' actually stored comes from the insert's OUTPUT clause instead.
    ''' </summary>
    Dim Folio As Integer
    Dim UnidadNegocio As String
    ''' <summary>
    ''' Folio of the custody being reassigned. ObtenerBienes compares it as text with
    ''' bieF_No_Folio_Resguardo, so it has to be set before the form loads.
    ''' </summary>
    Public FolioAnt As String
    ''' <summary>
    ''' Order matters here: the folio is predicted first so txtFolio shows a number, then both RTF
    ''' panes are filled and the defaults set, and the previous holder's goods are preloaded into
    ''' the grid only when a previous holder exists.
    ''' </summary>
    Private Sub frmResguardar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Carga folio 
        ObtenerFolio()
        ' The delivering pane is filled only for a reassignment; for a new custody it stays blank.
        If IsNothing(QuienEntrega.Nombre) = False Then
            rtxtEntrega.Rtf = FormatoRTF(QuienEntrega)
        End If
        rtxtRecibe.Rtf = FormatoRTF(QuienResguarda)
        ' The custody start date saved later is this picker's date part, formatted as yyyy-MM-dd.
        dtpInicio.Value = Now
        cmbFiltro.Text = "Cons. Original"
        cmbTipo.Text = "Permanente"

        ' Reassignment case: loads the goods held by QuienEntrega under FolioAnt. ObtenerBienes
        ' closes the form when none match.
        If IsNothing(QuienEntrega.Nombre) = False Then
            ObtenerBienes()
        End If

    End Sub
    ''' <summary>
    ''' Reads only the highest Id_Resguardo and adds one, so a top id of 41 gives 42. When the query
    ''' returns no DataSet, Folio and txtFolio keep their previous values. An empty table gives 1.
    ''' </summary>
    Public Sub ObtenerFolio()
        Dim ds As DataSet
        ds = pfExecQuerySelect("SELECT TOP 1 Id_Resguardo FROM tblResguardos ORDER BY Id_Resguardo DESC", Nothing)
        If IsNothing(ds) = False Then
            If ds.Tables(0).Rows.Count > 0 Then
                Try
                    ' Val reads the leading number of the text, so text with no leading digits
                    ' gives 0 and Folio becomes 1. Any exception while reading the row also falls
                    ' back to 1.
                    Folio = Val(ds.Tables(0).Rows(0).Item("Id_Resguardo").ToString) + 1
                Catch ex As Exception
                    Folio = 1
                End Try

                txtFolio.Text = Folio
            Else
                Folio = 1
                txtFolio.Text = Folio
            End If
        End If
    End Sub

    ''' <summary>
    ''' Search flow: builds the catalog join, adds the user's business-unit restriction, the chosen
    ''' column filter and an unassigned-only clause, and lets the user pick a row in frmBuscar. It
    ''' then appends that good to the grid unless its bieIdBien is already listed.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' A blank filter text means no column has been chosen, so the search stops before any
        ' query is built.
        If cmbFiltro.Text.Length <= 0 Then
            MessageBox.Show("Seleccione un dato del combo de tipo de búsqueda", "Tortebex-Track")
            Exit Sub
        End If
        Dim ConsultaSQL As String
        Dim ds As DataTable
        Dim UnidadesN As String

        ' These aliases are the names later read with Item(...), and their order matches the
        ' grid's columns in dgv.Rows.Add, so renaming one means changing both places.
        ' ObtenerBienes and Button2_Click repeat the same select list.
        ConsultaSQL = "SELECT  "
        ConsultaSQL += " dbo.tblBien.bieIdBien, "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieC_Cons_Original) AS 'Cons. Original', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieC_Codigo_Equipo) AS 'Codigo', "
        ConsultaSQL += " RTRIM(NombreDescripcion) AS 'Descripcion', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_Tag) AS 'Tag', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_Placa_Anterior) AS 'Etiq. Anterior', "
        ConsultaSQL += " RTRIM(NombreMarca) AS 'Marca', "
        ConsultaSQL += " RTRIM(NombreModelo) AS 'Modelo', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_Ubicacion) AS 'Ubicacion',  "
        ConsultaSQL += " NombreUN,  "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_No_Folio_Resguardo) AS 'Folio Resguardo' "
        ConsultaSQL += " FROM dbo.tblBien"
        ConsultaSQL += " INNER JOIN tblModelo on idModelo = bieF_Modelo"
        ConsultaSQL += " INNER JOIN tblMarca on idMarca = bieF_Marca"
        ConsultaSQL += " INNER JOIN tblDescripcion on idDescripcion = bieF_Descripcion"
        ConsultaSQL += " INNER JOIN tblCentroCostos"
        ConsultaSQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        ConsultaSQL += " INNER JOIN tblUnidadNegocio"
        ConsultaSQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        UnidadesN = ""
        'Obtener el id del funcionario por su nombre 

        Dim funid As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        'busco las unidades de negocio se deben imprimir
        UnidadesN = getdato("select unpermiso from tblFuncionarios where funId = " & funid, "unpermiso")
        ' The unpermiso text is appended right after the last JOIN and is followed by " and ...",
        ' so it has to carry the WHERE condition itself. Anything shorter than 7 characters is
        ' taken as not configured, and the user is asked to choose business units.
        If UnidadesN.Length < 7 Then
            MessageBox.Show("Seleccione antes sus unidades de negocio de consulta")
            Me.Close()
        End If

        ' Only goods with no folio (null or 0) or no holder name (empty or null) are offered. The
        ' typed text passes through SqlTexto and is wrapped in % for a contains match on the
        ' column in QueCampo.
        ConsultaSQL += UnidadesN & " and " & QueCampo & " LIKE '%" & SqlTexto(txtBuscar.Text) & "%' " & " and ([bieF_No_Folio_Resguardo] is null or [bieF_No_Folio_Resguardo] = 0 or bieF_Nombre_Usuario = '' or bieF_Nombre_Usuario is NULL) "
        ' The Add below reads ds.Rows(reg), so Reg is taken as a row index into this same table
        ' that frmBuscar receives as dt.
        ds = pfExecQuerySelect(ConsultaSQL, Nothing).Tables(0)
        ' Reset to -1 before the dialog opens, so a dialog closed without a choice leaves -1 and
        ' nothing is added.
        frmBuscar.Reg = -1
        frmBuscar.dt = ds
        frmBuscar.ShowDialog()
        Dim reg As Integer = frmBuscar.Reg
        If reg >= 0 Then
            ' Linear scan of the grid. If the picked bieIdBien is already listed, GoTo 100 jumps
            ' past the Add, so picking the same good twice keeps one row.
            For k = 0 To dgv.RowCount - 1
                If ds.Rows(reg).Item("bieIdBien") = dgv.Rows(k).Cells("bieIdBien").Value Then GoTo 100
            Next
            ' NombreUN goes last. btnAceptar_Click and genres read it by column name to group the
            ' goods into one custody per business unit.
            dgv.Rows.Add(ds.Rows(reg).Item("bieIdBien"),
                                     ds.Rows(reg).Item("Cons. Original"),
                                     ds.Rows(reg).Item("Codigo"),
                                     ds.Rows(reg).Item("Descripcion"),
                                     ds.Rows(reg).Item("Tag"),
                                     ds.Rows(reg).Item("Etiq. Anterior"),
                                     ds.Rows(reg).Item("Marca"),
                                     ds.Rows(reg).Item("Modelo"),
                                     ds.Rows(reg).Item("Ubicacion"),
                                     ds.Rows(reg).Item("Folio Resguardo"),
                                     ds.Rows(reg).Item("NombreUN"))
        End If
100:

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates one custody for business unit un. It inserts the tblResguardos row and takes its
    ''' OUTPUT id as the real folio, stamps that folio and the receiver's data on every grid good of
    ''' that unit, deactivates the previous holder's custody, and generates and stores the document.
    ''' The folio passed in is only displayed until the insert returns.
    ''' </summary>
    Private Sub genres(ByVal un As String, ByVal folio As Integer)
        Dim Tabla_tblResguardos As Tabla_tblResguardos
        ' Shows the predicted number while the insert runs; the id returned by the insert replaces
        ' it further down.
        txtFolio.Text = folio.ToString
        'Genera el resguardo 
        With Tabla_tblResguardos
            ' Dates are sent as yyyy-MM-dd text, which CONVERT(date, ...) reads the same under any
            ' language setting. The end date is saved even for Permanente, where dtpFin is hidden.
            .Fecha_fin = Format(dtpFin.Value, "yyyy-MM-dd")
            .Fecha_ini = Format(dtpInicio.Value, "yyyy-MM-dd")
            ' Firmado is an Integer field, so False is stored as 0 and the insert text receives 0.
            .Firmado = False
            .Folio = folio
            .Tipo = cmbTipo.Text
            ' The unit id is looked up by name and concatenated unquoted into the insert, so un
            ' has to match a NombreUN row for the insert to get a value.
            Dim idun = getdato("Select idUnidadNegocio as idun from tblUnidadNegocio where NombreUN= '" + SqlTexto(un) + "'", "idun")
            ' The folio is the id this insert gets, not the one guessed before it (another user may take that one).
            folio = Val(getdato("INSERT INTO tblResguardos (Tipo,Fecha_ini,Fecha_fin,Firmado,id_funcionario,Activo,idunres) OUTPUT inserted.Id_Resguardo AS dato " & vbCrLf &
                        "VALUES ('" & .Tipo & "',CONVERT(date,'" & .Fecha_ini & "'), " & vbCrLf &
                        "CONVERT(date,'" & .Fecha_fin & "')," & .Firmado & "," & QuienResguarda.Id & ",1," + idun + ")", "dato"))
            ' txtFolio must hold the inserted id before the document step: the document query and
            ' GuardarPdf both read txtFolio.Text, the first to find the goods and the second to
            ' find the row that stores the PDF.
            txtFolio.Text = folio.ToString

            'Actualiza tabla de bienes
            For i As Integer = 0 To dgv.RowCount - 1
                ' The trimmed cell text is compared with un, so goods of other units are left for
                ' their own genres call. With grid units A, B, A, the call for A updates rows 0
                ' and 2.
                If dgv.Rows(i).Cells("NombreUN").Value.ToString.Trim = un Then
                    ' The folio is written as a quoted string. The document queries match
                    ' bieF_No_Folio_Resguardo against txtFolio.Text the same way.
                    pfExecQuery("update tblBien set  " & vbCrLf &
                            "bieF_Nombre_Usuario = '" & SqlTexto(QuienResguarda.Nombre) & "', " & vbCrLf &
                            "bieF_Puesto = '" & SqlTexto(QuienResguarda.Puesto) & "' , " & vbCrLf &
                            "bieF_No_Empleado = '" & SqlTexto(QuienResguarda.noEmpleado) & "', " & vbCrLf &
                            "bieF_No_Extension = '" & SqlTexto(QuienResguarda.Ext) & "', " & vbCrLf &
                            "bieF_No_Folio_Resguardo = '" & folio & "' " & vbCrLf &
                            "WHERE bieIdBien = " & dgv.Rows(i).Cells("bieIdBien").Value, Nothing)
                End If
            Next
            ' Deactivates the custody whose folio equals QuienEntrega.IdResguardo. With several
            ' units this runs once per unit; after the first call the row is already 0, so the
            ' repeats change nothing.
            If IsNothing(QuienEntrega.Nombre) = False Then
                pfExecQuery("Update tblResguardos set activo = 0 where folio = '" & SqlTexto(QuienEntrega.IdResguardo) & "'", Nothing)
            End If

            lblEstatus.Text = "Se han registrados los datos de resguardo, Generando Documento..."

            ' The start date in yyyy-MM-dd form is what the document prints in cell AV5.
            GenerarDocJalvofen(Tabla_tblResguardos.Fecha_ini)
            MessageBox.Show("Resguardo de Unidad de negocio: " & un & " generado con éxito ")
        End With
    End Sub
    ''' <summary>
    ''' Saves the grid as one custody per distinct business unit. After confirmation, genres is
    ''' called for each unit in the order the units first appear in the grid.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If dgv.RowCount = 0 Then
            MessageBox.Show("¡No se puede realizar esta acción, no hay registros para guardar!")
            Exit Sub
        End If

        ' Re-reads the highest id just before confirmation, so records created since the form
        ' loaded are counted.
        ObtenerFolio()

        Dim res As DialogResult = MessageBox.Show("La información de Resguardo es correcta.", "Tortebex-Track", MessageBoxButtons.YesNo)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim uns As String()
            Dim cantidad As Integer
            Dim foliocod As Integer
            Cursor = Cursors.WaitCursor
            ' Distinct list of unit names from the grid, skipping the new-row placeholder; rows
            ' for units X, Y, X give {X, Y}.
            uns = (From row As DataGridViewRow In dgv.Rows Where Not row.IsNewRow Select CType(row.Cells("NombreUN").Value, String)).Distinct().ToArray()
            cantidad = uns.Length - 1
            Dim k As Integer = 0
            ' Each unit is handed the next predicted number, for example 42 for the first unit and
            ' 43 for the second. genres replaces each with the id its insert returns.
            foliocod = Val(txtFolio.Text)
            For k = 0 To cantidad
                genres(uns(k), foliocod)
                foliocod += 1
            Next
            'Genera folio independiente por cada cc y deshabilita el anterior 
            Me.Close()
            Cursor = Cursors.Default
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter (character 13) runs the same search as btnBuscar. e is passed as Nothing, which
    ''' btnBuscar_Click does not read.
    ''' </summary>
    Private Sub txtBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        If e.KeyChar = ChrW(13) Then
            btnBuscar_Click(sender, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Builds a small RTF document for the read-only panes, one paragraph each for name, position,
    ''' area, company, branch and floor, with bold labels. A field left Nothing concatenates as an
    ''' empty string, so only its label appears.
    ''' </summary>
    Function FormatoRTF(ByVal Datos As Info_Funcionarios)
        Return "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}" & vbCrLf &
                    "\viewkind4\uc1\pard\lang2058\f0\fs17\b Nombre:\b0  " & Datos.Nombre & "\par " & vbCrLf &
                    "\b Puesto:\tab\b0 " & Datos.Puesto & "\par " & vbCrLf &
                    "\b\'c1rea:\b0  " & Datos.Area & "\par " & vbCrLf &
                    "\b Empresa: \b0 " & Datos.Empresa & "\par " & vbCrLf &
                    "\b Sucursal: \b0 " & Datos.Sucursal & "\par " & vbCrLf &
                    "\b Piso: \b0 " & Datos.Piso & "\f1\fs17\par " & vbCrLf &
                    "} "
    End Function

    ''' <summary>
    ''' Maps each display label in cmbFiltro to the tblBien column that btnBuscar filters with LIKE.
    ''' Any label not listed falls back to bieF_Tag, so after this runs QueCampo always holds a name
    ''' from this list.
    ''' </summary>
    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        Select Case cmbFiltro.Text
            Case "Cons. Original"
                QueCampo = "bieC_Cons_Original"
            Case "Codigo"
                QueCampo = "bieC_Codigo_Equipo"
            Case "Descripcion"
                QueCampo = "bieF_Descripcion"
            Case "Tag"
                QueCampo = "bieF_Tag"
            Case "Etiq. Anterior"
                QueCampo = "bieC_EtiquetaAnt"
            Case "Marca"
                QueCampo = "bieC_Serie"
            Case "Modelo"
                QueCampo = "bieF_Modelo"
            Case "Ubicacion"
                QueCampo = "bieF_Ubicacion"
            Case "Folio Resguardo"
                QueCampo = "bieF_No_Folio_Resguardo"
            Case Else
                QueCampo = "bieF_Tag"
        End Select
    End Sub
    ''' <summary>
    ''' Permanente hides the end-date picker. Any other type shows it and resets it to the current
    ''' time, the same value Load gives dtpInicio.
    ''' </summary>
    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        If cmbTipo.Text.Equals("Permanente") Then
            dtpFin.Visible = False
        Else
            dtpFin.Visible = True
            dtpFin.Value = Now
        End If
    End Sub
    ''' <summary>
    ''' Preloads the grid for a reassignment. It takes the goods whose holder name starts with
    ''' QuienEntrega.Nombre, whose folio equals FolioAnt, and whose business unit is the one saved
    ''' in the UnidadNegocio setting.
    ''' </summary>
    Public Sub ObtenerBienes()
        Dim ConsultaSQL As String
        ConsultaSQL = "SELECT "
        ConsultaSQL += " dbo.tblBien.bieIdBien, "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieC_Cons_Original) AS 'Cons. Original', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieC_Codigo_Equipo) AS 'Codigo', "
        ConsultaSQL += " RTRIM(NombreDescripcion) AS 'Descripcion', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_Tag) AS 'Tag', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_Placa_Anterior) AS 'Etiq. Anterior', "
        ConsultaSQL += " RTRIM(NombreMarca) AS 'Marca', "
        ConsultaSQL += " RTRIM(NombreModelo) AS 'Modelo', "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_Ubicacion) AS 'Ubicacion',  "
        ConsultaSQL += " NombreUN,  "
        ConsultaSQL += " RTRIM(dbo.tblBien.bieF_No_Folio_Resguardo) AS 'Folio Resguardo' "
        ConsultaSQL += " FROM dbo.tblBien"
        ConsultaSQL += " INNER JOIN tblModelo on idModelo = bieF_Modelo"
        ConsultaSQL += " INNER JOIN tblMarca on idMarca = bieF_Marca"
        ConsultaSQL += " INNER JOIN tblDescripcion on idDescripcion = bieF_Descripcion"
        ConsultaSQL += " INNER JOIN tblCentroCostos"
        ConsultaSQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        ConsultaSQL += " INNER JOIN tblUnidadNegocio"
        ConsultaSQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        ' LIKE 'name%' is a prefix match, so a stored name with extra trailing text still matches.
        ' The unit filter limits reassignment to the unit named in the setting.
        ConsultaSQL += " WHERE bieF_Nombre_Usuario LIKE '" & SqlTexto(QuienEntrega.Nombre) & "%' AND bieF_No_Folio_Resguardo = '" & SqlTexto(FolioAnt) & "' and  NombreUN = '" & SqlTexto(GetSetting("ControldeActivos", "General", "UnidadNegocio", "")) & "'"

        Dim ds As DataTable = pfExecQuerySelect(ConsultaSQL, Nothing).Tables(0)
        ' Zero rows shows the message and closes the form; the loop below then adds nothing.
        If ds.Rows.Count <= 0 Then
            MessageBox.Show("Necesita estar logueado en la unidad de Negocio de este resguardo para poder reasignarla")
            Me.Close()
        End If
        For i As Integer = 0 To ds.Rows.Count - 1
            dgv.Rows.Add(ds.Rows(i).Item("bieIdBien"),
                                 ds.Rows(i).Item("Cons. Original"),
                                 ds.Rows(i).Item("Codigo"),
                                 ds.Rows(i).Item("Descripcion"),
                                 ds.Rows(i).Item("Tag"),
                                 ds.Rows(i).Item("Etiq. Anterior"),
                                 ds.Rows(i).Item("Marca"),
                                 ds.Rows(i).Item("Modelo"),
                                 ds.Rows(i).Item("Ubicacion"),
                                 ds.Rows(i).Item("Folio Resguardo"),
                                 ds.Rows(i).Item("NombreUN"))
        Next
    End Sub

    ''' <summary>
    ''' Builds the release document from the template. It fills the first sheet's header with the
    ''' delivering and receiving persons, lists the goods of the new folio ten per sheet from row
    ''' 22, and adds sheets as needed. It then exports the workbook to a temporary PDF, stores the
    ''' PDF bytes on the tblResguardos row and opens the file. Any error inside the outer Try ends
    ''' the method silently.
    ''' </summary>
    Public Sub GenerarDocJalvofenLibera(ByVal fec As String)

        Dim ExcelAplication As Excel.Application
        Dim ExcelWorkBook As Excel.Workbook
        Dim ExcelWorkSheet As Excel.Worksheet
        Dim i, j As Integer
        Dim pag As Integer

        Try 'VALIDA QUE LA PLANTILLA EXCEL EXISTA EN EL DIRECTORIO ACTUAL
            ExcelAplication = New Excel.Application
            ' An empty grid ends the method before the template is looked up.
            If dgv.Rows.Count = 0 Then Exit Sub


            ' r counts missing-template passes. For r = 0, 1 and 2, lfPlantillaNoEncontrada is
            ' called and the setting re-read. On the fourth miss (r = 3) the user gets a message,
            ' Excel is quit and control jumps to sale.
            Dim r As Integer = 0
0:
            ' The path comes from the FormatoEntregaRecepcion setting and defaults to
            ' Plantillas\Formato Resguardo.xls under the application folder. It is read again on
            ' each pass through label 0.
            Dim RutaPlantilla As String = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", System.Windows.Forms.Application.StartupPath & "\Plantillas\Formato Resguardo.xls")
            If My.Computer.FileSystem.FileExists(RutaPlantilla) = False Then
                If r = 3 Then
                    MessageBox.Show("No se ha seleccionado un archivo correcto.")
                    ExcelAplication.Quit()
                    GoTo sale
                Else
                    lfPlantillaNoEncontrada(False, Me.Text)
                    r += 1
                    GoTo 0
                End If
            End If

            ' Workbooks.Add with a path creates a new workbook based on the file, so the template
            ' file itself is not written.
            ExcelWorkBook = ExcelAplication.Workbooks.Add(RutaPlantilla)
            Try
                ' Copies the still-empty first sheet right after itself before anything is filled,
                ' which leaves a blank sheet 2 ready to become page 2.
                ExcelWorkBook.Worksheets(1).Copy(After:=ExcelWorkBook.Worksheets(1))
                ExcelWorkSheet = ExcelWorkBook.Worksheets(1)
            Catch ex As Exception
            End Try
            ExcelWorkSheet.Cells(2, "M").Value = Now  'Fecha Actual

            Try

                ' The left block (columns D and Q) is the delivering person and is filled only for
                ' a reassignment. The right block (AC and AS) is always the receiver.
                If IsNothing(QuienEntrega.Nombre) = False Then
                    ExcelWorkSheet.Cells(10, "D").Value = QuienEntrega.Nombre

                    ExcelWorkSheet.Cells(288, "C").Value = QuienEntrega.Nombre
                    ExcelWorkSheet.Cells(11, "D").Value = QuienEntrega.Puesto
                    ExcelWorkSheet.Cells(10, "Q").Value = QuienEntrega.Area
                    ExcelWorkSheet.Cells(11, "Q").Value = QuienEntrega.Piso
                    ExcelWorkSheet.Cells(12, "Q").Value = QuienEntrega.Tel + " " + QuienEntrega.Ext
                End If
                ' On the first sheet the receiver's name carries the (Liberación) suffix. The
                ' header rewritten for later sheets uses the plain name.
                ExcelWorkSheet.Cells(10, "AC").Value = QuienResguarda.Nombre & "(Liberación)"

                ExcelWorkSheet.Cells(11, "AC").Value = QuienResguarda.Puesto
                ExcelWorkSheet.Cells(10, "AS").Value = QuienResguarda.Area
                ExcelWorkSheet.Cells(296, "AO").Value = QuienResguarda.Nombre & "(Liberación)"
                ExcelWorkSheet.Cells(11, "AS").Value = QuienResguarda.Piso
                ExcelWorkSheet.Cells(12, "AS").Value = QuienResguarda.Tel + " " + QuienEntrega.Ext
            Catch ex As Exception
            End Try
            Try
                'fechas
                ExcelWorkSheet.Cells(5, "AV").value = fec
            Catch ex As Exception
            End Try


            ' Selects the goods stamped with the folio in txtFolio, so the caller must already
            ' have written the new folio into txtFolio and onto the goods.
            Dim sql As String = "SELECT RTRIM(bieF_Fecha_Inventario) AS Inventario,  " & vbNewLine &
                                 " RTRIM(bieC_Codigo_Equipo) AS Codigo,  " & vbNewLine &
                                 " RTRIM(NombreDescripcion) AS Descrip,  " & vbNewLine &
                                 " RTRIM(NombreMarca)  AS Marca,  " & vbNewLine &
                                 " RTRIM(NombreModelo)  AS Modelo,  " & vbNewLine &
                                 " RTRIM(bieC_Serie) AS Serie,  " & vbNewLine &
                                 " RTRIM(bieF_Tag) AS Tag,  " & vbNewLine &
                                 " RTRIM(bieF_Estado_Conserv) AS Estado " & vbNewLine &
                                 " FROM tblBien " & vbNewLine &
                                 " INNER JOIN tblModelo on idModelo = bieF_Modelo "
            sql += " INNER JOIN tblMarca on idMarca = bieF_Marca"
            sql += " INNER JOIN tblDescripcion on idDescripcion = bieF_Descripcion"
            sql += " INNER JOIN tblCentroCostos"
            sql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
            sql += " INNER JOIN tblUnidadNegocio"
            sql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
            sql += " WHERE bieF_No_Folio_Resguardo = '" & txtFolio.Text & "' "

            ExcelWorkSheet.Cells(18, "AG").Value = "LIBERACION DE BIENES"
            ExcelWorkSheet.Cells(1, "AZ").Value = txtFolio.Text

            Dim ds As DataTable = pfExecQuerySelect(sql, Nothing).Tables(0)
            Dim J1 As Integer = 0
            Dim k As Integer = 0
            ' Page count: pages = (rows − 1) / 10, and the loop picks the first whole h with h ≤
            ' pages ≤ h + 1. For 25 rows pages is 2.4, pag becomes 2 and the sheets show 3 as the
            ' total. When pages exceeds 101 no h matches and pag keeps its default 0.
            Dim pages As Double = (ds.Rows.Count - 1) / 10
            Dim h As Integer = 0
            For h = 0 To 100
                If pages >= h And pages <= h + 1 Then
                    pag = h
                    Exit For
                End If
            Next

            Try
                ' k is still 0 here, so the first sheet is numbered 1 of pag + 1.
                ExcelWorkSheet.Cells(6, "AX").value = (k + 1).ToString 'Hoja Actual
                ExcelWorkSheet.Cells(6, "AZ").value = (pag + 1).ToString ' Hoja total
            Catch ex As Exception
            End Try

            ' J1 is the row within the current sheet (0 to 9, printed on rows 22 to 31) and k is
            ' the zero-based sheet index.
            For j = 0 To ds.Rows.Count - 1 'numero de renglones tomados de sql
                ' After ten rows the next sheet starts. For 25 rows this happens at j = 10 (k
                ' becomes 1) and at j = 20 (k becomes 2).
                If J1 = 10 Then
                    J1 = 0
                    k += 1
                    Try
                        ' While more pages remain (k < pag), the blank sheet k + 1 is first copied
                        ' after itself, so a blank sheet stays available for the following page.
                        ' With 25 rows the copy happens only at k = 1; at k = 2 the existing sheet
                        ' 3 is used.
                        If k < pag Then
                            ExcelWorkBook.Worksheets(k + 1).Copy(After:=ExcelWorkBook.Worksheets(k + 1))
                        End If
                        ' Worksheets is 1-based, so index k + 1 is the sheet for zero-based page
                        ' k.
                        ExcelWorkSheet = ExcelWorkBook.Worksheets(k + 1)
                    Catch ex As Exception
                    End Try
                    Try
                        If k <= pag Then
                            ExcelWorkSheet.Cells(6, "AX").value = (k + 1).ToString 'Hoja Actual
                            ExcelWorkSheet.Cells(6, "AZ").value = (pag + 1).ToString ' Hoja total
                        End If
                    Catch ex As Exception
                    End Try
                    ' Each new sheet is a copy of the untouched template, so the whole header has
                    ' to be written again.
                    Try
                        If IsNothing(QuienEntrega.Nombre) = False Then
                            ExcelWorkSheet.Cells(10, "D").Value = QuienEntrega.Nombre
                            ExcelWorkSheet.Cells(288, "C").Value = QuienEntrega.Nombre
                            ExcelWorkSheet.Cells(11, "D").Value = QuienEntrega.Puesto
                            ExcelWorkSheet.Cells(10, "Q").Value = QuienEntrega.Area
                            ExcelWorkSheet.Cells(11, "Q").Value = QuienEntrega.Piso
                            ExcelWorkSheet.Cells(12, "Q").Value = QuienEntrega.Tel + " " + QuienEntrega.Ext
                        End If
                        ExcelWorkSheet.Cells(10, "AC").Value = QuienResguarda.Nombre
                        ExcelWorkSheet.Cells(11, "AC").Value = QuienResguarda.Puesto
                        ExcelWorkSheet.Cells(10, "AS").Value = QuienResguarda.Area
                        ExcelWorkSheet.Cells(296, "AO").Value = QuienResguarda.Nombre
                        ExcelWorkSheet.Cells(11, "AS").Value = QuienResguarda.Piso
                        ExcelWorkSheet.Cells(12, "AS").Value = QuienResguarda.Tel + " " + QuienEntrega.Ext

                    Catch ex As Exception
                    End Try
                    Try
                        'fechas
                        ExcelWorkSheet.Cells(5, "AV").value = fec
                    Catch ex As Exception
                    End Try
                    ExcelWorkSheet.Cells(18, "AG").Value = "RESGUARDO DE BIENES"
                    ExcelWorkSheet.Cells(1, "AZ").Value = txtFolio.Text
                End If
                ' Row 22 + J1 places each sheet's ten goods on rows 22 to 31.
                ExcelWorkSheet.Cells(22 + J1, "C").Value = ds.Rows(j).Item("Tag")
                ExcelWorkSheet.Cells(22 + J1, "AD").Value = ds.Rows(j).Item("Codigo") 'Código
                ExcelWorkSheet.Cells(22 + J1, "G").Value = ds.Rows(j).Item("Descrip")
                ExcelWorkSheet.Cells(22 + J1, "V").Value = ds.Rows(j).Item("Marca")
                ExcelWorkSheet.Cells(22 + J1, "AA").Value = ds.Rows(j).Item("Modelo")
                ExcelWorkSheet.Cells(22 + J1, "AD").Value = ds.Rows(j).Item("Serie")

                J1 += 1
            Next
            Try
                ' Deletes sheet k + 2 if there is one. With 10 rows or fewer, k stays 0 and this
                ' removes the blank copy made at the start. When no sheet has that index, Delete
                ' throws and the empty Catch ignores it.
                ExcelWorkBook.Worksheets(k + 2).Delete()
            Catch ex As Exception
            End Try


            'guardar documento --> xlTypePDF
            Dim sFile As String = System.IO.Path.GetTempPath & "\" & System.IO.Path.GetRandomFileName & ".pdf"
            ' Exports every remaining sheet of the workbook to a PDF in the temp folder under a
            ' random file name, so each run writes a new file.
            ExcelWorkBook.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, sFile)

            ' The bytes are stored only when Excel actually produced the file. They go to the
            ' tblResguardos row numbered txtFolio, and the PDF is opened with the system's default
            ' handler. A failure to open it is only written to the console.
            If IO.File.Exists(sFile) Then
                Dim byt() As Byte = EncodeFile(sFile)
                GuardarPdf(txtFolio.Text, byt)
                Try
                    System.Diagnostics.Process.Start(sFile)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End If
            ' Marking the workbook saved lets Close discard it without a save prompt.
            ExcelWorkBook.Saved = True
            ExcelWorkBook.Close()
            ExcelAplication.Quit()
' The normal path and the missing-template path both end here and drop the references to the Excel
' objects.
sale:

            ExcelWorkSheet = Nothing
            ExcelWorkBook = Nothing
            ExcelAplication = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Custody document with the same layout and paging as the release method above. genres calls
    ''' it once per business unit after stamping the goods, so each call prints only that unit's
    ''' goods under that unit's folio.
    ''' </summary>
    Public Sub GenerarDocJalvofen(ByVal fec As String)

        Dim ExcelAplication As Excel.Application
        Dim ExcelWorkBook As Excel.Workbook
        Dim ExcelWorkSheet As Excel.Worksheet
        Dim i, j As Integer
        Dim pag As Integer

        Try 'VALIDA QUE LA PLANTILLA EXCEL EXISTA EN EL DIRECTORIO ACTUAL
            ExcelAplication = New Excel.Application
            If dgv.Rows.Count = 0 Then Exit Sub


            Dim r As Integer = 0
0:
            Dim RutaPlantilla As String = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", System.Windows.Forms.Application.StartupPath & "\Plantillas\Formato Resguardo.xls")
            If My.Computer.FileSystem.FileExists(RutaPlantilla) = False Then
                If r = 3 Then
                    MessageBox.Show("No se ha seleccionado un archivo correcto.")
                    ExcelAplication.Quit()
                    GoTo sale
                Else
                    lfPlantillaNoEncontrada(False, Me.Text)
                    r += 1
                    GoTo 0
                End If
            End If

            ExcelWorkBook = ExcelAplication.Workbooks.Add(RutaPlantilla)
            Try
                ExcelWorkBook.Worksheets(1).Copy(After:=ExcelWorkBook.Worksheets(1))
                ExcelWorkSheet = ExcelWorkBook.Worksheets(1)
            Catch ex As Exception
            End Try
            ' M2 receives the current date and time, while AV5 receives the start date passed in
            ' as fec.
            ExcelWorkSheet.Cells(2, "M").Value = Now  'Fecha Actual

            Try

                If IsNothing(QuienEntrega.Nombre) = False Then
                    ExcelWorkSheet.Cells(10, "D").Value = QuienEntrega.Nombre

                    ExcelWorkSheet.Cells(288, "C").Value = QuienEntrega.Nombre
                    ExcelWorkSheet.Cells(11, "D").Value = QuienEntrega.Puesto
                    ExcelWorkSheet.Cells(10, "Q").Value = QuienEntrega.Area
                    ExcelWorkSheet.Cells(11, "Q").Value = QuienEntrega.Piso
                    ExcelWorkSheet.Cells(12, "Q").Value = QuienEntrega.Tel + " " + QuienEntrega.Ext
                End If
                ExcelWorkSheet.Cells(10, "AC").Value = QuienResguarda.Nombre
                ExcelWorkSheet.Cells(11, "AC").Value = QuienResguarda.Puesto
                ExcelWorkSheet.Cells(10, "AS").Value = QuienResguarda.Area
                ExcelWorkSheet.Cells(296, "AO").Value = QuienResguarda.Nombre
                ExcelWorkSheet.Cells(11, "AS").Value = QuienResguarda.Piso
                ExcelWorkSheet.Cells(12, "AS").Value = QuienResguarda.Tel + " " + QuienEntrega.Ext
            Catch ex As Exception
            End Try
            Try
                'fechas
                ExcelWorkSheet.Cells(5, "AV").value = fec
            Catch ex As Exception
            End Try


            Dim sql As String = "SELECT RTRIM(bieF_Fecha_Inventario) AS Inventario,  " & vbNewLine &
                                 " RTRIM(bieC_Codigo_Equipo) AS Codigo,  " & vbNewLine &
                                 " RTRIM(NombreDescripcion) AS Descrip,  " & vbNewLine &
                                 " RTRIM(NombreMarca)  AS Marca,  " & vbNewLine &
                                 " RTRIM(NombreModelo)  AS Modelo,  " & vbNewLine &
                                 " RTRIM(bieC_Serie) AS Serie,  " & vbNewLine &
                                 " RTRIM(bieF_Tag) AS Tag,  " & vbNewLine &
                                 " RTRIM(bieF_Estado_Conserv) AS Estado " & vbNewLine &
                                 " FROM tblBien " & vbNewLine &
                                 " INNER JOIN tblModelo on idModelo = bieF_Modelo "
            sql += " INNER JOIN tblMarca on idMarca = bieF_Marca"
            sql += " INNER JOIN tblDescripcion on idDescripcion = bieF_Descripcion"
            sql += " INNER JOIN tblCentroCostos"
            sql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
            sql += " INNER JOIN tblUnidadNegocio"
            sql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
            sql += " WHERE bieF_No_Folio_Resguardo = '" & txtFolio.Text & "' "

            ' This heading is used on every page of this document.
            ExcelWorkSheet.Cells(18, "AG").Value = "RESGUARDO DE BIENES"
            ExcelWorkSheet.Cells(1, "AZ").Value = txtFolio.Text

            Dim ds As DataTable = pfExecQuerySelect(sql, Nothing).Tables(0)
            Dim J1 As Integer = 0
            Dim k As Integer = 0
            ' With 8 rows, pages is 0.7 and pag is 0. No page break occurs, the single sheet is
            ' numbered 1 of 1, and the blank copy is deleted afterwards.
            Dim pages As Double = (ds.Rows.Count - 1) / 10
            Dim h As Integer = 0
            For h = 0 To 100
                If pages >= h And pages <= h + 1 Then
                    pag = h
                    Exit For
                End If
            Next

            Try
                ExcelWorkSheet.Cells(6, "AX").value = (k + 1).ToString 'Hoja Actual
                ExcelWorkSheet.Cells(6, "AZ").value = (pag + 1).ToString ' Hoja total
            Catch ex As Exception
            End Try

            For j = 0 To ds.Rows.Count - 1 'numero de renglones tomados de sql
                ' With 15 rows, j = 10 moves to sheet 2 (k = 1). Since k < pag is false (pag is
                ' 1), no copy is made and the blank sheet 2 from the start is used.
                If J1 = 10 Then
                    J1 = 0
                    k += 1
                    Try
                        If k < pag Then
                            ExcelWorkBook.Worksheets(k + 1).Copy(After:=ExcelWorkBook.Worksheets(k + 1))
                        End If
                        ExcelWorkSheet = ExcelWorkBook.Worksheets(k + 1)
                    Catch ex As Exception
                    End Try
                    Try
                        If k <= pag Then
                            ExcelWorkSheet.Cells(6, "AX").value = (k + 1).ToString 'Hoja Actual
                            ExcelWorkSheet.Cells(6, "AZ").value = (pag + 1).ToString ' Hoja total
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If IsNothing(QuienEntrega.Nombre) = False Then
                            ExcelWorkSheet.Cells(10, "D").Value = QuienEntrega.Nombre
                            ExcelWorkSheet.Cells(288, "C").Value = QuienEntrega.Nombre
                            ExcelWorkSheet.Cells(11, "D").Value = QuienEntrega.Puesto
                            ExcelWorkSheet.Cells(10, "Q").Value = QuienEntrega.Area
                            ExcelWorkSheet.Cells(11, "Q").Value = QuienEntrega.Piso
                            ExcelWorkSheet.Cells(12, "Q").Value = QuienEntrega.Tel + " " + QuienEntrega.Ext
                        End If
                        ExcelWorkSheet.Cells(10, "AC").Value = QuienResguarda.Nombre
                        ExcelWorkSheet.Cells(11, "AC").Value = QuienResguarda.Puesto
                        ExcelWorkSheet.Cells(10, "AS").Value = QuienResguarda.Area
                        ExcelWorkSheet.Cells(296, "AO").Value = QuienResguarda.Nombre
                        ExcelWorkSheet.Cells(11, "AS").Value = QuienResguarda.Piso
                        ExcelWorkSheet.Cells(12, "AS").Value = QuienResguarda.Tel + " " + QuienEntrega.Ext

                    Catch ex As Exception
                    End Try
                    Try
                        'fechas
                        ExcelWorkSheet.Cells(5, "AV").value = fec
                    Catch ex As Exception
                    End Try
                    ExcelWorkSheet.Cells(18, "AG").Value = "RESGUARDO DE BIENES"
                    ExcelWorkSheet.Cells(1, "AZ").Value = txtFolio.Text
                End If
                ExcelWorkSheet.Cells(22 + J1, "C").Value = ds.Rows(j).Item("Tag")
                ExcelWorkSheet.Cells(22 + J1, "AD").Value = ds.Rows(j).Item("Codigo") 'Código
                ExcelWorkSheet.Cells(22 + J1, "G").Value = ds.Rows(j).Item("Descrip")
                ExcelWorkSheet.Cells(22 + J1, "V").Value = ds.Rows(j).Item("Marca")
                ExcelWorkSheet.Cells(22 + J1, "AA").Value = ds.Rows(j).Item("Modelo")
                ExcelWorkSheet.Cells(22 + J1, "AD").Value = ds.Rows(j).Item("Serie")

                J1 += 1
            Next
            Try
                ' With 15 rows k ends at 1 and no sheet 3 exists, so this Delete throws and is
                ' ignored.
                ExcelWorkBook.Worksheets(k + 2).Delete()
            Catch ex As Exception
            End Try


            'guardar documento --> xlTypePDF
            Dim sFile As String = System.IO.Path.GetTempPath & "\" & System.IO.Path.GetRandomFileName & ".pdf"
            ExcelWorkBook.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, sFile)

            If IO.File.Exists(sFile) Then
                Dim byt() As Byte = EncodeFile(sFile)
                ' GuardarPdf matches id_Resguardo against txtFolio.Text, which genres set to the
                ' inserted id, so the PDF is stored on the record just created.
                GuardarPdf(txtFolio.Text, byt)
                Try
                    System.Diagnostics.Process.Start(sFile)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End If
            ExcelWorkBook.Saved = True
            ExcelWorkBook.Close()
            ExcelAplication.Quit()
sale:

            ExcelWorkSheet = Nothing
            ExcelWorkBook = Nothing
            ExcelAplication = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Single-sheet variant for another template layout: delivering person in columns C and F,
    ''' receiver in J and M, one row per good from row 13, and the folio in N44. It ends with the
    ''' same PDF export, storage and opening. There is no paging and no Try, so an Excel or database
    ''' error reaches the caller.
    ''' </summary>
    Public Sub GenerarDoc()
        Dim ExcelAplication = New Excel.Application

        If dgv.Rows.Count = 0 Then Exit Sub

        Dim ExcelWorkBook As Excel.Workbook
        Dim ExcelWorkSheet As Excel.Worksheet

        Dim r As Integer = 0
0:
        Dim RutaPlantilla As String = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", System.Windows.Forms.Application.StartupPath & "\Plantillas\Formato Resguardo.xls")
        If My.Computer.FileSystem.FileExists(RutaPlantilla) = False Then
            If r = 3 Then
                MessageBox.Show("No se ha seleccionado un archivo correcto.")
                ExcelAplication.Quit()
                GoTo sale
            Else
                lfPlantillaNoEncontrada(False, Me.Text)
                r += 1
                GoTo 0
            End If
        End If

        ExcelWorkBook = ExcelAplication.Workbooks.Add(RutaPlantilla)
        ' This layout is written straight into the first sheet, and no copies are made.
        ExcelWorkSheet = ExcelWorkBook.Worksheets(1)

        ExcelWorkSheet.Cells(2, "M").Value = Now  'Fecha Actual

        If IsNothing(QuienEntrega.Nombre) = False Then
            ExcelWorkSheet.Cells(5, "C").Value = QuienEntrega.Nombre
            ExcelWorkSheet.Cells(6, "C").Value = QuienEntrega.Puesto
            ExcelWorkSheet.Cells(7, "C").Value = QuienEntrega.Area
            ExcelWorkSheet.Cells(8, "C").Value = QuienEntrega.Empresa
            ExcelWorkSheet.Cells(9, "C").Value = QuienEntrega.Sucursal
            ExcelWorkSheet.Cells(10, "C").Value = QuienEntrega.Piso
            ExcelWorkSheet.Cells(4, "G").Value = QuienEntrega.Id
            ExcelWorkSheet.Cells(5, "F").Value = QuienEntrega.cc
            ExcelWorkSheet.Cells(6, "F").Value = QuienEntrega.noEmpleado
            ExcelWorkSheet.Cells(7, "F").Value = QuienEntrega.Tel + " " + QuienEntrega.Ext
            ExcelWorkSheet.Cells(9, "F").Value = QuienEntrega.NoEdificio
            ExcelWorkSheet.Cells(10, "F").Value = QuienEntrega.NoEstacion
        End If

        ExcelWorkSheet.Cells(5, "J").Value = QuienResguarda.Nombre
        ExcelWorkSheet.Cells(6, "J").Value = QuienResguarda.Puesto
        ExcelWorkSheet.Cells(7, "J").Value = QuienResguarda.Area
        ExcelWorkSheet.Cells(8, "J").Value = QuienResguarda.Empresa
        ExcelWorkSheet.Cells(9, "J").Value = QuienResguarda.Sucursal
        ExcelWorkSheet.Cells(10, "J").Value = QuienResguarda.Piso
        ExcelWorkSheet.Cells(4, "N").Value = QuienResguarda.Id
        ExcelWorkSheet.Cells(5, "M").Value = QuienResguarda.cc
        ExcelWorkSheet.Cells(6, "M").Value = QuienResguarda.noEmpleado
        ExcelWorkSheet.Cells(7, "M").Value = QuienResguarda.Tel + " " + QuienEntrega.Ext
        ExcelWorkSheet.Cells(9, "M").Value = QuienResguarda.NoEdificio
        ExcelWorkSheet.Cells(10, "M").Value = QuienResguarda.NoEstacion


        Dim sql As String = "SELECT RTRIM(bieF_Fecha_Inventario) AS Inventario,  " & vbNewLine &
                            " RTRIM(bieC_Codigo_Equipo) AS Codigo,  " & vbNewLine &
                            " RTRIM(NombreDescripcion) AS Descrip,  " & vbNewLine &
                            " RTRIM(NombreMarca)  AS Marca,  " & vbNewLine &
                            " RTRIM(NombreModelo)  AS Modelo,  " & vbNewLine &
                            " RTRIM(bieC_Serie) AS Serie,  " & vbNewLine &
                            " RTRIM(bieF_Estado_Conserv) AS Estado " & vbNewLine &
                            " FROM tblBien " & vbNewLine &
                            " INNER JOIN tblModelo on idModelo = bieF_Modelo "
        sql += " INNER JOIN tblMarca on idMarca = bieF_Marca"
        sql += " INNER JOIN tblDescripcion on idDescripcion = bieF_Descripcion"
        sql += " INNER JOIN tblCentroCostos"
        sql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sql += " INNER JOIN tblUnidadNegocio"
        sql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sql += " WHERE bieF_No_Folio_Resguardo = '" & txtFolio.Text & "' "


        Dim ds As DataTable = pfExecQuerySelect(sql, Nothing).Tables(0)
        ' Goods fill consecutive rows starting at 13, so three goods land on rows 13, 14 and 15.
        For i As Integer = 0 To ds.Rows.Count - 1
            ExcelWorkSheet.Cells(13 + i, "B").Value = ds.Rows(i).Item("Inventario")
            ExcelWorkSheet.Cells(13 + i, "E").Value = ds.Rows(i).Item("Codigo")
            ExcelWorkSheet.Cells(13 + i, "F").Value = ds.Rows(i).Item("Descrip")
            ExcelWorkSheet.Cells(13 + i, "I").Value = ds.Rows(i).Item("Marca")
            ExcelWorkSheet.Cells(13 + i, "J").Value = ds.Rows(i).Item("Modelo")
            ExcelWorkSheet.Cells(13 + i, "K").Value = ds.Rows(i).Item("Serie")
            ExcelWorkSheet.Cells(13 + i, "L").Value = ds.Rows(i).Item("Estado")
        Next

        ExcelWorkSheet.Cells(44, "N").Value = txtFolio.Text  'Folio
        Dim sFile As String = System.IO.Path.GetTempPath & "\" & System.IO.Path.GetRandomFileName & ".pdf"
        ExcelWorkBook.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, sFile)

        If IO.File.Exists(sFile) Then
            Dim byt() As Byte
            byt = EncodeFile(sFile)
            GuardarPdf(txtFolio.Text, byt)
            Try
                System.Diagnostics.Process.Start(sFile)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End If
        ExcelWorkBook.Saved = True
        ExcelWorkBook.Close()
        ExcelAplication.Quit()
sale:
        ExcelWorkSheet = Nothing
        ExcelWorkBook = Nothing
        ExcelAplication = Nothing

    End Sub


    ''' <summary>
    ''' Another template layout. It renames the sheet to the folio, puts check marks in named
    ''' shapes, and writes the receiver's details and the custody period. It then grows the goods
    ''' table by inserting copies of row 22 and writes all goods in one block from a 2D array,
    ''' before exporting, storing and opening the PDF like the other methods.
    ''' </summary>
    Public Sub GenerarDocPrivemex()
        Dim ExcelAplication As Excel.Application
        ExcelAplication = New Excel.Application
        If dgv.Rows.Count = 0 Then Exit Sub
        Dim ExcelWorkBook As Excel.Workbook
        Dim ExcelWorkSheet As Excel.Worksheet
        Dim r As Integer = 0
0:
        Dim RutaPlantilla As String = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", System.Windows.Forms.Application.StartupPath & "\Plantillas\Formato Resguardo.xls")
        If My.Computer.FileSystem.FileExists(RutaPlantilla) = False Then
            If r = 3 Then
                MessageBox.Show("No se ha seleccionado un archivo correcto.")
                ExcelAplication.Quit()
                GoTo sale
            Else
                lfPlantillaNoEncontrada(False, Me.Text)
                r += 1
                GoTo 0
            End If
        End If

        ExcelWorkBook = ExcelAplication.Workbooks.Add(RutaPlantilla)
        ExcelWorkSheet = ExcelWorkBook.Worksheets(1)
        ' The sheet takes the folio text as its name.
        ExcelWorkSheet.Name = txtFolio.Text 'ChangeName

        ' The template must contain shapes with exactly these names. Each one is selected and its
        ' text set to a check mark.
        ExcelAplication.ActiveSheet.Shapes("1 Rectangle").select()
        ExcelAplication.Selection.ShapeRange(1).TextFrame2.TextRange.Characters.Text = "✓"
        ExcelWorkSheet.Cells(1, "G").Value = txtFolio.Text 'Folio 
        ExcelWorkSheet.Cells(2, "G").Value = Now   'Fecha Actual
        ExcelWorkSheet.Cells(3, "G").Value = QuienResguarda.Sucursal 'No de sucursal 
        ExcelWorkSheet.Cells(9, "C").Value = QuienResguarda.Nombre
        ExcelWorkSheet.Cells(10, "C").Value = QuienResguarda.Puesto
        ExcelWorkSheet.Cells(11, "C").Value = QuienResguarda.Empresa
        ExcelWorkSheet.Cells(12, "C").Value = QuienResguarda.Area
        ExcelWorkSheet.Cells(13, "C").Value = QuienResguarda.Tel + " " + QuienEntrega.Ext
        ExcelWorkSheet.Cells(12, "F").Value = ""
        ExcelWorkSheet.Cells(13, "F").Value = ""
        ExcelWorkSheet.Cells(10, "G").Value = QuienResguarda.noEmpleado
        ExcelWorkSheet.Cells(11, "G").Value = QuienResguarda.UnidadNegocio
        ' Permanente prints an open-ended period and marks shape 3. Any other type prints the
        ' start and end dates from the pickers and marks shape 4.
        If cmbTipo.Text = "Permanente" Then
            ExcelWorkSheet.Cells(8, "F").Value = "(*) Periodo: del " + Format(dtpInicio.Value, "dd-MM-yyyy") + " hasta indeternimando"
            ExcelAplication.ActiveSheet.Shapes("3 Rectangle").select
            ExcelAplication.Selection.ShapeRange(1).TextFrame2.TextRange.Characters.Text = "✓"
        Else
            ExcelWorkSheet.Cells(8, "F").Value = "(*) Periodo: del " + Format(dtpInicio.Value, "dd-MM-yyyy") + " hasta el " + Format(dtpFin.Value, "dd-MM-yyyy")
            ExcelAplication.ActiveSheet.Shapes("4 Rectangle").select
            ExcelAplication.Selection.ShapeRange(1).TextFrame2.TextRange.Characters.Text = "✓"
        End If

        ' Reads six columns straight from tblBien without the catalog joins. Their order is the
        ' left-to-right order of columns B to G.
        Dim ds As DataTable = pfExecQuerySelect("SELECT  " & vbCrLf &
                                                "RTRIM(bieF_TipoEqmto) AS Codigo,  " & vbCrLf &
                                                "RTRIM(bieF_Descripcion) AS Descrip,  " & vbCrLf &
                                                "RTRIM(bieF_Marca) AS Marca,  " & vbCrLf &
                                                "RTRIM(bieF_Modelo)  AS Modelo,  " & vbCrLf &
                                                "RTRIM(bieC_Serie) AS Serie,  " & vbCrLf &
                                                "RTRIM(bieF_Tag) AS Inventario " & vbCrLf &
                                                "FROM tblBien WHERE bieF_No_Folio_Resguardo = '" & txtFolio.Text & "' ", Nothing).Tables(0)

        Dim iRow As Integer = 22               '<-- row number
        Dim iCol As Integer = ds.Columns.Count '<-- num of columns 
        Dim delta As Integer = ds.Rows.Count - 1

        Dim t As TimeSpan = New TimeSpan(Now.Ticks)
        ' Copies row 22's B:G cells and inserts them over rows 23 to 22 + n − 1, shifting what
        ' lies below down so that n formatted rows exist. With 5 goods the range is B23:G26, four
        ' rows are inserted, and the table spans rows 22 to 26.
        ExcelWorkSheet.Range("B" & iRow & ":" & "G" & iRow).Select()
        ExcelAplication.Selection.copy()
        ExcelWorkSheet.Range("B" & iRow + 1 & ":" & "G" & iRow + ds.Rows.Count - 1).Select()
        ExcelAplication.Selection.Insert(Shift:=Excel.XlDirection.xlDown)
        ' An n × 6 array filled here is written through a single Range.Value assignment instead of
        ' one call per cell.
        Dim arr(ds.Rows.Count - 1, ds.Columns.Count - 1) As Object
        For i As Integer = 0 To ds.Rows.Count - 1
            For j As Integer = 0 To ds.Columns.Count - 1
                arr(i, j) = ds.Rows(i).Item(j)
            Next
        Next
        ' The target range has exactly n rows and 6 columns, matching the array's bounds.
        ExcelWorkSheet.Range("B" & iRow & ":" & "G" & iRow + ds.Rows.Count - 1).value = arr

        ' Elapsed time of the row insertion and block write, shown in lblEstatus.
        t = New TimeSpan(Now.Ticks - t.Ticks)
        lblEstatus.Text = t.TotalMilliseconds.ToString + " ms"

        ' For 8 to 22 goods, 24 − n more copies of row 22 are inserted at row 22. With 10 goods, i
        ' runs from 3 to 16, which is fourteen insertions.
        If ds.Rows.Count > 7 And ds.Rows.Count < 23 Then
            For i As Integer = ds.Rows.Count - 7 To 16
                ExcelWorkSheet.Range("B" & iRow & ":" & "G" & iRow).Select()
                ExcelAplication.Selection.copy()
                ExcelAplication.Selection.Insert(Shift:=Excel.XlDirection.xlDown)
            Next
        End If
        ' For 61 to 77 goods, the same step runs 79 − n times. With 70 goods, i runs from 63 to
        ' 71, which is nine insertions.
        If ds.Rows.Count > 60 And ds.Rows.Count < 78 Then
            For i As Integer = ds.Rows.Count - 7 To 71
                ExcelWorkSheet.Range("B" & iRow & ":" & "G" & iRow).Select()
                ExcelAplication.Selection.copy()
                ExcelAplication.Selection.Insert(Shift:=Excel.XlDirection.xlDown)
            Next
        End If

        Dim sFile As String = System.IO.Path.GetTempPath & "\" & System.IO.Path.GetRandomFileName & ".pdf"
        ExcelWorkBook.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, sFile)

        If IO.File.Exists(sFile) Then
            Dim byt() As Byte = EncodeFile(sFile)
            GuardarPdf(txtFolio.Text, byt)
            Try
                System.Diagnostics.Process.Start(sFile)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End If
        ExcelWorkBook.Saved = True
        ExcelWorkBook.Close()
        ExcelAplication.Quit()
sale:
        ExcelWorkSheet = Nothing
        ExcelWorkBook = Nothing
        ExcelAplication = Nothing
    End Sub

    ''' <summary>
    ''' Stores the PDF bytes on the tblResguardos row whose id_Resguardo equals Folio and sets
    ''' Firmado to 0, so a stored document is always marked unsigned. Parameters carry both values,
    ''' so the bytes go as binary and the folio needs no quoting. Returns True when a row changed;
    ''' zero rows or an exception shows the error message and returns False.
    ''' </summary>
    Public Function GuardarPdf(ByVal Folio As String, ByVal Pdf As Byte()) As Boolean
        Dim cnconsulta As SqlConnection = pfAbrirConexionEx()
        cnconsulta.Open()
        Dim sqlcmd As String = "UPDATE dbo.tblResguardos SET Doc = @Doc, Firmado = 0 WHERE id_Resguardo = @id_Resguardo"
        Dim comando As New SqlCommand(sqlcmd, cnconsulta)
        comando.Parameters.AddWithValue("@id_Resguardo", Folio)
        comando.Parameters.AddWithValue("@Doc", Pdf)
        Try
            Dim filas As Integer = comando.ExecuteNonQuery()
            If filas > 0 Then
                Return True
            Else
                MessageBox.Show("¡Error al actualizar Resguardo!", "Tortebex-Track", MessageBoxButtons.OK)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("¡Error al actualizar Resguardo!", "Tortebex-Track", MessageBoxButtons.OK)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the whole file into one array sized from the stream length, so a 2,048-byte PDF gives
    ''' indices 0 to 2047, then closes the stream. No return type is declared, so callers receive
    ''' Object and convert it to Byte().
    ''' </summary>
    Function EncodeFile(ByVal srcFile As String)
        Dim fsSource As New FileStream(srcFile, FileMode.Open)
        Dim byData() As Byte = New Byte(fsSource.Length - 1) {}
        fsSource.Read(byData, 0, fsSource.Length)
        fsSource.Close()
        Return byData
    End Function

    ''' <summary>
    ''' Value type: assigning one variable to another copies every field, so replacing
    ''' QuienResguarda in CheckBox1 does not alter the variable the caller originally assigned from.
    ''' </summary>
    Public Structure Info_Funcionarios
        Dim Nombre As String
        Dim Puesto As String
        Dim Area As String
        Dim Empresa As String
        Dim Sucursal As String
        Dim Piso As String
        ''' <summary>
        ''' Holds the previous custody's folio, which is matched against tblResguardos.folio when
        ''' that custody is deactivated.
        ''' </summary>
        Dim IdResguardo As String
        Dim Id As Integer
        Dim noEmpleado As String
        Dim cc As String
        Dim Tel As String
        Dim Ext As String
        Dim NoEdificio As String
        Dim NoEstacion As String
        Dim UnidadNegocio As String
    End Structure

    ''' <summary>
    ''' Field names mirror the tblBien column names used in this form's SQL, such as bieF_Tag and
    ''' bieF_No_Folio_Resguardo.
    ''' </summary>
    Public Structure Tabla_tblBien
        Dim bieIdBien As Integer                'PK 
        Dim bieC_Cons_Original As String        'Obligatorio
        Dim bieC_Cia As Integer                 'Catalogo 
        Dim bieC_No_Activo_SOLOMON As String    ' ¿Para que se usa?
        Dim bieC_Fecha_Adquisicion As DateTime  ' ¿Se asigna automaticamente?
        Dim bieC_CentroCostos As String         'Catalogo
        Dim bieC_Codigo_Equipo As String        'Catalogo 
        Dim bieC_Serie As String
        Dim bieC_Status_Baja As String
        Dim bieC_Fecha_Baja As DateTime
        Dim bieC_Factura As String              'Catalogo ?
        Dim bieC_Meses_de_Vida As Integer
        Dim bieC_Status_Activo As String        'Catalogo
        Dim bieC_Tipo_Dep As String
        Dim bieC_Fecha_Inicio_Dep As DateTime
        Dim bieC_Porc_Dep As Integer
        Dim bieC_Clase_Activo As String         'Catálogo 
        Dim bieC_MOI As Decimal                 'Automático 
        Dim bieC_Dep_Mens As Decimal
        Dim bieC_Dep_Anual As Decimal
        Dim bieC_Dep_Acumulada As Decimal
        Dim bieC_Valor_Libros As Decimal
        Dim bieCN_Tipo_Concil As Integer
        Dim bieF_Cons As Integer
        Dim bieF_Fecha_Inventario As DateTime   'Automatico 
        Dim bieF_Nombre_Usuario As String       'Obligatorio
        Dim bieF_Puesto As String
        Dim bieF_Area As String
        Dim bieF_Empresa As String
        Dim bieF_Ubicacion As String
        Dim bieF_Clave_Region As String
        Dim bieF_No_Edificio As String
        Dim bieF_Piso As String
        Dim bieF_Centro_Costos As String        'Obligatorio
        Dim bieF_No_Empleado As String
        Dim bieF_No_Extension As String
        Dim bieF_No_Estacion As String
        Dim bieF_Placa_Anterior As String
        Dim bieF_Etiq_Provisional As String
        Dim bieF_Tag As String
        Dim bieF_Descripcion As String
        Dim bieF_Marca As String
        Dim bieF_Modelo As String
        Dim bieF_Estado_Conserv As String
        Dim bieF_Tipo_Usuario As String
        Dim bieF_Observ As String
        Dim bieF_No_Folio_Resguardo As String
        Dim bieC_ValorVenta As Decimal
        Dim bienImagen As String
        Dim bieF_Restringido As Boolean
        Dim bieF_TipoEqmto As String
        Dim bieC_IniGtia As DateTime
        Dim bieC_FinGtia As DateTime
        Dim bieC_Fecha1 As DateTime
        Dim bieC_Fecha2 As DateTime
        Dim bieC_Var1 As String
        Dim bieC_Var2 As String
        Dim bieC_bigint1 As Integer
        Dim bieC_bigint2 As Integer
        Dim bieC_Num1 As Decimal
        Dim bieC_Num2 As Decimal
        Dim bieC_Mail As String
        Dim bieC_Sucursal As String
        Dim bieC_CartaFirmada As Boolean
        Dim bieC_ConciliadoPrivemex As String
        Dim bieC_UnidadNegocio As String
        Dim bieC_FechaAlta As DateTime
        Dim bieC_DescripcionCategoria As String
        Dim bieC_Responsable As String
        Dim bieC_NoActivo As Integer
        Dim bieC_CostoBase As Decimal
        Dim bieC_DeprecAFecha As Decimal
        Dim bieC_NomJefeInm As String
        Dim bieC_PuestoJefeInm As String
        Dim bieC_ObservacionesInventario As String
        Dim bieC_EtiquetaAnt As String
        Dim bieC_TipoPersonal As String
        Dim bieC_Asignacion As String
        Dim bieC_Periodo As String
        Dim bieC_Categoria As String
        Dim bieC_FolioCarta As String
        Dim bieC_StatusCon As String
        Dim bieC_Especif As String
        Dim bieC_Color As String
        Dim bieC_Mater As String
    End Structure
    ''' <summary>
    ''' Scratch values for one insert into tblResguardos. Dates are kept as yyyy-MM-dd text and
    ''' Firmado as Integer, so False becomes 0.
    ''' </summary>
    Public Structure Tabla_tblResguardos
        Dim Folio As String
        Dim Tipo As String
        Dim Fecha_ini As String
        Dim Fecha_fin As String
        Dim Doc As Byte()
        Dim Firmado As Integer
        Dim Id As Integer
    End Structure

    ''' <summary>
    ''' Remembers the row the user last entered so that Button1 knows which row to remove.
    ''' </summary>
    Private Sub dgv_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.RowEnter
        selec = e.RowIndex
    End Sub

    ''' <summary>
    ''' Stays -1 until a row is entered. Button1 then calls RemoveAt(-1), which throws and is
    ''' ignored.
    ''' </summary>
    Dim selec As Integer = -1
    ''' <summary>
    ''' Receiver name saved when CheckBox1 is checked and looked up again to restore the receiver
    ''' when it is unchecked.
    ''' </summary>
    Dim usant As String = ""

    ''' <summary>
    ''' Removes the remembered row. An index that is out of range, such as one left from a row
    ''' already removed, throws, and the empty Catch keeps the form running.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            dgv.Rows.RemoveAt(selec)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds every good of the business unit saved in the UnidadNegocio setting to the grid in one
    ''' go. It skips btnBuscar's unassigned-only filter and duplicate check. An error midway stops
    ''' the loop, and the rows added before it remain.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ConsultaSQL As String
        Dim ds As DataTable
        ConsultaSQL = "SELECT  " &
        " dbo.tblBien.bieIdBien, " &
        " RTRIM(dbo.tblBien.bieC_Cons_Original) AS 'Cons. Original', " &
        " RTRIM(dbo.tblBien.bieC_Codigo_Equipo) AS 'Codigo', " &
        " RTRIM(NombreDescripcion) AS 'Descripcion', " &
        " RTRIM(dbo.tblBien.bieF_Tag) AS 'Tag', " &
        " RTRIM(dbo.tblBien.bieF_Placa_Anterior) AS 'Etiq. Anterior', " &
        " RTRIM(NombreMarca) AS 'Marca', " &
        " RTRIM(NombreModelo) AS 'Modelo', " &
        " RTRIM(dbo.tblBien.bieF_Ubicacion) AS 'Ubicacion',  " &
        " NombreUN,  " &
        " RTRIM(dbo.tblBien.bieF_No_Folio_Resguardo) AS 'Folio Resguardo' " &
        " FROM dbo.tblBien" &
        " INNER JOIN tblModelo on idModelo = bieF_Modelo" &
        " INNER JOIN tblMarca on idMarca = bieF_Marca" &
        " INNER JOIN tblDescripcion on idDescripcion = bieF_Descripcion" &
        " INNER JOIN tblCentroCostos" &
        " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
        " INNER JOIN tblUnidadNegocio" &
        " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
        " WHERE NombreUN = '" & SqlTexto(GetSetting("ControldeActivos", "General", "UnidadNegocio", "")) & "' "
        ds = pfExecQuerySelect(ConsultaSQL, Nothing).Tables(0)
        Dim reg As Integer = frmBuscar.Reg
        Dim Cantidad As Integer = ds.Rows.Count - 1
        Dim c As Integer = dgv.RowCount
        ' Each row is added in result order; the first failing Add ends the loop without a
        ' message.
        Try
            For i = 0 To Cantidad
                dgv.Rows.Add(ds.Rows(i).Item("bieIdBien"),
                                     ds.Rows(i).Item("Cons. Original"),
                                     ds.Rows(i).Item("Codigo"),
                                     ds.Rows(i).Item("Descripcion"),
                                     ds.Rows(i).Item("Tag"),
                                     ds.Rows(i).Item("Etiq. Anterior"),
                                     ds.Rows(i).Item("Marca"),
                                     ds.Rows(i).Item("Modelo"),
                                     ds.Rows(i).Item("Ubicacion"),
                                     ds.Rows(i).Item("Folio Resguardo"),
                                     ds.Rows(i).Item("NombreUN"))
            Next
        Catch ex As Exception
        End Try


    End Sub

    Private Sub lblEstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEstatus.Click

    End Sub

    ''' <summary>
    ''' Releases the listed goods. It creates one new tblResguardos row of type Liberado for the
    ''' whole grid, whatever the units, and clears every good's holder fields while stamping the new
    ''' folio. It then deactivates the previous custody and generates a release document. CheckBox1
    ''' must be checked first, which makes the logged-in user the receiver.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Liberar bienes 
        If CheckBox1.Checked = False Then
            MessageBox.Show("Necesita antes marcar folio como liberación de bienes")
            Exit Sub
        End If
        If dgv.RowCount = 0 Then
            MessageBox.Show("¡No se puede realizar esta acción, no hay registros para guardar!")
            Exit Sub
        End If

        Dim Tabla_tblResguardos As Tabla_tblResguardos
        Dim res As DialogResult = MessageBox.Show("La información del grid se liberará de resgurados anteriores, el responsable del movimiento es la persona de recepción, ¿desea continuar?.",
                                                  "Tortebex-Track", MessageBoxButtons.YesNo)
        If res = System.Windows.Forms.DialogResult.Yes Then
            ' This prediction is only displayed; the insert below replaces txtFolio with the id it
            ' returns.
            ObtenerFolio()
            Dim result As DialogResult = MessageBox.Show("La información de Resguardo es correcta.", "Tortebex-Track", MessageBoxButtons.YesNo)
            If result = System.Windows.Forms.DialogResult.Yes Then
                Cursor = Cursors.WaitCursor
                'Genera el resguardo 
                With Tabla_tblResguardos
                    .Fecha_fin = Format(dtpFin.Value, "yyyy-MM-dd")
                    .Fecha_ini = Format(dtpInicio.Value, "yyyy-MM-dd")
                    .Firmado = False
                    .Folio = txtFolio.Text
                    .Tipo = cmbTipo.Text
                    GetSetting("ControldeActivos", "General", "UnidadNegocio", "0")
                    ' The unit id comes from the idUnidadNegocio setting, not from the grid, and
                    ' one record covers all rows. It falls back to "0" when the setting is
                    ' missing.
                    Dim idUn As String = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "0")
                    ' Firmado is inserted as the literal 1 and the unit id is concatenated
                    ' unquoted. txtFolio then holds the new id that both the goods update and the
                    ' document use.
                    txtFolio.Text = getdato("INSERT INTO tblResguardos (Tipo,Fecha_ini,Fecha_fin,Firmado,id_funcionario,Activo,idunres) OUTPUT inserted.Id_Resguardo AS dato " & vbCrLf &
                                "VALUES ('Liberado',CONVERT(date,'" & .Fecha_ini & "'), " & vbCrLf &
                                "CONVERT(date,'" & .Fecha_fin & "')," & 1 & "," & QuienResguarda.Id & ",1," + idUn + ")", "dato")
                    'Actualiza tabla de bienes
                    For i As Integer = 0 To dgv.RowCount - 1

                        ' Holder name, position, employee number and extension become empty
                        ' strings. btnBuscar offers goods whose bieF_Nombre_Usuario is empty, so
                        ' released goods can be picked for a new custody even though they carry a
                        ' folio.
                        pfExecQuery("update tblBien set  " & vbCrLf &
                                "bieF_Nombre_Usuario = '" & "" & "', " & vbCrLf &
                                "bieF_Puesto = '" & "" & "' , " & vbCrLf &
                                "bieF_No_Empleado = '" & "" & "', " & vbCrLf &
                                "bieF_No_Extension = '" & "" & "', " & vbCrLf &
                                "bieF_No_Folio_Resguardo = '" & txtFolio.Text & "' " & vbCrLf &
                                "WHERE bieIdBien = " & dgv.Rows(i).Cells("bieIdBien").Value, Nothing)

                    Next
                    If IsNothing(QuienEntrega.Nombre) = False Then
                        pfExecQuery("Update tblResguardos set activo = 0 where folio = '" & SqlTexto(QuienEntrega.IdResguardo) & "'", Nothing)
                    End If

                    lblEstatus.Text = "Se han registrados los datos de resguardo, Generando Documento..."
                    ' Passes the start date in yyyy-MM-dd form for cell AV5. The release document
                    ' reads its goods by the folio just written.
                    GenerarDocJalvofenLibera(Tabla_tblResguardos.Fecha_ini)
                    Me.Close()
                    Cursor = Cursors.Default
                End With
            End If
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Checking the box makes the logged-in user the receiver. The Usu setting is mapped to a
    ''' funcionario name, the receiver label of frmResguardosEx is saved in usant, and
    ''' QuienResguarda is replaced. Unchecking looks up usant and restores that person. Either way,
    ''' a failed lookup keeps the current receiver.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        Dim usuario, fun As String
        If CheckBox1.Checked = True Then
            usuario = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
            ' Joins users to funcionarios by usuIdFunc and returns the funcionario name.
            ' GetInfoFuncionario then matches that name exactly against funNombre_Usuario.
            fun = getdato("Select funNombre_Usuario from tblUsuarios inner join tblFuncionarios on usuIdFunc = funId  where usuNombre = '" + SqlTexto(usuario) + "'", "funNombre_Usuario")
            usant = frmResguardosEx.lblFuncRecibe.Text
            'quien recibe es quien libera 
            Dim resg As Info_Funcionarios = GetInfoFuncionario(fun)
            ' GetInfoFuncionario fills only Id, employee number, name, position, station and
            ' extension. After a swap, area, company, branch and floor are Nothing and print empty
            ' in the pane.
            If IsNothing(resg.Nombre) = False Then QuienResguarda = resg
            rtxtRecibe.Rtf = FormatoRTF(QuienResguarda)

        Else

            Dim resg1 As Info_Funcionarios = GetInfoFuncionario(usant)
            If IsNothing(resg1.Nombre) = False Then QuienResguarda = resg1
            rtxtRecibe.Rtf = FormatoRTF(QuienResguarda)

        End If
    End Sub

    ''' <summary>
    ''' Loads one funcionario by exact funNombre_Usuario match and takes the first row if several
    ''' share the name. With no match the structure comes back with every field at its default,
    ''' which callers detect through Nombre being Nothing.
    ''' </summary>
    Public Function GetInfoFuncionario(ByVal Nombre As String)
        Dim Info_Funcionarios As Info_Funcionarios
        Dim ds As DataTable
        ds = pfExecQuerySelect("SELECT " & vbCrLf &
                               "dbo.tblFuncionarios.funId AS Id, " & vbCrLf &
                               "dbo.tblFuncionarios.funNo_Empleado AS No_empleado, " & vbCrLf &
                               "dbo.tblFuncionarios.funNombre_Usuario AS Nombre, " & vbCrLf &
                               "dbo.tblFuncionarios.funPuesto AS Puesto, " & vbCrLf &
                               "dbo.tblFuncionarios.funExtension AS Extencion, " & vbCrLf &
                               "dbo.tblFuncionarios.funEstacion AS Estacion " & vbCrLf &
                               "FROM " & vbCrLf &
                               "dbo.tblFuncionarios " & vbCrLf &
                               "WHERE " & vbCrLf &
                               "dbo.tblFuncionarios.funNombre_Usuario = '" & SqlTexto(Nombre) & "'", Nothing).Tables(0)
        If ds.Rows.Count > 0 Then
            ' The Id text is converted to Integer implicitly on assignment.
            Info_Funcionarios.Id = ds.Rows(0).Item("Id").ToString
            Info_Funcionarios.noEmpleado = ds.Rows(0).Item("No_Empleado").ToString.Trim
            Info_Funcionarios.Nombre = ds.Rows(0).Item("Nombre").ToString.Trim
            Info_Funcionarios.Puesto = ds.Rows(0).Item("Puesto").ToString.Trim
            Info_Funcionarios.NoEstacion = ds.Rows(0).Item("Estacion").ToString.Trim
            Info_Funcionarios.Ext = ds.Rows(0).Item("Extencion").ToString.Trim
        End If
        Return Info_Funcionarios
    End Function

    'Duplica las comillas simples de un texto que va dentro de una consulta
    Private Function SqlTexto(ByVal valor As String) As String
        ' Example: it's becomes it''s, which SQL Server reads back as a single quote inside a
        ' '...' literal.
        Return Replace(valor, "'", "''")
    End Function
End Class
