' Lets a user overwrite chosen columns of many tblBien rows at once, picking the rows by tag codes
' read from an Excel sheet. On load, catIniciales fills the combo boxes. Several lists are limited
' to the business unit id stored in the registry setting idUnidadNegocio. The SelectedValueChanged
' handlers reload dependent lists in chains: company to unit to cost center, region to location to
' building to floor, and class to type. The import button calls catsimple to turn the TAGS sheet
' into an OR condition, builds a SET clause from the checked boxes, runs one UPDATE and then
' writes a log row.
Imports System.Data.OleDb

Public Class frmActualiza
    ''' <summary>
    ''' Shared with catsimple: the click handler resets it to 0, and catsimple adds 1 per non-empty
    ''' tag cell. The success message shows this tag count, not a count returned by the update.
    ''' </summary>
    Dim tot As Integer = 0
    ''' <summary>
    ''' Counts how many times chob is toggled; the click handler has its own local of the same name
    ''' that hides this field.
    ''' </summary>
    Dim contador As Integer = 0
    Private Sub catIniciales()
        ' The one string holds two queries in turn, so it is emptied again before the second is
        ' built; without that, the region query would be appended to the company query.
        Dim qSQL As String = ""
        lfCargarCatalogoID(txtMarca, "idMarca", "NombreMarca", "tblMarca")
        lfCargarCatalogoID(txtModelo, "idModelo", "NombreModelo", "tblModelo")
        lfCargarCatalogoID(txtCA, "idClaseActivo", "NombreCA", "tblClaseActivo")

        qSQL = qSQL & " Select tblEmpresa.[idEmpresa]"
        qSQL = qSQL & " ,[NombreEmpresa]"
        qSQL = qSQL & " ,[SociedadSAP]"
        qSQL = qSQL & " FROM [tblEmpresa]"
        ' Joining through tblUnidadNegocio and filtering on the configured unit id lists only the
        ' company that owns that unit.
        qSQL = qSQL & " inner join tblunidadnegocio on tblEmpresa.idEmpresa = tblUnidadNegocio.idEmpresa where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

        lfCargarCatalogoID2(txtEmpresa, "idEmpresa", "NombreEmpresa", qSQL)

        lfCargarCatalogoID(txtArea, "idArea", "NombreArea", "tblArea")

        qSQL = ""
        qSQL = qSQL & " SELECT distinct tblRegion.[idRegion]"
        qSQL = qSQL & " ,[NombreRegion]"
        qSQL = qSQL & " ,tblUbicacion.[idUbicacion]"
        qSQL = qSQL & " ,[idUN]"
        qSQL = qSQL & " FROM [tblEdificio]"
        qSQL = qSQL & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
        qSQL = qSQL & " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        ' Regions are reached through buildings whose idUN is the configured unit, so only regions
        ' with at least one building in that unit appear; DISTINCT removes repeats from multiple
        ' buildings.
        qSQL = qSQL & " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion  where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")


        lfCargarCatalogoID2(txtRegion, "idRegion", "NombreRegion", qSQL)


        lfCargarCatalogoID(txtEstacion, "idEstacion", "NombreEstacion", "tblEstacion")
        lfCargarCatalogoID(txtTP, "idTipoPropiedad", "NombreTP", "tblTipoPropiedad")
        lfCargarCatalogoID(txtDescripcion, "idDescripcion", "NombreDescripcion", "tblDescripcion")

    End Sub

    Private Sub txtEmpresa_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtEmpresa.SelectedValueChanged
        ' Unlike the other chain handlers, this call has no Try, so an exception from it is not
        ' swallowed here.
        lfCargarCatalogoID2(txtUN, "idUnidadNegocio", "NombreUN", "Select * from tblUnidadNegocio where idEmpresa = " & txtEmpresa.SelectedValue.ToString & " and idUnidadNegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))
    End Sub

    Private Sub txtUN_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtUN.SelectedValueChanged
        Try
            ' If SelectedValue is Nothing while the list is being rebound, ToString throws and the
            ' empty Catch leaves the cost center list unchanged.
            lfCargarCatalogoID2(txtCC, "idCentroCostos", "NombreCC", "Select * from tblCentroCostos where idUnidadNegocio = " & txtUN.SelectedValue.ToString & "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtUbicacion_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtUbicacion.SelectedValueChanged
        Try
            ' Buildings are filtered both by the chosen location and by the configured unit id.
            lfCargarCatalogoID2(txtEdificio, "idEdificio", "NombreEdificio", "Select * from tblEdificio where idUbicacion = " & txtUbicacion.SelectedValue.ToString & " and idUN = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtCA_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtCA.SelectedValueChanged
        Try
            lfCargarCatalogoID2(txtTA, "idTipoActivo", "NombreTA", "Select * from tblTipoActivo where idClaseActivo = " & txtCA.SelectedValue.ToString & "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtEdificio_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtEdificio.SelectedValueChanged
        Try
            lfCargarCatalogoID2(txtPiso, "idPiso", "NombrePiso", "Select * from tblPiso where idEdificio = " & txtEdificio.SelectedValue.ToString & "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtRegion_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtRegion.SelectedValueChanged
        Try
            Dim qSQL = ""
            qSQL = qSQL & " Select distinct tblUbicacion.idUbicacion"
            qSQL = qSQL & " ,NombreUbicacion"
            qSQL = qSQL & " ,tblUbicacion.[idUbicacion]"
            qSQL = qSQL & " ,[idUN]"
            qSQL = qSQL & " FROM [tblEdificio]"
            qSQL = qSQL & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
            qSQL = qSQL & " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
            ' Same joins as the region query in catIniciales, narrowed further by the region
            ' selected below.
            qSQL = qSQL & " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion where tblUnidadNegocio.idunidadnegocio =" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            qSQL = qSQL & " and  tblUbicacion.idRegion = " & txtRegion.SelectedValue.ToString

            lfCargarCatalogoID2(txtUbicacion, "idUbicacion", "NombreUbicacion", qSQL)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmActualiza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loading happens once, when the form opens.
        catIniciales()
    End Sub

    ''' <summary>
    ''' Reads column 0 of the sheet named hoja and returns an OR condition on bieF_Tag. If the file
    ''' cannot be opened, Exit Function returns Nothing. The caller's Length check then throws, and
    ''' its Catch handles it.
    ''' </summary>
    Private Function catsimple(ByVal hoja As String, fname As String) As String
        Dim Excel03ConString As String = String.Format("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='{0} '; Extended Properties=Excel 8.0;", fname)
        Dim DS As DataSet
        Dim MyConnection As OleDbConnection
        Try
            MyConnection = New OleDbConnection(Excel03ConString)
            Dim MyCommand As OleDbDataAdapter
            MyCommand = New OleDbDataAdapter("select * from [" & hoja & "$]", MyConnection)
            ' Fill names the result table "Test", but the loop below reads it by index 0.
            MyCommand.TableMappings.Add("Table", "Test")
            DS = New DataSet
            MyCommand.Fill(DS)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible")
            Exit Function
        End Try


        Dim contador As Integer = 0
        Dim contador2 As Integer = 0
        Dim qSQLv As String = ""
        Application.DoEvents()

        For Each dr As DataRow In DS.Tables(0).Rows
            contador = contador + 1

            ' The first blank cell in column 0 ends the scan, so tags after a gap are ignored.
            If dr(0).ToString.Trim.ToUpper.Length <= 0 Then
                Return qSQLv
            End If

            contador2 = contador2 + 1
            tot = tot + 1
            If contador2 = 1 Then
                ' Single quotes are doubled so a tag like B'2 becomes 'B''2'. Tags A1 and B'2 give
                ' " bieF_Tag = 'A1' or  bieF_Tag = 'B''2'".
                qSQLv = " bieF_Tag = '" & dr(0).ToString.Trim.Replace("'", "''") & "'"

            Else
                qSQLv = qSQLv & " or  bieF_Tag = '" & dr(0).ToString.Trim.Replace("'", "''") & "'"
            End If
            Application.DoEvents()
        Next


        Return qSQLv
    End Function

    Private Sub lfImportarCatalogos_Click(sender As Object, e As EventArgs) Handles lfImportarCatalogos.Click
        Application.DoEvents()
        ' Must be zeroed before catsimple runs, because catsimple only adds to it.
        tot = 0
        'este es el codigo que debe funcionar con cualquier excel de carga, sea nuevo, inicial haciendo cambios o no como en el original
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"

        Dim fname2 As String
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fname2 = openFileDialog1.FileName
            Application.DoEvents()
            'PASO prev insertar los tags
            Dim condicionTags As String = ""

            condicionTags = catsimple("TAGS", fname2) 'tag insertado
            Try
                ' A single tag already produces far more than 3 characters, so only an empty
                ' result (first cell blank) fails this check.
                If condicionTags.Length <= 3 Then

                    MessageBox.Show("No es el formato esperado")

                    Return
                End If
            Catch ex As Exception
                ' Reached when catsimple returned Nothing because the file could not be opened.
                MessageBox.Show("act masiva 1")

                Return
            End Try
            ' Counts the checked options. The first one starts the clause with " SET" and each
            ' later one is prefixed with ", ". With chpi and chob checked you get " SET bieF_Piso
            ' = '3', bieF_Observ = 'TEXT'".
            Dim contador As Integer = 0
            Dim qSQL As String = ""

            If chpi.Checked = True Then
                contador += 1
                ' Required values are checked only when their box is checked. A missing one
                ' returns before any update runs, after the sheet has already been read.
                If txtPiso.SelectedValue Is Nothing Then
                    MessageBox.Show("Seleccione un piso antes de continuar")
                    Return
                End If
                If contador = 1 Then
                    qSQL = " SET bieF_Piso = '" & txtPiso.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Piso = '" & txtPiso.SelectedValue.ToString.Trim & "'"
                End If
            End If
            If chob.Checked = True Then
                contador += 1
                If contador = 1 Then
                    ' The observation is the only free-text value; it is upper-cased and its
                    ' quotes are doubled.
                    qSQL = " SET bieF_Observ = '" & txtObserva.Text.ToString.Trim().ToUpper.Replace("'", "''") & "'"
                Else
                    qSQL = qSQL & ", bieF_Observ = '" & txtObserva.Text.ToString.Trim().ToUpper.Replace("'", "''") & "'"
                End If
            End If


            If chare.Checked = True Then
                contador += 1
                If contador = 1 Then
                    qSQL = " SET bieF_Area = '" & txtArea.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Area = '" & txtArea.SelectedValue.ToString.Trim & "'"
                End If

            End If
            If chma.Checked = True Then
                contador += 1
                If contador = 1 Then
                    qSQL = " SET bieF_Marca = '" & txtMarca.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Marca = '" & txtMarca.SelectedValue.ToString.Trim & "'"
                End If
            End If

            If chmo.Checked = True Then
                contador += 1
                If contador = 1 Then
                    qSQL = " SET bieF_Modelo = '" & txtModelo.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Modelo = '" & txtModelo.SelectedValue.ToString.Trim & "'"
                End If

            End If


            If chde.Checked = True Then ' DESCRIPCION
                contador += 1
                If contador = 1 Then
                    qSQL = " SET bieF_Descripcion = '" & txtDescripcion.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Descripcion = '" & txtDescripcion.SelectedValue.ToString.Trim & "'"
                End If

            End If

            If ches.Checked = True Then
                contador += 1
                If contador = 1 Then
                    qSQL = " SET bieF_No_Estacion = '" & txtEstacion.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_No_Estacion = '" & txtEstacion.SelectedValue.ToString.Trim & "'"
                End If
            End If

            If chta.Checked = True Then ' tipo de activo
                contador += 1
                ' A type of asset needs both a class (checked by its text) and a type selected
                ' from the list loaded for that class.
                If txtCA.Text.Length <= 0 Then
                    MessageBox.Show("Seleccione una clase de activo antes de continuar")
                    Return
                End If
                If txtTA.SelectedValue Is Nothing Then
                    MessageBox.Show("Seleccione un tipo de activo antes de continuar")
                    Return
                End If
                If contador = 1 Then
                    qSQL = " SET bieF_Tipo_Activo = '" & txtTA.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Tipo_Activo = '" & txtTA.SelectedValue.ToString.Trim & "'"
                End If

            End If

            If chcc.Checked = True Then ' centro de costos
                contador += 1
                If txtCC.SelectedValue Is Nothing Then
                    MessageBox.Show("Seleccione un centro de costos antes de continuar")
                    Return
                End If
                If contador = 1 Then
                    qSQL = " SET bieF_Centro_Costos = '" & txtCC.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Centro_Costos = '" & txtCC.SelectedValue.ToString.Trim & "'"
                End If


            End If

            If chfe.Checked = True Then 'fecha
                contador += 1
                If contador = 1 Then
                    ' The date value is placed without surrounding quotes, so pfFechaSQL's result
                    ' must already be a complete SQL literal.
                    qSQL = " SET bieC_Fecha_Adquisicion = " & pfFechaSQL(DateTimePicker1.Value) & ""
                Else
                    qSQL = qSQL & ", bieC_Fecha_Adquisicion = " & pfFechaSQL(DateTimePicker1.Value) & ""
                End If


            End If

            If chtp.Checked = True Then ' tipo de propiedad
                contador += 1
                If contador = 1 Then
                    qSQL = " SET bieF_Tipo_Propiedad = '" & txtTP.SelectedValue.ToString.Trim & "'"
                Else
                    qSQL = qSQL & ", bieF_Tipo_Propiedad = '" & txtTP.SelectedValue.ToString.Trim & "'"
                End If

            End If
            ' Reached with 0 only when no box is checked; the tags are then read but nothing is
            ' updated.
            If contador <= 0 Then 'es que no seleccionó  nada
                MessageBox.Show("Debe seleccionar al menos una opción de reemplazo rápido")
                Return
            End If

            Dim txt = ""
            ' The statement applies every checked column to all rows matching any listed tag.
            txt = txt & "Update tblBien " & qSQL & " where " & condicionTags
            ' The full statement is shown in TextBox1, which only becomes visible through
            ' chob_CheckedChanged.
            TextBox1.Text = txt
            Dim res As String = pfExecQuery(txt, Nothing)
            MessageBox.Show("Actualizados con éxito Total de Registros: " & tot)
            ' Clearing all boxes makes the next run start with no options selected.
            chare.Checked = False
            chcc.Checked = False
            chde.Checked = False
            ches.Checked = False
            chma.Checked = False
            chmo.Checked = False
            chpi.Checked = False
            chta.Checked = False
            chtp.Checked = False
            chob.Checked = False

            'guardar log

            Me.Cursor = Cursors.WaitCursor
            Try
                Dim sfecha As String = pfFechaSQL(Date.Now)
                ' Falls back to "NOUSER" when no user name is stored.
                Dim ssuusuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                ' Any failure writing the log row is swallowed; the update has already run by this
                ' point.
                Dim resLogActualizacionMasiva As String = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & ssuusuario.Replace("'", "''") & "'," & sfecha & ",'Actualizar Masivo')", Nothing)

            Catch ex As Exception

            End Try

            Me.Cursor = Cursors.Default
            txtObserva.Text = ""

        End If

    End Sub

    Private Sub chob_CheckedChanged(sender As Object, e As EventArgs) Handles chob.CheckedChanged
        ' Every check or uncheck counts. After the 16th toggle, TextBox1 is shown and stays
        ' visible for the life of the form.
        contador += 1
        If contador > 15 Then
            TextBox1.Visible = True
        End If

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub
End Class
