' Imports asset-control catalogs from a user-chosen Excel workbook into SQL tables, one catalog
' after another, all from one button handler on the UI thread. Name-only catalogs go through
' catsimple or catsimpleANT. Catalogs tied to a parent go through catrel1 or catrel2 together with
' a DataSet of parent ids and names. The company, asset class, cost center and employee sheets are
' upserted inline: each row builds an IF NOT EXISTS … INSERT … ELSE UPDATE batch and runs it
' through pfExecQuery. Each catalog runs only when its checkbox is checked, and per-row outcomes
' are tallied into DataGridView1 while pgbProgreso tracks stages and pgb tracks rows.
Imports System.Data.OleDb
Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step, including every database call, runs synchronously inside this click handler.
    ''' Nothing is imported unless the user confirms a file in the dialog.
    ''' </summary>
    Private Sub lfImportarCatalogos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lfImportarCatalogos.Click

        ' pgbProgreso measures stages on a fixed 0 to 20 scale. Each stage below assigns its own
        ' hard-coded value, and the last stage sets 20.
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0

        lblProgreso.Text = "Iniciando Importación."
        ' DoEvents lets the label repaint before the modal dialog takes over the message loop.
        Application.DoEvents()

        lblProgreso.Text = "Seleccione archivo Importación."

        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so the *.xlsx entry is preselected.
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"
        Dim f As String
        Dim c As OleDbConnection
        ' ds is reused, first for the Empresa sheet and then for Claseactivo. ds_ce and ds_fu keep
        ' the CentroCostos and Funcionarios sheets for their own loops.
        Dim ds, ds_ce, ds_fu As DataSet
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' f, the chosen workbook path, is passed to every catalog helper and is also embedded
            ' in the OLE DB connection string below.
            f = openFileDialog1.FileName

            'Tipo propiedad
            lblProgreso.Text = "Tipo de propiedad..."
            pgbProgreso.Value = 1
            Application.DoEvents()

            ' Each catsimple call passes a target table, its name column, a third string and the
            ' workbook path. All reading and writing for that catalog happens inside the helper.
            If ctp.Checked Then
                catsimple("tblTipoPropiedad", "NombreTP", "TipoPropiedad", f)
            End If

            'Region
            lblProgreso.Text = "Region..."
            pgbProgreso.Value = 2
            Application.DoEvents()
            If cre.Checked Then
                catsimple("tblRegion", "NombreRegion", "Region", f)
            End If
            'Estación
            lblProgreso.Text = "Estación..."
            pgbProgreso.Value = 3
            Application.DoEvents()
            If ces.Checked Then
                catsimple("tblEstacion", "NombreEstacion", "Estacion", f)
            End If
            'Descripcion
            lblProgreso.Text = "Descripcion..."
            pgbProgreso.Value = 4
            Application.DoEvents()
            If cde.Checked Then
                catsimple("tblDescripcion", "NombreDescripcion", "Descripcion", f)
            End If
            'Marca
            lblProgreso.Text = "Marca..."
            pgbProgreso.Value = 5
            Application.DoEvents()
            If cma.Checked Then
                catsimple("tblMarca", "NombreMarca", "Marcas", f)
            End If
            'Area
            lblProgreso.Text = "Area..."
            pgbProgreso.Value = 6
            Application.DoEvents()
            If car.Checked Then
                catsimple("tblArea", "NombreArea", "Areas", f)
            End If

            'Modelo
            lblProgreso.Text = "Modelo..."
            pgbProgreso.Value = 12
            Application.DoEvents()
            If cmo.Checked Then
                catsimple("tblModelo", "NombreModelo", "Modelos", f)
            End If

            'Empresa
            lblProgreso.Text = "Empresa..."
            pgbProgreso.Value = 7
            Application.DoEvents()

            ' The path is wrapped in single quotes inside the connection string. The connection is
            ' never opened explicitly, because OleDbDataAdapter.Fill opens a closed connection for
            ' the read and closes it again.
            c = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & f & " '; Extended Properties=Excel 8.0;")
            Dim cont As Integer = 0
            Dim err As Integer = 0
            Dim ins As Integer = 0
            Dim rep As Integer = 0
            ' This sheet is read even when cem is unchecked, so the workbook needs an Empresa
            ' sheet for the handler to get past this point. The "Table" to "Test" mapping only
            ' renames the filled table, and the code reaches it as ds.Tables(0).
            Dim dataadapter As New System.Data.OleDb.OleDbDataAdapter("select * from [Empresa$]", c)
            dataadapter.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            dataadapter.Fill(ds)
            Dim z As Integer = 0
            ' Row progress starts at 1 with step 1 and a maximum of row count minus 1, floored at
            ' 1. For 50 rows, Maximum is 49. After 48 steps the bar sits at 49, and later steps
            ' stay there because a ProgressBar value never exceeds Maximum. An empty sheet still
            ' gets a valid 1..1 range.
            pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1
            Dim q As String = ""
            err = 0
            cont = 0
            ins = 0
            rep = 0
            If cem.Checked Then
                For Each r As DataRow In ds.Tables(0).Rows
                    cont = cont + 1
                    q = ""
                    ' Companies are keyed by column 0 after Trim and ToUpper. Single quotes are
                    ' doubled so the name stays inside its SQL literal, so " o'brien " becomes
                    ' 'O''BRIEN'. Column 1 goes to SociedadSAP with the same treatment.
                    q = q & "IF (NOT EXISTS(SELECT * FROM tblEmpresa WHERE NombreEmpresa = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                    q = q & "  BEGIN"
                    q = q & " INSERT INTO tblEmpresa(NombreEmpresa, SociedadSAP) "
                    q = q & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', '" & r(1).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                    q = q & "END"
                    q = q & " ELSE"

                    q = q & " BEGIN"
                    ' The UPDATE writes NombreEmpresa with the same value its WHERE clause
                    ' matches, so for an existing company only SociedadSAP changes.
                    q = q & " UPDATE tblEmpresa SET NombreEmpresa = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', SociedadSAP = '" & r(1).ToString.Trim.ToUpper.Replace("'", "''") & "' where NombreEmpresa = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    q = q & " END"

                    ' The string returned by pfExecQuery is classified in a fixed order. If it
                    ' contains "-" the row counts as repeated. Otherwise, if it contains "0" it
                    ' counts as an error. Anything else counts as new. A result holding both
                    ' characters therefore counts as repeated.
                    q = pfExecQuery(q, Nothing)
                    If q.Contains("-") Then
                        rep = rep + 1
                    Else
                        If q.Contains("0") Then
                            err = err + 1
                            Try
                                ' cont is the 1-based position of the row among the rows the
                                ' adapter returned, so the grid shows which data row failed.
                                ' Exceptions from adding grid rows are swallowed so the import
                                ' keeps going.
                                Me.DataGridView1.Rows.Add(New String() {"EMPRESA", r(0).ToString.Trim.ToUpper, "ERROR", cont.ToString})
                            Catch ex As Exception
                            End Try
                        Else
                            ins = ins + 1
                        End If
                    End If
                    pgb.PerformStep()
                    Application.DoEvents()
                Next
                ' After the loop, three summary rows are appended for the catalog: repeated, new
                ' and error counts. Each add is guarded on its own.
                Try
                    Me.DataGridView1.Rows.Add(New String() {"EMPRESA", "", "REPETIDOS", rep.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"EMPRESA", "", "NUEVOS", ins.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"EMPRESA", "", "ERRORES", err.ToString})
                Catch ex As Exception
                End Try
            End If

            'Clase de activo
            lblProgreso.Text = "Clase de Activo..."
            pgbProgreso.Value = 8
            Application.DoEvents()
            ' The asset class sheet is read through the same connection and is also required
            ' whether or not cca is checked. The counters are reset here so the asset class
            ' tallies do not include the company results.
            Dim dataadapter1 As New System.Data.OleDb.OleDbDataAdapter("select * from [Claseactivo$]", c)
            dataadapter1.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            dataadapter1.Fill(ds)
            err = 0
            cont = 0
            ins = 0
            rep = 0
            Dim a As Integer = 0
            pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1

            If cca.Checked Then
                For Each r As DataRow In ds.Tables(0).Rows
                    cont = cont + 1
                    q = ""
                    q = q & "IF (NOT EXISTS(SELECT * FROM tblClaseActivo WHERE NombreCA = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                    q = q & "  BEGIN"
                    q = q & " INSERT INTO tblClaseActivo(NombreCA, CodigoSAP) "
                    ' CodigoSAP is written unquoted through Val, which reads the leading number of
                    ' the text. "12abc" gives 12, and a blank or non-numeric cell gives 0. The
                    ' UPDATE branch only changes CodigoSAP, because the name is the key.
                    q = q & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(r(1).ToString.Trim) & ") "
                    q = q & " END"
                    q = q & " ELSE"
                    q = q & " BEGIN"
                    q = q & " UPDATE tblClaseActivo SET  CodigoSAP = " & Val(r(1).ToString.Trim) & " WHERE NombreCA = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    q = q & " END"
                    q = pfExecQuery(q, Nothing)
                    If q.Contains("-") Then
                        rep = rep + 1
                    Else
                        If q.Contains("0") Then
                            err = err + 1
                            Try
                                Me.DataGridView1.Rows.Add(New String() {"CLASE ACTIVO", r(0).ToString.Trim.ToUpper, "ERROR", cont.ToString})
                            Catch ex As Exception
                            End Try
                        Else
                            ins = ins + 1
                        End If
                    End If
                    If a < 10 Then
                        a = a + 1
                    Else
                        a = 1
                    End If
                    pgb.PerformStep()
                    Application.DoEvents()
                Next
                Try
                    Me.DataGridView1.Rows.Add(New String() {"CLASE ACTIVO", "", "REPETIDOS", rep.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"CLASE ACTIVO", "", "NUEVOS", ins.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"CLASE ACTIVO", "", "ERRORES", err.ToString})
                Catch ex As Exception
                End Try
            End If

            'Cargar los identificadores de la selección
            lblProgreso.Text = "Cargando identificadores..."
            pgbProgreso.Value = 9
            Application.DoEvents()
            ' These id/name lookups are read from the database after the company and asset class
            ' imports, so rows inserted moments ago are included. They feed the parent-linked
            ' catalogs that follow.
            Dim ds_ca As DataSet = getDataset("SELECT idClaseActivo, NombreCA FROM tblClaseActivo")
            Dim ds_e As DataSet = getDataset("SELECT idEmpresa, NombreEmpresa FROM tblEmpresa")
            Dim ds_ma As DataSet = getDataset("SELECT idMarca, NombreMarca FROM tblMarca")
            Dim ds_re As DataSet = getDataset("SELECT idRegion, NombreRegion FROM tblRegion")
            'unidad de negocio
            lblProgreso.Text = "Unidad de negocio..."
            pgbProgreso.Value = 10
            Application.DoEvents()
            If cun.Checked Then
                ' Business units are linked to companies: catrel1 receives the child table, its
                ' name column, the foreign key column, a fourth string, the workbook and the
                ' parent lookup ds_e.
                Call catrel1("tblUnidadNegocio", "NombreUN", "idEmpresa", "UnidadNegocio", f, ds_e)
            End If
            ' ds_un is read only after the business unit import so that the cost center matching
            ' below can find units created in this run.
            Dim ds_un As DataSet = getDataset("SELECT idUnidadNegocio, NombreUN FROM tblUnidadNegocio")
            'tipo de activo
            lblProgreso.Text = "Tipo de Activo..."
            pgbProgreso.Value = 11
            Application.DoEvents()
            If cta.Checked Then
                ' Asset types are linked to asset classes through ds_ca, which was read after the
                ' asset class upserts.
                Call catrel1("tblTipoActivo", "NombreTA", "idClaseActivo", "TipoActivo", f, ds_ca)
            End If

            'modelo
            lblProgreso.Text = "Modelo..."
            pgbProgreso.Value = 12
            Application.DoEvents()
            If cmo.Checked Then
                Call catsimple("tblModelo", "NombreModelo", "Modelos", f)
            End If

            lblProgreso.Text = "Tipo de Ubicacion..."
            pgbProgreso.Value = 13
            Application.DoEvents()
            If cub.Checked Then
                ' Locations take their parent id from ds_re, the region lookup read after the
                ' region catalog was imported near the start.
                Call catrel1("tblUbicacion", "NombreUbicacion", "idRegion", "Ubicacion", f, ds_re)
            End If
            lblProgreso.Text = "Edificio..."
            pgbProgreso.Value = 14
            Application.DoEvents()
            ' ds_ub must be read after the location import. Buildings need two parents, and
            ' catrel2 receives both the location lookup and the business unit lookup.
            Dim ds_ub As DataSet = getDataset("SELECT idUbicacion, NombreUbicacion FROM tblUbicacion")
            If ced.Checked Then
                Call catrel2("tblEdificio", "NombreEdificio", "idUbicacion", "idUN", "Edificio", f, ds_ub, ds_un)
            End If
            'piso
            lblProgreso.Text = "Pisos..."
            pgbProgreso.Value = 15
            Application.DoEvents()
            ' The building lookup is refreshed here, after the building import, before floors are
            ' linked to it.
            Dim ds_ed As DataSet = getDataset("SELECT idEdificio, NombreEdificio FROM tblEdificio")
            If cpi.Checked Then
                Call catrel1("tblPiso", "NombrePiso", "idEdificio", "Piso", f, ds_ed)
            End If
            ' The cost center and employee sheets are both filled up front, whatever their
            ' checkboxes say, and share the connection c.
            Dim datadapter2 As New System.Data.OleDb.OleDbDataAdapter("select * from [CentroCostos$]", c)
            datadapter2.TableMappings.Add("Table", "Test")
            ds_ce = New DataSet()
            datadapter2.Fill(ds_ce)

            Dim datadapter3 As New System.Data.OleDb.OleDbDataAdapter("select * from [Funcionarios$]", c)
            datadapter3.TableMappings.Add("Table", "Test")
            ds_fu = New DataSet()
            datadapter3.Fill(ds_fu)

            Dim f_idUNC As String = ""
            Dim f_EsUN As Boolean = False
            'Tipo de centro de costos
            lblProgreso.Text = "Tipo de Centro de Costos..."
            pgbProgreso.Value = 16
            Application.DoEvents()
            ' In this loop PerformStep and DoEvents run at the top of each row, before its query,
            ' so the bar advances even for rows that are skipped as unmatched.
            pgb.Maximum = Math.Max(ds_ce.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1
            z = 0
            rep = 0
            ins = 0
            err = 0
            If ccc.Checked Then
                For Each r As DataRow In ds_ce.Tables(0).Rows
                    z = z + 1
                    f_EsUN = False
                    f_idUNC = ""
                    pgb.PerformStep()
                    Application.DoEvents()
                    'verificar si existe la unidad de negocio
                    For Each r_un As DataRow In ds_un.Tables(0).Rows
                        If r(2).ToString.Trim.ToUpper = r_un(1).ToString.Trim.ToUpper Then
                            'si existe la UNC
                            f_EsUN = True
                            f_idUNC = r_un(0).ToString
                            Exit For
                        End If
                    Next
                    If f_EsUN Then
                        'si existe la UNC
                        q = ""
                        ' A cost center is keyed by name plus business unit id. The same name
                        ' under two different units creates two rows, and the UPDATE only touches
                        ' the row with that pair.
                        q = q & "IF (NOT EXISTS(SELECT * FROM tblCentroCostos WHERE NombreCC = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "' and idUnidadNegocio = " & Val(f_idUNC) & ")) "
                        q = q & "  BEGIN"
                        q = q & " INSERT INTO tblCentroCostos(NombreCC,CodigoSAPCC, idUnidadNegocio, LineaNegocio) "
                        ' Column 1, the SAP code, is quote-escaped but neither trimmed nor
                        ' upper-cased, unlike the other columns. Column 3 fills LineaNegocio.
                        ' Val(f_idUNC) turns the looked-up id text into a number.
                        q = q & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', '" & r(1).ToString.Replace("'", "''") & "', " & Val(f_idUNC) & ", '" & r(3).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                        q = q & " END"
                        q = q & " ELSE"
                        q = q & "  BEGIN"
                        q = q & " UPDATE tblCentroCostos SET NombreCC = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', CodigoSAPCC = '" & r(1).ToString.Replace("'", "''") & "', idUnidadNegocio = " & Val(f_idUNC) & ", LineaNegocio = '" & r(3).ToString.Trim.ToUpper.Replace("'", "''") & "'  WHERE NombreCC = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "' and idUnidadNegocio = " & Val(f_idUNC)
                        q = q & " END"

                        q = pfExecQuery(q, Nothing)

                        If q.Contains("-") Then
                            rep = rep + 1
                        Else
                            If q.Contains("0") Then
                                err = err + 1
                                Try
                                    Me.DataGridView1.Rows.Add(New String() {"CENTRO DE COSTOS", r(0).ToString.Trim.ToUpper, "ERROR", z.ToString})
                                Catch ex As Exception
                                End Try
                            Else
                                ins = ins + 1
                            End If
                        End If
                    Else
                        'si no
                        err = err + 1
                        Try
                            Me.DataGridView1.Rows.Add(New String() {"CENTRO DE COSTOS", r(0).ToString.Trim.ToUpper, "SIN RELACION", z.ToString})
                        Catch ex As Exception
                        End Try
                    End If
                Next
                Try
                    Me.DataGridView1.Rows.Add(New String() {"CENTRO DE COSTOS", "", "REPETIDOS", rep.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"CENTRO DE COSTOS", "", "NUEVOS", ins.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"CENTRO DE COSTOS", "", "ERRORES", err.ToString})
                Catch ex As Exception
                End Try
            End If
            'fin centro de costos

            lblProgreso.Text = "Funcionarios..."
            pgbProgreso.Value = 17
            Application.DoEvents()
            'Funcionarios
            pgb.Maximum = Math.Max(ds_fu.Tables(0).Rows.Count - 1, 1)
            pgb.Minimum = 1
            pgb.Value = 1
            pgb.Step = 1
            ins = 0
            rep = 0
            err = 0
            z = 0
            If cfu.Checked Then
                For Each r As DataRow In ds_fu.Tables(0).Rows
                    ' z is the 1-based data row position reported in the grid for failed employee
                    ' rows. The f_EsUN and f_idUNC resets have no effect on this loop.
                    z = z + 1
                    f_EsUN = False
                    f_idUNC = ""
                    pgb.PerformStep()
                    Application.DoEvents()
                    q = ""
                    ' Employees are keyed by column 0 after Trim and ToUpper. Columns 1 to 3 fill
                    ' name, position and mail, and all of them are upper-cased, the mail included.
                    q = q & "IF (NOT EXISTS(SELECT * FROM tblFuncionarios WHERE funNo_Empleado = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                    q = q & "  BEGIN"
                    q = q & " INSERT INTO tblFuncionarios(funNo_Empleado,funNombre_Usuario, funPuesto, fun_mail) "
                    q = q & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', '" & r(1).ToString.Trim.ToUpper.Replace("'", "''") & "', '" & r(2).ToString.Trim.ToUpper.Replace("'", "''") & "','" & r(3).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                    q = q & " END"
                    q = q & " ELSE"
                    q = q & "  BEGIN"
                    q = q & " UPDATE tblFuncionarios SET funNo_Empleado = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "',funNombre_Usuario = '" & r(1).ToString.Trim.ToUpper.Replace("'", "''") & "', funPuesto = '" & r(2).ToString.Trim.ToUpper.Replace("'", "''") & "', fun_mail = '" & r(3).ToString.Trim.ToUpper.Replace("'", "''") & "'  WHERE funNo_Empleado = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    q = q & " END"

                    q = pfExecQuery(q, Nothing)

                    ' The same pfExecQuery result rule applies here: a "-" means repeated,
                    ' otherwise a "0" means an error, and anything else means new.
                    If q.Contains("-") Then
                        rep = rep + 1
                    Else
                        If q.Contains("0") Then
                            err = err + 1
                            Try
                                Me.DataGridView1.Rows.Add(New String() {"FUNCIONARIOS", r(0).ToString.Trim.ToUpper, "ERROR", z.ToString})
                            Catch ex As Exception
                            End Try
                        Else
                            ins = ins + 1
                        End If
                    End If

                Next
                Try
                    Me.DataGridView1.Rows.Add(New String() {"FUNCIONARIOS", "", "REPETIDOS", rep.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"FUNCIONARIOS", "", "NUEVOS", ins.ToString})
                Catch ex As Exception
                End Try
                Try
                    Me.DataGridView1.Rows.Add(New String() {"FUNCIONARIOS", "", "ERRORES", err.ToString})
                Catch ex As Exception
                End Try
            End If

            'puestos
            lblProgreso.Text = "Puestos..."
            pgbProgreso.Value = 18
            Application.DoEvents()
            If cpu.Checked Then
                ' Positions and conservation states go through catsimpleANT, which takes the same
                ' first four arguments as catsimple plus a trailing 0.
                catsimpleANT("tblPuesto", "puePuesto", "Puestos", f, 0)
            End If

            'estado de conservacion
            lblProgreso.Text = "Estado de Conservación..."
            pgbProgreso.Value = 19
            Application.DoEvents()
            If cec.Checked Then
                catsimpleANT("tblEdoConserv", "edoEdoConserv", "EstadoConservacion", f, 0)
            End If

            lblProgreso.Text = "Importación finalizada..."
            ' The stage bar reaches its maximum only after every enabled catalog has finished.
            pgbProgreso.Value = 20
            Application.DoEvents()

            ' c was opened and closed by each Fill call, so Close here finds it already closed and
            ' has no further effect.
            c.Close()
        End If


    End Sub

End Class
