' Imports catalog data from an Excel workbook the user picks into SQL tables, one catalog at a
' time, each gated by its own checkbox. The click handler runs a fixed sequence: simple catalogs
' through catsimple, then direct upserts for Empresa and Clase de Activo, then dependent catalogs
' through catrel1 and catrel2, then cost centers and staff, and finally catsimpleANT tables.
' Parent catalogs must be written before their children are matched, so each id/name lookup
' dataset is reread from the database only after its own table has been imported. Each upsert
' result string from pfExecQuery is sorted into repeated, new or error counts. Per-row problems
' and per-section totals are appended to DataGridView1, while pgbProgreso tracks stages and pgb
' tracks rows.
Imports System.Data.OleDb
Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a T-SQL string literal built by
    ''' concatenation, e.g. O'NEIL becomes O''NEIL. Callers pass the ToString result of a row cell.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the whole import synchronously on the UI thread. The repeated Application.DoEvents
    ''' calls let the label and both progress bars repaint between steps while rows are being
    ''' written.
    ''' </summary>
    Private Sub lfImportarCatalogos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lfImportarCatalogos.Click
        ' pgbProgreso counts stages from 0 to 20, one value per catalog step. It advances even
        ' when that catalog's checkbox is cleared.
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Importación."
        Application.DoEvents()

        'Pide abrir el archivo excel
        Dim ifName As String
        lblProgreso.Text = "Seleccione archivo Importación."
        Dim MyOpenFileDialog As New OpenFileDialog()

        ' Set the Filter property with the file types to include in the Open dialog.
        With MyOpenFileDialog
            ' FilterIndex is 1-based, so index 1 selects the .xlsx entry first and the second
            ' entry lets any file through.
            .Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Import data from Excel file"
        End With
        ' Reused by the Empresa and Clase de Activo loops, which clear it before building each
        ' row's statement.
        Dim query As String = ""

        ' If the dialog is cancelled, nothing else runs: no workbook is read and no table is
        ' touched.
        If (MyOpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK) Then

            'Lee el archivo y el path
            ifName = MyOpenFileDialog.FileName
            lblProgreso.Text = "Tipo de propiedad..."
            pgbProgreso.Value = 1
            Application.DoEvents()

            If ctp.Checked = True Then
                ' Each simple catalog call passes the target table, its name column, a source name
                ' and the chosen path. The checkbox only skips the call, not the progress update
                ' before it.
                catsimple("tblTipoPropiedad", "NombreTP", "TipoPropiedad", ifName)
            End If

            lblProgreso.Text = "Region..."
            pgbProgreso.Value = 2
            Application.DoEvents()
            If cre.Checked = True Then
                catsimple("tblRegion", "NombreRegion", "Region", ifName)
            End If


            lblProgreso.Text = "Estación..."
            pgbProgreso.Value = 3
            Application.DoEvents()
            If ces.Checked = True Then
                catsimple("tblEstacion", "NombreEstacion", "Estacion", ifName)
            End If

            lblProgreso.Text = "Descripcion..."
            pgbProgreso.Value = 4
            Application.DoEvents()
            If cde.Checked = True Then
                catsimple("tblDescripcion", "NombreDescripcion", "Descripcion", ifName)
            End If

            lblProgreso.Text = "Marca..."
            pgbProgreso.Value = 5
            Application.DoEvents()
            If cma.Checked = True Then
                catsimple("tblMarca", "NombreMarca", "Marcas", ifName)
            End If

            lblProgreso.Text = "Area..."
            pgbProgreso.Value = 6
            Application.DoEvents()
            If car.Checked = True Then
                catsimple("tblArea", "NombreArea", "Areas", ifName)
            End If

            lblProgreso.Text = "Modelo..."
            pgbProgreso.Value = 12
            Application.DoEvents()
            If cmo.Checked = True Then
                catsimple("tblModelo", "NombreModelo", "Modelos", ifName)
            End If

            lblProgreso.Text = "Empresa..."
            pgbProgreso.Value = 7
            Application.DoEvents()

            'Empresa
            Dim cEmpresa As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + ifName + " '; Extended Properties=Excel 8.0;")

            Dim qEmpresa As String = ""
            Dim insertEmpresa As Integer = 0
            Dim errores2 As Integer = 0
            Dim repetidos As Integer
            Dim nuevos As Integer
            Dim errorArray As String()

            Dim dsEmpresa As DataSet
            Dim dsClaseactivo As DataSet
            Dim dsMarca As DataSet
            Dim dsUnidadNegocio As DataSet
            Dim dsUbicacion As DataSet
            Dim dsCentroC As DataSet
            Dim dsFuncionarios As DataSet
            Dim dsRes As DataSet


            ' The ACE provider exposes each worksheet as a table whose name ends in $, here the
            ' Empresa sheet. Fill opens and closes the closed connection by itself. The sheet is
            ' read whether or not cem is checked, so the workbook needs it for the import to go
            ' on.
            Dim dad2 As New OleDbDataAdapter("select * from [Empresa$]", cEmpresa)
            ' Maps the adapter's default table name to Test; the code below reaches the table only
            ' by index 0.
            dad2.TableMappings.Add("Table", "Test")
            dsEmpresa = New DataSet
            dad2.Fill(dsEmpresa)
            Dim contInsertarEmpresa As Integer = 0
            ' With 5 sheet rows the range is 1 to 4, and PerformStep stops at the maximum. An
            ' empty sheet gives Math.Max(-1, 1) = 1, so Maximum never drops below Minimum.
            pgb.Maximum = Math.Max(dsEmpresa.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1

            Dim errorFra As String = ""

            ' These counters are shared by all sections and reset before each one. repetidos,
            ' nuevos and errores2 feed the totals rows, and insertEmpresa gives the 1-based row
            ' number shown beside each error.
            errores2 = 0
            insertEmpresa = 0
            nuevos = 0
            repetidos = 0

            If cem.Checked = True Then
                For Each dataR As DataRow In dsEmpresa.Tables(0).Rows
                    insertEmpresa = insertEmpresa + 1
                    errorFra = ""
                    qEmpresa = ""

                    query = ""
                    ' Upsert keyed on the trimmed, upper-cased name in column 0. An unknown name
                    ' is inserted with column 1 as SociedadSAP; a known one has its SociedadSAP
                    ' overwritten. Because of the trim and upper-casing, ' norte ' and 'NORTE'
                    ' land on the same row.
                    query = query & "IF (NOT EXISTS(SELECT * FROM tblEmpresa WHERE NombreEmpresa = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "')) "
                    query = query & "  BEGIN"
                    query = query & " INSERT INTO tblEmpresa(NombreEmpresa, SociedadSAP) "
                    query = query & " VALUES('" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "', '" & EscaparSql(dataR(1).ToString.Trim.ToUpper) & "') "
                    query = query & "END"
                    query = query & " ELSE"
                    query = query & " BEGIN"
                    query = query & " UPDATE tblEmpresa SET NombreEmpresa = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "', SociedadSAP = '" & EscaparSql(dataR(1).ToString.Trim.ToUpper) & "' where NombreEmpresa = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "'"
                    query = query & " END"

                    qEmpresa = pfExecQuery(query, Nothing)
                    ' The string returned by pfExecQuery is classified by content, in this order:
                    ' any '-' counts as repeated, otherwise any '0' counts as an error, otherwise
                    ' the row is new. So '-1' is repeated, '0' is an error and '1' is new. Because
                    ' '-' is tested first, '-10' is still counted as repeated.
                    If qEmpresa.Contains("-") Then
                        repetidos = repetidos + 1
                    ElseIf qEmpresa.Contains("0") Then
                        errores2 = errores2 + 1
                        ' A failure to add a report row is caught, so the grid cannot stop the
                        ' import.
                        Try
                            ' Error rows hold four cells: section, offending name, status and the
                            ' row's 1-based position among the sheet's data rows.
                            errorArray = New String() {"EMPRESA", dataR(0).ToString.Trim.ToUpper, "ERROR", insertEmpresa.ToString()}
                            Me.DataGridView1.Rows.Add(errorArray)
                        Catch ex As Exception
                        End Try
                    Else
                        nuevos = nuevos + 1
                    End If


                    pgb.PerformStep()
                    Application.DoEvents()
                Next

                Try
                    ' Three totals rows close each section. Their empty name cell sets them apart
                    ' from per-row errors.
                    errorArray = New String() {"EMPRESA", "", "REPETIDOS", repetidos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray)
                Catch ex As Exception
                End Try
                Try
                    errorArray = New String() {"EMPRESA", "", "NUEVOS", nuevos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray)
                Catch ex As Exception
                End Try
                Try
                    errorArray = New String() {"EMPRESA", "", "ERRORES", errores2.ToString}
                    Me.DataGridView1.Rows.Add(errorArray)
                Catch ex As Exception
                End Try


            End If
            'Clase Activo
            lblProgreso.Text = "Clase de Activo..."
            pgbProgreso.Value = 8
            Application.DoEvents()

            ' Claseactivo is read even when cca is cleared. Column 0 is the class name and column
            ' 1 is its SAP code.
            Dim dad3 As New OleDbDataAdapter("select * from [Claseactivo$]", cEmpresa)
            dad3.TableMappings.Add("Table", "Test")
            dsClaseactivo = New DataSet
            dad3.Fill(dsClaseactivo)

            errores2 = 0
            insertEmpresa = 0
            nuevos = 0
            repetidos = 0
            pgb.Maximum = Math.Max(dsClaseactivo.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1

            If cca.Checked = True Then
                For Each dataR As DataRow In dsClaseactivo.Tables(0).Rows
                    insertEmpresa = insertEmpresa + 1
                    errorFra = ""
                    qEmpresa = ""

                    query = ""
                    query = query & "IF (NOT EXISTS(SELECT * FROM tblClaseActivo WHERE NombreCA = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "')) "
                    query = query & "  BEGIN"
                    query = query & " INSERT INTO tblClaseActivo(NombreCA, CodigoSAP) "
                    ' Val turns the code cell into a number written unquoted into the SQL. For
                    ' example, '0045' gives 45, '12AB' gives 12, and text with no leading digits
                    ' gives 0, so the value stays numeric whatever the cell holds.
                    query = query & " VALUES('" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "', " & Val(dataR(1).ToString.Trim) & ") "
                    query = query & " END"
                    query = query & " ELSE"
                    query = query & " BEGIN"
                    ' Unlike the Empresa update, only CodigoSAP changes here, because the name is
                    ' the match key.
                    query = query & " UPDATE tblClaseActivo SET  CodigoSAP = " & Val(dataR(1).ToString.Trim) & " WHERE NombreCA = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "'"
                    query = query & " END"
                    qEmpresa = pfExecQuery(query, Nothing)
                    If qEmpresa.Contains("-") Then
                        repetidos = repetidos + 1
                    ElseIf qEmpresa.Contains("0") Then
                        ' Same classification of the result string as in the Empresa loop.
                        errores2 = errores2 + 1
                        Try
                            errorArray = New String() {"CLASE ACTIVO", dataR(0).ToString.Trim.ToUpper, "ERROR", insertEmpresa.ToString()}
                            Me.DataGridView1.Rows.Add(errorArray)
                        Catch ex As Exception
                        End Try
                    Else
                        nuevos = nuevos + 1
                    End If

                    If contInsertarEmpresa < 10 Then
                        contInsertarEmpresa = contInsertarEmpresa + 1
                    Else
                        contInsertarEmpresa = 1
                    End If
                    pgb.PerformStep()
                    Application.DoEvents()
                Next

                Try
                    errorArray = New String() {"CLASE ACTIVO", "", "REPETIDOS", repetidos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray)
                Catch ex As Exception
                End Try
                Try
                    errorArray = New String() {"CLASE ACTIVO", "", "NUEVOS", nuevos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray)
                Catch ex As Exception
                End Try
                Try
                    errorArray = New String() {"CLASE ACTIVO", "", "ERRORES", errores2.ToString}
                    Me.DataGridView1.Rows.Add(errorArray)
                Catch ex As Exception
                End Try

            End If

            lblProgreso.Text = "Cargando identificadores..."
            pgbProgreso.Value = 9
            Application.DoEvents()

            'Carga Data Set de Relacones
            'Clase Activo
            dsClaseactivo = getDataset("SELECT idClaseActivo, NombreCA FROM tblClaseActivo")
            ' The id/name lookups (id in column 0, name in column 1) are reread only now, after
            ' Empresa and Clase de Activo have been written, so rows inserted a moment ago can be
            ' matched by the dependent catalogs below.
            dsEmpresa = getDataset("SELECT idEmpresa, NombreEmpresa FROM tblEmpresa")
            dsMarca = getDataset("SELECT idMarca, NombreMarca FROM tblMarca")
            dsRes = getDataset("SELECT idRegion, NombreRegion FROM tblRegion")


            lblProgreso.Text = "Unidad de negocio..."
            pgbProgreso.Value = 10
            Application.DoEvents()

            'Unidad Negocio
            If cun.Checked = True Then
                ' catrel1 receives the child table, its name column, the foreign key column, a
                ' source name, the path and the parent id/name dataset to resolve against. Here
                ' business units point to Empresa.
                catrel1("tblUnidadNegocio", "NombreUN", "idEmpresa", "UnidadNegocio", ifName, dsEmpresa)
            End If
            ' Reloaded after the business-unit import because Edificio and the cost-center
            ' matching below both need its ids.
            dsUnidadNegocio = getDataset("SELECT idUnidadNegocio, NombreUN FROM tblUnidadNegocio")

            lblProgreso.Text = "Tipo de Activo..."
            pgbProgreso.Value = 11
            Application.DoEvents()

            'Tipo Activo
            If cta.Checked = True Then
                ' Asset types resolve their parent against Clase de Activo through idClaseActivo.
                catrel1("tblTipoActivo", "NombreTA", "idClaseActivo", "TipoActivo", ifName, dsClaseactivo)
            End If

            lblProgreso.Text = "Modelo..."
            pgbProgreso.Value = 12
            Application.DoEvents()

            If cmo.Checked = True Then
                catsimple("tblModelo", "NombreModelo", "Modelos", ifName)
            End If

            lblProgreso.Text = "Tipo de Ubicacion..."
            pgbProgreso.Value = 13
            Application.DoEvents()

            'Ubicacion
            If cub.Checked = True Then
                ' Ubicacion resolves its parent against tblRegion through dsRes.
                catrel1("tblUbicacion", "NombreUbicacion", "idRegion", "Ubicacion", ifName, dsRes)
            End If

            lblProgreso.Text = "Edificio..."
            pgbProgreso.Value = 14
            Application.DoEvents()

            ' Read after Ubicacion is written so Edificio can match newly added locations.
            dsUbicacion = getDataset("SELECT idUbicacion, NombreUbicacion FROM tblUbicacion")
            If ced.Checked = True Then
                ' catrel2 takes two foreign keys, idUbicacion and idUN, resolved against the
                ' location and business-unit datasets in that order.
                catrel2("tblEdificio", "NombreEdificio", "idUbicacion", "idUN", "Edificio", ifName, dsUbicacion, dsUnidadNegocio)
            End If
            Dim dsEdificio As DataSet

            lblProgreso.Text = "Pisos..."
            pgbProgreso.Value = 15
            Application.DoEvents()

            ' Buildings are reread after their import so Piso can reference them.
            dsEdificio = getDataset("SELECT idEdificio, NombreEdificio FROM tblEdificio")
            If cpi.Checked = True Then
                catrel1("tblPiso", "NombrePiso", "idEdificio", "Piso", ifName, dsEdificio)
            End If


            'Centros de costos y funcionarios

            'CentroCostos$ A: NOMBRE B:SAP C:UNIDAD NEGOCIO

            Dim dadDirectorio As New OleDbDataAdapter("select * from [CentroCostos$]", cEmpresa)
            dadDirectorio.TableMappings.Add("Table", "Test")
            dsCentroC = New DataSet
            ' Both the cost-center and staff sheets are filled here regardless of ccc and cfu, so
            ' the workbook needs both sheets.
            dadDirectorio.Fill(dsCentroC)

            Dim dadFuncionarios As New OleDbDataAdapter("select * from [Funcionarios$]", cEmpresa)
            dadFuncionarios.TableMappings.Add("Table", "Test")
            dsFuncionarios = New DataSet
            dadFuncionarios.Fill(dsFuncionarios)

            ' Per-row state for cost centers: existeUn records whether column 2 matched a business
            ' unit, and idunidadNegocio holds that unit's id as text.
            Dim idunidadNegocio As String = ""
            Dim existeUn As Boolean = False

            'Centros de costos
            lblProgreso.Text = "Tipo de Centro de Costos..."
            pgbProgreso.Value = 16
            Application.DoEvents()

            pgb.Maximum = Math.Max(dsCentroC.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1

            ' rowFil is the 1-based sheet row shown in error rows for cost centers and staff. It
            ' takes the place of insertEmpresa in these sections.
            Dim rowFil = 0
            repetidos = 0
            nuevos = 0
            errores2 = 0

            If ccc.Checked = True Then
                For Each dataR As DataRow In dsCentroC.Tables(0).Rows
                    rowFil = rowFil + 1
                    existeUn = False
                    idunidadNegocio = ""

                    ' The row bar advances before any work on the row, so rows that end up as SIN
                    ' RELACION still move it.
                    pgb.PerformStep()
                    Application.DoEvents()

                    ' Linear search of all business units for one whose trimmed, upper-cased name
                    ' equals column 2 of the sheet row. The first match wins and GoTo leaves the
                    ' loop at once, so if unit names are duplicated, the earliest row in
                    ' dsUnidadNegocio is used.
                    For Each drUN As DataRow In dsUnidadNegocio.Tables(0).Rows
                        drUN.Item(1).ToString()
                        dataR.Item(2).ToString()
                        If dataR.Item(2).ToString.Trim.ToUpper = drUN.Item(1).ToString.Trim.ToUpper Then
                            existeUn = True
                            idunidadNegocio = drUN.Item(0).ToString
                            GoTo encontro_producto
                        End If
                    Next
encontro_producto:

                    ' With no matching unit, no SQL is sent: the row counts as an error and is
                    ' reported as SIN RELACION.
                    If existeUn = True Then
                        qEmpresa = ""
                        ' The key is the pair of name and unit id, so the same cost-center name
                        ' can exist once per business unit. Column 1 (the SAP code) is escaped but
                        ' kept as typed, without trim or upper-casing. Column 3 fills
                        ' LineaNegocio.
                        qEmpresa = qEmpresa & "IF (NOT EXISTS(SELECT * FROM tblCentroCostos WHERE NombreCC = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "' and idUnidadNegocio = " & Val(idunidadNegocio) & ")) "
                        qEmpresa = qEmpresa & "  BEGIN"
                        qEmpresa = qEmpresa & " INSERT INTO tblCentroCostos(NombreCC,CodigoSAPCC, idUnidadNegocio, LineaNegocio) "
                        qEmpresa = qEmpresa & " VALUES('" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "', '" & EscaparSql(dataR(1).ToString) & "', " & Val(idunidadNegocio) & ", '" & EscaparSql(dataR(3).ToString.Trim.ToUpper) & "') "
                        qEmpresa = qEmpresa & " END"
                        qEmpresa = qEmpresa & " ELSE"
                        qEmpresa = qEmpresa & "  BEGIN"
                        qEmpresa = qEmpresa & " UPDATE tblCentroCostos SET NombreCC = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "', CodigoSAPCC = '" & EscaparSql(dataR(1).ToString) & "', idUnidadNegocio = " & Val(idunidadNegocio) & ", LineaNegocio = '" & EscaparSql(dataR(3).ToString.Trim.ToUpper) & "' " & " WHERE NombreCC = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "' and idUnidadNegocio = " & Val(idunidadNegocio)
                        qEmpresa = qEmpresa & " END"

                        qEmpresa = pfExecQuery(qEmpresa, Nothing)
                        ' Same result classification as in the Empresa loop.
                        If qEmpresa.Contains("-") Then
                            repetidos = repetidos + 1
                        ElseIf qEmpresa.Contains("0") Then
                            errores2 = errores2 + 1
                            Try
                                Dim errorArray2 As String() = New String() {"CENTRO DE COSTOS", dataR(0).ToString.Trim.ToUpper, "ERROR", rowFil.ToString()}
                                Me.DataGridView1.Rows.Add(errorArray2)
                            Catch ex As Exception
                            End Try
                        Else
                            nuevos = nuevos + 1
                        End If
                    Else
                        ' Unmatched rows are counted in errores2, so the ERRORES total covers both
                        ' failed statements and rows without a business unit.
                        errores2 = errores2 + 1
                        Try
                            Dim errorArray2 As String() = New String() {"CENTRO DE COSTOS", dataR(0).ToString.Trim.ToUpper, "SIN RELACION", rowFil.ToString()}
                            Me.DataGridView1.Rows.Add(errorArray2)
                        Catch ex As Exception
                        End Try
                    End If
                Next

                Try
                    Dim errorArray2 As String() = New String() {"CENTRO DE COSTOS", "", "REPETIDOS", repetidos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray2)
                Catch ex As Exception
                End Try
                Try
                    Dim errorArray2 As String() = New String() {"CENTRO DE COSTOS", "", "NUEVOS", nuevos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray2)
                Catch ex As Exception
                End Try
                Try
                    Dim errorArray2 As String() = New String() {"CENTRO DE COSTOS", "", "ERRORES", errores2.ToString}
                    Me.DataGridView1.Rows.Add(errorArray2)
                Catch ex As Exception
                End Try

            End If

            lblProgreso.Text = "Funcionarios..."
            pgbProgreso.Value = 17
            Application.DoEvents()

            'funcionarios
            pgb.Maximum = Math.Max(dsFuncionarios.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1

            nuevos = 0
            repetidos = 0
            errores2 = 0
            rowFil = 0

            If cfu.Checked = True Then
                For Each dataR As DataRow In dsFuncionarios.Tables(0).Rows
                    rowFil = rowFil + 1
                    existeUn = False
                    idunidadNegocio = ""

                    pgb.PerformStep()
                    Application.DoEvents()
                    qEmpresa = ""
                    ' Staff rows are keyed on the employee number in column 0. Columns 1 to 3 fill
                    ' user name, position and mail, all upper-cased, mail included. No parent
                    ' lookup is involved, so every row sends a statement.
                    qEmpresa = qEmpresa & "IF (NOT EXISTS(SELECT * FROM tblFuncionarios WHERE funNo_Empleado = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "')) "
                    qEmpresa = qEmpresa & "  BEGIN"
                    qEmpresa = qEmpresa & " INSERT INTO tblFuncionarios(funNo_Empleado,funNombre_Usuario, funPuesto, fun_mail) "
                    qEmpresa = qEmpresa & " VALUES('" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "', '" & EscaparSql(dataR(1).ToString.Trim.ToUpper) & "', '" & EscaparSql(dataR(2).ToString.Trim.ToUpper) & "','" & EscaparSql(dataR(3).ToString.Trim.ToUpper) & "') "
                    qEmpresa = qEmpresa & " END"
                    qEmpresa = qEmpresa & " ELSE"
                    qEmpresa = qEmpresa & "  BEGIN"
                    qEmpresa = qEmpresa & " UPDATE tblFuncionarios SET funNo_Empleado = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "',funNombre_Usuario = '" & EscaparSql(dataR(1).ToString.Trim.ToUpper) & "', funPuesto = '" & EscaparSql(dataR(2).ToString.Trim.ToUpper) & "', fun_mail = '" & EscaparSql(dataR(3).ToString.Trim.ToUpper) & "' " & " WHERE funNo_Empleado = '" & EscaparSql(dataR(0).ToString.Trim.ToUpper) & "'"
                    qEmpresa = qEmpresa & " END"
                    qEmpresa = pfExecQuery(qEmpresa, Nothing)
                    If qEmpresa.Contains("-") Then
                        repetidos = repetidos + 1
                    ElseIf qEmpresa.Contains("0") Then
                        errores2 = errores2 + 1
                        Try
                            Dim errorArray2 As String() = New String() {"FUNCIONARIOS", dataR(0).ToString.Trim.ToUpper, "ERROR", rowFil.ToString()}
                            Me.DataGridView1.Rows.Add(errorArray2)
                        Catch ex As Exception
                        End Try
                    Else
                        nuevos = nuevos + 1
                    End If
                Next

                Try
                    Dim errorArray2 As String() = New String() {"FUNCIONARIOS", "", "REPETIDOS", repetidos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray2)
                Catch ex As Exception
                End Try
                Try
                    Dim errorArray2 As String() = New String() {"FUNCIONARIOS", "", "NUEVOS", nuevos.ToString}
                    Me.DataGridView1.Rows.Add(errorArray2)
                Catch ex As Exception
                End Try
                Try
                    Dim errorArray2 As String() = New String() {"FUNCIONARIOS", "", "ERRORES", errores2.ToString}
                    Me.DataGridView1.Rows.Add(errorArray2)
                Catch ex As Exception
                End Try

            End If
            'TABLAS EXTRA
            lblProgreso.Text = "Puestos..."
            pgbProgreso.Value = 18
            Application.DoEvents()

            If cpu.Checked = True Then
                ' The extra tables go through catsimpleANT, which takes one more integer argument,
                ' passed as 0 in both calls.
                catsimpleANT("tblPuesto", "puePuesto", "Puestos", ifName, 0)
            End If

            lblProgreso.Text = "Estado de Conservación..."
            pgbProgreso.Value = 19
            Application.DoEvents()

            If cec.Checked = True Then
                catsimpleANT("tblEdoConserv", "edoEdoConserv", "EstadoConservacion", ifName, 0)
            End If

            lblProgreso.Text = "Importación finalizada..."
            ' 20 is the Maximum of pgbProgreso, so the stage bar shows full once the import has
            ' finished.
            pgbProgreso.Value = 20
            Application.DoEvents()


            'Cierra la conexion e impoortacion
            cEmpresa.Close()

        End If

    End Sub

End Class
