' Checks an Excel asset layout and then imports it. The import button runs three stages in order:
' validaconteo, then validacatalogos, then actualiza. Each stage starts only if the one before it
' passed, and every outcome writes a row to tblLog. The two validation routines share form state
' with the button handler: the pgbProgreso/lblProgreso pair, which they advance step by step, and
' tipoerror, which they set on some failures so it can be added to the log text. cuentadatos reads
' a single COUNT of one column from the ALTA sheet through OLE DB. It is the measure used by every
' count check.
Partial Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Limits the dialog to a single .xls/.xlsx workbook and copies the chosen path into txtRuta.
    ''' cmdImportar opens its own dialog, so the import does not read this path.
    ''' </summary>
    Private Sub cmdBuscarArchivo_Click(sender As Object, e As EventArgs) Handles cmdBuscarArchivo.Click
        Me.OpenFileDialog1.Filter = "Libro de Excel (*.xls; *.xlsx)|*.xls; *.xlsx"
        Me.OpenFileDialog1.Multiselect = False
        Me.OpenFileDialog1.ShowDialog()
        Me.txtRuta.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click


        ' Rows.Clear throws when the grid is bound to a data source. The error is ignored so the
        ' import still goes ahead.
        Try
            DataGridView1.Rows.Clear()
        Catch ex As Exception

        End Try

        pgbProgreso.Maximum = 24

        Dim fname As String
        Dim Openarchivo As New OpenFileDialog

        Openarchivo.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"

        Openarchivo.FilterIndex = 1
        Openarchivo.Title = "Import data from Excel file"

        ' On Cancel the handler ends with no validation, no log row and no import.
        If Openarchivo.ShowDialog = DialogResult.OK Then

            fname = Openarchivo.FileName

            ' tipoerror is reset here so a value left over from an earlier run cannot reach this
            ' run's log. Count mismatches do not set it, so for them the log text ends in "conteo
            ' " with nothing after it.
            tipoerror = ""

            ' ElseIf makes the stages strict: catalogs are checked only after the counts match,
            ' and actualiza runs only after both checks return True.
            If validaconteo(fname) = False Then
                Try
                    ' The date from pfFechaSQL goes into the SQL without surrounding quotes. The
                    ' user name from the registry has its quotes doubled, and it falls back to
                    ' NOUSER when unset. A logging failure is swallowed so it cannot hide the
                    ' validation result.
                    Dim fecha As String = pfFechaSQL(Now)
                    Dim usu As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")

                    pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & usu.Replace("'", "''") & "'," & fecha & ",'Importar de Layout (conteo " & tipoerror & ")')", Nothing)
                Catch
                    Exit Try
                End Try

            ElseIf validacatalogos(fname) = False Then
                Try
                    Dim fecha As String = pfFechaSQL(Now)
                    Dim usu As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")

                    pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & usu.Replace("'", "''") & "'," & fecha & ",'Importar de Layout (validacion " & tipoerror & ")')", Nothing)
                Catch
                    Exit Try
                End Try
            Else


                ' actualiza performs the actual write. The bar jumps to its maximum only after it
                ' returns.
                actualiza(fname)
                pgbProgreso.Value = 24

                Try
                    Dim fecha As String = pfFechaSQL(Now)
                    Dim usu As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")

                    pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & usu.Replace("'", "''") & "'," & fecha & ",'Importar de Layout')", Nothing)
                Catch
                    Exit Try
                End Try
                lblProgreso.Text = "Finalizado con éxito"
                ' When the form was opened from frmBienesEx, that form's grid is reloaded and this
                ' form closes. Otherwise the form stays open showing the success label.
                If isbienes = True Then
                    frmBienesEx.cargagrid()
                    Me.Close()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the head of an INSERT naming fifteen tblBien columns. actualizar places it in the
    ''' branch taken when no row exists for the tag.
    ''' </summary>
    Private Function cadInsertar() As String
        Try

            cadInsertar = "INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra)"

        Catch ex As Exception
            MessageBox.Show("Error en cadena insertar " + ex.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns the head of an UPDATE on tblBien. actualizar uses it in the ELSE branch.
    ''' </summary>
    Private Function cadModificar() As String
        cadModificar = "UPDATE tblBien "

    End Function
    Private Function actualizar() As Boolean
        Dim Str As String

        ' The batch is keyed on the form's own Tag, uppercased and trimmed, with quotes doubled.
        ' For example, a tag of o'b becomes 'O''B' inside the literal.
        Str = Str & "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = '" & Me.Tag.ToUpper.Trim.Replace("'", "''") & "' ) )"
        Str += "  BEGIN "
        Str += cadInsertar()
        Str += " ELSE"
        Str += cadModificar()
        Str += " END"


        Try
            ' The text returned by pfExecQuery replaces the SQL in Str. The check looks for the
            ' character 0 anywhere in that text, not for the value zero.
            Str = pfExecQuery(Str, Nothing)


            If Str.Contains("0") Then
                MessageBox.Show("Datos no insertados")
            Else
                MessageBox.Show("Datos insertados correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try

        ' True is returned on every path, including after an error, so the result says nothing
        ' about success.
        Return True

    End Function
    ''' <summary>
    ''' Checks the sheet's values against the catalog tables one catalog at a time. The first result
    ''' of 1 sets tipoerror, shows a message and returns False, and the remaining catalogs are not
    ''' checked.
    ''' </summary>
    Public Function validacatalogos(ByVal fname As String) As Boolean
        'Marca
        pgbProgreso.Value = 14
        lblProgreso.Text = "Valida Marca"
        Application.DoEvents()
        ' Arguments are the catalog table, its name column, the sheet, the sheet column and the
        ' file. The last argument is the query that lists the catalog's existing names and ids.
        If catsimplevalida("tblMarca", "NombreMarca", "ALTA", "Marca", fname, "Select NombreMarca, idMarca from tblMarca") = 1 Then
            tipoerror = "MARCAS NUEVAS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If

        'MOdelos
        pgbProgreso.Value = 15
        lblProgreso.Text = "Valida Modelo"
        Application.DoEvents()
        If catsimplevalida("tblModelo", "NombreModelo", "ALTA", "Modelo", fname, "Select NombreModelo, idModelo from tblModelo") = 1 Then
            tipoerror = "MODELOS NUEVOS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If

        'descripcion
        pgbProgreso.Value = 16
        lblProgreso.Text = "Valida Descripción"
        Application.DoEvents()

        If catsimplevalida("tblDescripcion", "NombreDescripcion", "ALTA", "Descripcion", fname, "Select NombreDescripcion, idDescripcion from tblDescripcion") = 1 Then
            tipoerror = "DESCRIPCION NUEVO"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If

        'AREAS

        pgbProgreso.Value = 17
        lblProgreso.Text = "Valida Area"
        Application.DoEvents()
        If catsimplevalida("tblArea", "NombreArea", "ALTA", "Area", fname, "Select NombreArea, idArea from tblArea") = 1 Then
            tipoerror = "AREAS NUEVAS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If


        'Tipo propiedad
        pgbProgreso.Value = 18
        lblProgreso.Text = "Valida Tipo de Propiedad"
        Application.DoEvents()
        If catsimplevalida("tblTipoPropiedad", "NombreTP", "ALTA", "TipoPropiedad", fname, "Select NombreTP, idTipoPropiedad from tblTipoPropiedad") = 1 Then
            tipoerror = "TP NUEVAS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        'TipoActivo

        Dim cadena As String
        cadena = ""
        cadena += "  Select NombreCA"
        cadena += " ,idTipoActivo "
        cadena += " ,NombreTA "
        cadena += " from tblTipoActivo"
        cadena += " INNER JOIN tblClaseActivo"
        ' The asset-type query joins tblTipoActivo to tblClaseActivo, and the sheet column checked
        ' against it is ClaseActivo.
        cadena += " on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo  where NombreTA = ''"

        pgbProgreso.Value = 19
        lblProgreso.Text = "Valida Tipo de Activo"
        Application.DoEvents()
        If catsimplevalida("tblTipoActivo", "NombreTP", "ALTA", "ClaseActivo", fname, cadena) = 1 Then
            tipoerror = "TA NUEVOS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If

        'Centro de costos
        cadena = ""

        cadena += "  Select NombreCC"
        cadena += " ,idCentroCostos "
        cadena += " ,NombreUN "
        cadena += " from tblCentroCostos"
        cadena += " INNER JOIN tblUnidadNegocio"
        cadena += " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        ' The business-unit id is appended without quotes, so cost centres are limited to the unit
        ' stored in the registry settings.
        cadena += " where tblUnidadNegocio.idunidadnegocio = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

        pgbProgreso.Value = 20
        lblProgreso.Text = "Valida Centro de Costos"
        Application.DoEvents()

        If catsimplevalida("tblCentroCostos", "NombreCC", "ALTA", "CentroCostos", fname, cadena) = 1 Then
            tipoerror = "CENTRO DE COSTOS NUEVOS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        pgbProgreso.Value = 21
        lblProgreso.Text = "Valida Piso y derivados"
        Application.DoEvents()
        ' Piso, Edificio, Ubicacion and Region are checked together as one combination rather than
        ' one catalog each.
        If catmultiplevalida("ALTA", " Piso, Edificio, Ubicacion, Region ", fname) = 1 Then
            tipoerror = "PISOS NUEVOS"
            MessageBox.Show("La Relación Piso - Ubicación contiene errores, recuerde que esta selección está ligada a la unidad de Negocio donde está logueado")
            Return False
        End If

        ' Reached only when no check returned 1.
        Return True
    End Function
    ''' <summary>
    ''' Checks that every required sheet column has as many filled cells as the TAG column. The
    ''' first difference returns False.
    ''' </summary>
    Public Function validaconteo(ByVal fname As String) As Boolean


        Dim total As Integer = 0

        'TAG
        pgbProgreso.Value = 1
        lblProgreso.Text = "Conteo tag"
        Application.DoEvents()
        ' The tag check runs before any counting. If it returns 1, validaconteo returns False
        ' without a message of its own.
        If (validatag("", "", "ALTA", "TAG", fname, "")) = 1 Then
            Return False
        Else
            ' The TAG count becomes the reference total for every later comparison. A result of -1
            ' means the file could not be read.
            total = cuentadatos("", "", "ALTA", "TAG", fname, "")
            If total < 0 Then Return False
        End If


        'Marca

        pgbProgreso.Value = 2
        lblProgreso.Text = "Conteo Marca"
        Application.DoEvents()
        ' COUNT(column) skips empty cells. For example, 50 tags and 48 brands gives 48 <> 50, so
        ' validaconteo returns False. A read failure gives -1, which also differs from the total.
        If (cuentadatos("", "", "ALTA", "Marca", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Marca")
            Return False
        End If

        'Modelo
        pgbProgreso.Value = 3
        lblProgreso.Text = "Conteo Modelo"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Modelo", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Modelo")
            Return False
        End If


        'Descripcion
        pgbProgreso.Value = 4
        lblProgreso.Text = "Conteo Descripción"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Descripcion", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Descripcion")
            Return False
        End If


        'Edificio
        pgbProgreso.Value = 5
        lblProgreso.Text = "Conteo Edificio"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Edificio", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Edificio")
            Return False
        End If


        'Piso
        pgbProgreso.Value = 6
        lblProgreso.Text = "Conteo Piso"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Piso", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Piso")
            Return False
        End If


        'Area

        pgbProgreso.Value = 7
        lblProgreso.Text = "Conteo Area"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Area", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Area")
            Return False
        End If

        'ClaseActivo

        pgbProgreso.Value = 8
        lblProgreso.Text = "Conteo Clase Activo"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "ClaseActivo", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de ClaseActivo")
            Return False
        End If
        'tipoPropiedad

        pgbProgreso.Value = 9
        lblProgreso.Text = "Conteo Tipo de Propiedad"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "TipoPropiedad", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de TipoPropiedad")
            Return False
        End If


        'Ubicación
        pgbProgreso.Value = 10
        lblProgreso.Text = "Ubicación"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Ubicacion", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Ubicacion")
            Return False
        End If


        'Region
        pgbProgreso.Value = 11
        lblProgreso.Text = "Conteo Región"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "Region", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Region")
            Return False
        End If

        'CentroCostos
        pgbProgreso.Value = 12
        lblProgreso.Text = "Conteo Centro de Costos"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "CentroCostos", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Centro de Costos")
            Return False
        End If
        'UnidadNegocio
        pgbProgreso.Value = 12
        lblProgreso.Text = "Conteo Unidad de Negocio"
        Application.DoEvents()
        If (cuentadatos("", "", "ALTA", "UnidadNegocio", fname, "") <> total) Then
            MessageBox.Show("No coincide conteo de Unidad de Negocio")
            Return False
        End If

        'VALIDA UN
        pgbProgreso.Value = 12
        lblProgreso.Text = "Valida UnidadNegocio"
        Application.DoEvents()
        ' validaun runs only when CuentaUN does not return 1. A 1 from either check sets the same
        ' tipoerror.
        If (CuentaUN("", "", "ALTA", "UnidadNegocio", fname, "") = 1) Then
            tipoerror = "EQUIVOCACION DE UNIDAD DE NEGOCIO"
            MessageBox.Show("Diferentes Unidades de Negocio")
            Return False
        Else
            'VALIDA UN 2 
            If (validaun("", "", "ALTA", "UnidadNegocio", fname, "") = 1) Then
                tipoerror = "EQUIVOCACION DE UNIDAD DE NEGOCIO"
                MessageBox.Show("Diferentes Unidades de Negocio")
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the number of non-empty cells in column colhoja of sheet hoja, or -1 if the workbook
    ''' cannot be read. The tabla and columna arguments are not read here.
    ''' </summary>
    Private Function cuentadatos(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer
        'Returns -1 if the file cannot be read, otherwise the count read from the sheet
        Dim errores As Integer
        errores = 0


        'Leer excel
        Dim oleCon As System.Data.OleDb.OleDbConnection
        Dim oleDs As DataSet


        Try
            ' Uses the ACE OLE DB provider with Excel 8.0 properties, so the sheet is queried like
            ' a table.
            oleCon = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;")

            ' The $ suffix on the bracketed name addresses the whole worksheet. The aggregate
            ' query returns exactly one row.
            Dim oleDa As New System.Data.OleDb.OleDbDataAdapter("select count (" + colhoja + ") from [" + hoja + "$]", oleCon)
            oleDa.TableMappings.Add("Table", "Test")

            oleDs = New DataSet
            ' Fill opens the closed connection itself and closes it again after reading.
            oleDa.Fill(oleDs)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString)

            ' On a read failure -1 is returned after the messages are shown.
            cuentadatos = -1
            Exit Function
        End Try
        Dim datos As DataRow
        Dim cont As Integer


        cont = 0


        ' Max keeps Maximum at least equal to Minimum. The single count row gives 1 - 1 = 0, which
        ' is raised to 1.
        pgb.Maximum = Math.Max(oleDs.Tables(0).Rows.Count - 1, 1)

        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        pgb.Step = 1

        Dim cols() As String
        ' cons is empty in every call made in this form. The split result is not read later in
        ' this function.
        cols = lfGetColumn(cons).Split("\")
        Dim cont2 As Integer
        cont2 = 0

        For Each datos In oleDs.Tables(0).Rows
            ' Val parses the first cell of the first row, so "48" gives 48 and text that does not
            ' start with a number gives 0. The function returns at once.
            cuentadatos = Val(datos(0).ToString.Trim.ToUpper)
            Exit Function
        Next
        ' Reached only when the query returned no rows, and then the result is 0.
        cuentadatos = errores
    End Function
End Class
