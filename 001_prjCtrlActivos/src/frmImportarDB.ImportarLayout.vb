' Drives the import of an asset layout from an Excel workbook. The import button asks for a file,
' runs a count check, then runs a chain of catalog checks, and calls actualiza only when both
' pass. Each outcome writes a row to tblLog whose text carries tipoerror, a form-level string that
' the checks fill in and that is cleared before each run. validacatalogos walks the catalogs in a
' fixed order, moving the progress bar from 14 to 21, and stops at the first catalog that reports
' new entries. actualizar builds one IF NOT EXISTS statement from the insert and update fragments,
' keyed on the form's Tag.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip


    ''' <summary>
    ''' The dialog result is not checked, so whatever FileName holds after the dialog closes is
    ''' copied into txtRuta.
    ''' </summary>
    Private Sub cmdBuscarArchivo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarArchivo.Click
        OpenFileDialog1.Filter = "Libro de Excel (*.xls; *.xlsx)|*.xls; *.xlsx"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.ShowDialog()
        txtRuta.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' The import works on the file picked in its own dialog, not on txtRuta. A maximum of 24
    ''' matches the value set after actualiza finishes.
    ''' </summary>
    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click
        pgbProgreso.Maximum = 24
        Dim ofdLayout As New OpenFileDialog
        ofdLayout.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"

        ofdLayout.FilterIndex = 1
        ofdLayout.Title = "Import data from Excel file"

        If ofdLayout.ShowDialog() = DialogResult.OK Then

            Dim file_name = ofdLayout.FileName


            ' Cleared so the log text only carries the reason set during this run.
            tipoerror = ""
            ' A failed count check is logged as 'Importar de Layout (conteo X)', where X is
            ' tipoerror, and the import stops before any catalog is checked.
            If validaconteo(file_name) = False Then
                ' Each log write is wrapped in an empty handler so a logging failure never changes
                ' the import outcome.
                Try
                    Dim fecha As String = pfFechaSQL(Date.Now)
                    ' The user name comes from the ControldeActivos registry settings and falls
                    ' back to NOUSER. Apostrophes are doubled so the name stays inside its quoted
                    ' SQL literal.
                    Dim usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                    Dim res As String = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" + usuario.Replace("'", "''") + "'," + fecha + ",'Importar de Layout (conteo " + tipoerror + ")')", Nothing)
                Catch ex As Exception
                End Try
                Exit Sub
            Else
                ' actualiza runs only after every catalog check passes, and the bar then jumps
                ' straight to 24.
                If validacatalogos(file_name) = True Then
                    actualiza(file_name)
                    pgbProgreso.Value = 24
                    Try
                        Dim fecha As String = pfFechaSQL(Date.Now)
                        Dim usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                        Dim res As String = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" + usuario.Replace("'", "''") + "'," + fecha + ",'Importar de Layout')", Nothing)
                    Catch ex As Exception
                    End Try
                    lblProgreso.Text = "Finalizado con éxito"
                    MessageBox.Show("Terminado con éxito")
                Else
                    Try
                        Dim fecha As String = pfFechaSQL(Date.Now)
                        Dim usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                        ' For example, a workbook with an unknown brand is logged as 'Importar de
                        ' Layout (validacion MARCAS NUEVAS)'.
                        Dim res As String = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" + usuario.Replace("'", "''") + "'," + fecha + ",'Importar de Layout (validacion " + tipoerror + ")')", Nothing)
                    Catch ex As Exception
                    End Try
                    Exit Sub
                End If
            End If
        End If
        ' Reached only on success or when the dialog is cancelled, because both failure branches
        ' exit earlier. The frmBienesEx grid reloads whenever isbienes is True.
        If isbienes = True Then
            frmBienesEx.cargagrid()
        End If

    End Sub

    ''' <summary>
    ''' Returns the opening of an INSERT into tblBien up to its column list. actualizar uses it as
    ''' the branch taken when the tag is absent.
    ''' </summary>
    Private Function cadInsertar() As String
        Try
            Return "INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra)"
        Catch ex As Exception
            MessageBox.Show("Error en cadena insertar " + ex.Message.ToString)
        End Try

    End Function
    Private Function cadModificar() As String

        ' Returns only the UPDATE head, which actualizar uses as the ELSE branch.
        Return "UPDATE tblBien "
    End Function

    Private Function actualizar() As Boolean
        Dim resulT As String
        Dim sql As String

        ' The existence test compares bieF_Tag with the form's Tag after upper-casing, trimming
        ' and doubling apostrophes. sql starts as Nothing, which += concatenation treats as an
        ' empty string.
        sql += "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = '" & Me.Tag.ToUpper.Trim.Replace("'", "''") & "' ) )"

        sql += "  BEGIN "
        sql += cadInsertar()
        sql += " ELSE"
        sql += cadModificar()
        sql += " END"


        Try
            resulT = pfExecQuery(sql, Nothing)
            ' Any '0' in the returned text is read as nothing inserted, so the message depends on
            ' pfExecQuery's string output. The function returns False only when that call throws.
            If resulT.Contains("0") Then
                MessageBox.Show("Datos no insertados")
            Else
                MessageBox.Show("Datos insertados correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar")
            Return False

        End Try

        Return True
    End Function


    ''' <summary>
    ''' Returns False at the first catalog where the helper yields 1, after setting tipoerror and
    ''' showing a message. The order is brand, model, description, area, property type, asset type,
    ''' cost center, then the floor relation.
    ''' </summary>
    Public Function validacatalogos(ByVal fname As String) As Boolean
        Dim sql As String

        pgbProgreso.Value = 14
        lblProgreso.Text = "Valida Marca"
        ' DoEvents lets the label and bar repaint between the blocking checks.
        Application.DoEvents()
        If catsimplevalida("tblMarca", "NombreMarca", "ALTA", "Marca", fname, "Select NombreMarca, idMarca from tblMarca") = 1 Then
            tipoerror = "MARCAS NUEVAS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        pgbProgreso.Value = 15
        lblProgreso.Text = "Valida Modelo"
        Application.DoEvents()
        If catsimplevalida("tblModelo", "NombreModelo", "ALTA", "Modelo", fname, "Select NombreModelo, idModelo from tblModelo") = 1 Then
            tipoerror = "MODELOS NUEVOS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        pgbProgreso.Value = 16
        lblProgreso.Text = "Valida Descripción"
        Application.DoEvents()
        If catsimplevalida("tblDescripcion", "NombreDescripcion", "ALTA", "Descripcion", fname, "Select NombreDescripcion, idDescripcion from tblDescripcion") = 1 Then
            tipoerror = "DESCRIPCION NUEVO"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        pgbProgreso.Value = 17
        lblProgreso.Text = "Valida Area"
        Application.DoEvents()
        If catsimplevalida("tblArea", "NombreArea", "ALTA", "Area", fname, "Select NombreArea, idArea from tblArea") = 1 Then
            tipoerror = "AREAS NUEVAS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        pgbProgreso.Value = 18
        lblProgreso.Text = "Valida Tipo de Propiedad"
        Application.DoEvents()
        If catsimplevalida("tblTipoPropiedad", "NombreTP", "ALTA", "TipoPropiedad", fname, "Select NombreTP, idTipoPropiedad from tblTipoPropiedad") = 1 Then
            tipoerror = "TP NUEVAS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        ' The asset-type query joins asset classes, so each row carries the class name, type id
        ' and type name.
        sql = ""
        sql += "  Select NombreCA"
        sql += " ,idTipoActivo "
        sql += " ,NombreTA "
        sql += " from tblTipoActivo"
        sql += " INNER JOIN tblClaseActivo"
        sql += " on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo  where NombreTA = ''"

        pgbProgreso.Value = 19
        lblProgreso.Text = "Valida Tipo de Activo"
        Application.DoEvents()
        If catsimplevalida("tblTipoActivo", "NombreTP", "ALTA", "ClaseActivo", fname, sql) = 1 Then
            tipoerror = "TA NUEVOS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        ' Cost centers are joined to their business unit, so each row also carries the unit name.
        sql = ""
        sql += "  Select NombreCC"
        sql += " ,idCentroCostos "
        sql += " ,NombreUN "
        sql += " from tblCentroCostos"
        sql += " INNER JOIN tblUnidadNegocio"
        sql += " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"

        pgbProgreso.Value = 20
        lblProgreso.Text = "Valida Centro de Costos"
        Application.DoEvents()
        If catsimplevalida("tblCentroCostos", "NombreCC", "ALTA", "CentroCostos", fname, sql) = 1 Then
            tipoerror = "CENTRO DE COSTOS NUEVOS"
            MessageBox.Show("Atienda nuevos catálogos")
            Return False
        End If
        pgbProgreso.Value = 21
        lblProgreso.Text = "Valida Piso y derivados"
        Application.DoEvents()
        ' Piso, Edificio, Ubicacion and Region are checked together as one relation. Per the
        ' message, that relation is tied to the business unit the user is logged into.
        If catmultiplevalida("ALTA", " Piso, Edificio, Ubicacion, Region ", fname) = 1 Then
            tipoerror = "PISOS NUEVOS"
            MessageBox.Show("La Relación Piso - Ubicación contiene errores, recuerde que esta selección está ligada a la unidad de Negocio donde está logueado")
            Return False
        End If
        Return True
    End Function


End Class
