' Windows Forms screen that lists, adds, edits, deletes and exports rows of tblbmc, each tying a
' component and subcomponent pair to one or two keys of tblrelacion. Consultar binds the grid to a
' join query, and entering a row copies its values into the edit fields and keeps its idbmc in
' idselec, the target of later updates and deletes. Nuevo and Modificar switch the form into edit
' mode through lfHabilitarControles and set ismod, which tsbGuardar reads to build either an
' update or an insert. Three search handlers share conteobuscar as the number of the match to jump
' to, and any change to the search text resets it. Export writes the grid as SpreadsheetML to a
' temporary file, has Excel save it as xlsx, then opens the result.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient

Public Class frmBMC


#Region "Eventos"

  ''' <summary>
  ''' One-based number of the search match currently selected, with 0 meaning none yet; forward
  ''' searches raise it before scanning and backward searches lower it.
  ''' </summary>
  Dim conteobuscar As Integer = 0
  ''' <summary>
  ''' idbmc of the row last entered in the grid, set by Grid_RowEnter and concatenated into the
  ''' update and delete statements.
  ''' </summary>
  Dim idselec As String = ""
  ''' <summary>
  ''' True after Modificar and False after Nuevo; tsbGuardar uses it to choose update or insert and
  ''' to skip the add confirmation when updating.
  ''' </summary>
  Dim ismod As Boolean = False

  Private Sub tsbSalir_Click(sender As Object, e As EventArgs)
    Me.Close()
  End Sub

#End Region

#Region "Eventos de Controles"
#Region "Form"

#End Region
#End Region
#Region "Funciones y métodos"


  ''' <summary>
  ''' Path of the temporary XML file; tsbExportar_Click must set it before ExportToExcel opens it.
  ''' </summary>
  Dim Flnm As String

  ''' <summary>
  ''' Runs the query with a SqlDataAdapter on the connection string from AccesoBD and binds the
  ''' first result table to Grid; a failed fill shows the error and leaves the previous data source
  ''' bound.
  ''' </summary>
  Public Sub Consultar(consulta As String)
    Dim objConn As New AccesoBD
    Dim sSql As String = ""
    Dim cn As String = ""
    sSql = consulta
    cn = objConn.Cadena()
    Dim da1 As New SqlDataAdapter(sSql, cn)
    Dim ds1 As New DataSet
    Try
      da1.Fill(ds1, "tabla1")
      da1.Dispose()
      '
      Grid.DataSource = ds1.Tables(0)
    Catch ex As Exception
      da1.Dispose()
      MessageBox.Show(ex.Message)
    End Try

    ' Steps run in order and any missing column ends the block silently, so the total label is
    ' only updated if the idbmc column exists.
    Try
      Grid.Columns("idbmc").Visible = False
      ' The total is one less than the grid's row count, e.g. 10 grid rows show "Total: 9"; the
      ' searches use the same Count - 1 bound.
      lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
      Grid.Columns("idrelacion").Visible = False


    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
  ''' O''Neil; a Nothing value throws.
  ''' </summary>
  Private Function lfSql(ByVal valor As String) As String
    Return valor.Replace("'", "''")
  End Function

#End Region

#Region "Eventos de Controles"
#Region "Form"

  ''' <summary>
  ''' Fills the grid, then loads both key combo boxes from tblrelacion; separate Try blocks let the
  ''' catalogs load even when the grid query fails.
  ''' </summary>
  Private Sub frmBMC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Try
      Dim consulta As String = "  select"
      consulta += " idbmc,clavecom,componente,clavesub,subcomponente,rel1.clave as clave1,rel1.linea as linea1,rel1.descripcion as descripcion1,rel1.marca as marca1,rel1.modelo as modelo1,rel2.clave as clave2,rel2.linea as linea2,rel2.descripcion as descripcion2,rel2.marca as marca2,rel2.modelo as modelo2 "
      ' The inner join drops tblbmc rows whose clave1 has no match in tblrelacion, while the left
      ' outer join on clave2 keeps rows with no second key and returns nulls in the rel2 columns.
      consulta += " from tblbmc inner join tblrelacion rel1 on rel1.clave=clave1"
      consulta += " left outer join tblrelacion rel2 on rel2.clave = clave2"
      Consultar(consulta)
    Catch ex As Exception

    End Try
    Try

      mdlFunciones.lfCargarCatalogoID(txtclave1, "idrelacion", "clave", "tblrelacion")
      mdlFunciones.lfCargarCatalogoID(txtclave2, "idrelacion", "clave", "tblrelacion")
    Catch ex As Exception

    End Try
  End Sub

#End Region
#Region "Controles: Catalogos"

  ''' <summary>
  ''' Forward search: scans column by column, top to bottom, counting cells whose upper-cased text
  ''' contains the trimmed, upper-cased search text, and selects the match whose count equals
  ''' conteobuscar. With matches at column 0 row 2 and column 1 row 0, the first press selects the
  ''' first, the second press the second, and the third finds none. The counter is raised before the
  ''' empty-text check, so a press with empty text still advances it.
  ''' </summary>
  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click 'BUSCAR HACIA EL FINAL
    conteobuscar = conteobuscar + 1
    If txtBusquedagrid.Text.Length > 0 Then

      Try
        Dim sbusk As String
        Dim ctotrow As Integer, ctotcol As Integer
        Dim icol As Integer = 0, irow As Integer = 0
        Dim iconte As Integer = 0
        ctotrow = Grid.Rows.Count - 1
        ctotcol = Grid.ColumnCount - 1
        sbusk = txtBusquedagrid.Text.ToUpper.Trim

        For icol = 0 To ctotcol
          ' irow stops at Rows.Count - 2, so the grid's last row is left out of the scan.
          For irow = 0 To ctotrow - 1

            ' A cell whose Value is Nothing throws on ToString; the exception is swallowed and
            ' that cell is skipped.
            Try

              If Grid.Rows(irow).Cells(icol).Value.ToString.ToUpper.Contains(sbusk) = True Then
                iconte = iconte + 1
                If iconte = conteobuscar Then

                  Grid.CurrentCell = Grid.Rows(irow).Cells(icol)
                  Exit Sub
                End If
              End If

            Catch ex As Exception

            End Try

          Next
        Next

        ' Stepping back keeps the counter equal to the number of matches, so another forward press
        ' scans again and shows the same end message.
        conteobuscar = conteobuscar - 1
        MessageBox.Show("Ha terminado la búsqueda")
      Catch ex As Exception

      End Try

    Else
      MessageBox.Show("Escriba el dato de búsqueda")
    End If
  End Sub

  ''' <summary>
  ''' Any edit to the search text restarts counting from the first match.
  ''' </summary>
  Private Sub txtBusquedagrid_TextChanged(sender As Object, e As EventArgs) Handles txtBusquedagrid.TextChanged
    conteobuscar = 0
  End Sub

  ''' <summary>
  ''' Backward search: lowers the counter first and reuses the forward scan. From match 3 a press
  ''' selects match 2; at 0 the scan finds nothing, because counting starts at 1, and shows the end
  ''' message. Below 0 the counter is reset without scanning.
  ''' </summary>
  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    conteobuscar = conteobuscar - 1
    If conteobuscar < 0 Then
      MessageBox.Show("Ha terminado la búsqueda")
      conteobuscar = 0
      Exit Sub
    End If
    If txtBusquedagrid.Text.Length > 0 Then

      Try
        Dim sbusk As String
        Dim ctotrow As Integer, ctotcol As Integer
        Dim icol As Integer = 0, irow As Integer = 0
        Dim iconte As Integer = 0
        ctotrow = Grid.Rows.Count - 1
        ctotcol = Grid.ColumnCount - 1
        sbusk = txtBusquedagrid.Text.ToUpper.Trim

        For icol = 0 To ctotcol
          For irow = 0 To ctotrow - 1

            Try

              If Grid.Rows(irow).Cells(icol).Value.ToString.ToUpper.Contains(sbusk) = True Then
                iconte = iconte + 1
                If iconte = conteobuscar Then

                  Grid.CurrentCell = Grid.Rows(irow).Cells(icol)
                  Exit Sub
                End If
              End If

            Catch ex As Exception

            End Try

          Next
        Next
        ' Ending at 0 makes the next forward press start again at the first match.
        conteobuscar = 0
        MessageBox.Show("Ha terminado la búsqueda")
      Catch ex As Exception

      End Try

    Else
      MessageBox.Show("Escriba el dato de búsqueda")
    End If
  End Sub

  Private Sub tsbSalir_Click_1(sender As Object, e As EventArgs) Handles tsbSalir.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Copies the entered row into the edit fields; a database null converted to String throws, and
  ''' the outer Try then leaves the remaining fields with their previous values.
  ''' </summary>
  Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
    Try

      idselec = Grid.Rows(e.RowIndex).Cells("idbmc").Value
      txtclavecom.Text = Grid.Rows(e.RowIndex).Cells("clavecom").Value
      txtclavesub.Text = Grid.Rows(e.RowIndex).Cells("clavesub").Value
      txtcomponente.Text = Grid.Rows(e.RowIndex).Cells("componente").Value
      txtsubcomponente.Text = Grid.Rows(e.RowIndex).Cells("subcomponente").Value
      txtclave1.Text = Grid.Rows(e.RowIndex).Cells("clave1").Value

      Try
        ' Through the left join a missing second key is DBNull, whose ToString is empty, so it
        ' takes the unchecked branch.
        Dim cvalor As String = Grid.Rows(e.RowIndex).Cells("clave2").Value.ToString
        ' Only an empty value counts as no second key. In that case txtclave2 keeps its previous
        ' text.
        If cvalor.Length <= 0 Then
          checkclave.Checked = False
        Else
          checkclave.Checked = True
          txtclave2.Text = cvalor

        End If
      Catch ex As Exception
        ' A failure reading clave2, such as a missing column, also counts as having no second key.
        checkclave.Checked = False
      End Try
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Shows linea, descripcion, marca and modelo of the selected tblrelacion row in lblclave1. The
  ''' result is split on "@" and four parts are required; fewer parts, or no selection
  ''' (SelectedValue Nothing), throw and leave the label unchanged.
  ''' </summary>
  Private Sub txtclave1_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclave1.SelectedValueChanged
    Try
      Dim claverela As String = txtclave1.SelectedValue.ToString.Trim
      Dim d As String = mdlFunciones.getdatos("select linea,descripcion,marca,modelo from tblrelacion where idrelacion = " & claverela, 4)
      Dim linea = d.Split("@")
      Dim campos As String = "Linea: " & linea(0) & ", " & "Desc: " & linea(1) & vbNewLine & ", " & "Marca: " & linea(2) & ", " & "Modelo: " & linea(3)
      lblclave1.Text = campos
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Same lookup as for the first key, shown in lblclave2.
  ''' </summary>
  Private Sub txtclave2_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclave2.SelectedValueChanged
    Try
      Dim claverela As String = txtclave2.SelectedValue.ToString.Trim
      Dim d As String = mdlFunciones.getdatos("select linea,descripcion,marca,modelo from tblrelacion where idrelacion=" & claverela, 4)
      Dim linea = d.Split("@")
      Dim campos As String = "Linea: " & linea(0) & ", " & "Desc: " & linea(1) & vbNewLine & ", " & "Marca: " & linea(2) & ", " & "Modelo: " & linea(3)
      lblclave2.Text = campos
    Catch ex As Exception

    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Enters edit mode for an insert, clears the fields and proposes the next clavecom as the
  ''' highest numeric clavecom plus one, e.g. existing 1, 2 and 7 give 8.
  ''' </summary>
  Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
    lfHabilitarControles(True)
    ismod = False
    txtclavecom.Text = ""
    txtclavesub.Text = ""
    txtsubcomponente.Text = ""
    txtcomponente.Text = ""
    Dim ultimo As String = ""
    ultimo = mdlFunciones.getdato("SELECT (MAX(CAST(clavecom AS INT)) +1) as dato  FROM tblbmc", "dato")
    txtclavecom.Text = ultimo
    ' On an empty table MAX yields NULL; if getdato then returns no text, the proposal falls back
    ' to "1".
    If txtclavecom.Text.Length <= 0 Then
      txtclavecom.Text = "1"
    End If
  End Sub

  ''' <summary>
  ''' Pressing Enter looks up the componente stored for the typed clavecom and puts it in
  ''' txtcomponente.
  ''' </summary>
  Private Sub txtclavecom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtclavecom.KeyPress
    If e.KeyChar = ChrW(13) Then

      Dim cdato As String = mdlFunciones.getdato("select componente as dato from tblbmc where clavecom='" & lfSql(txtclavecom.Text.Trim) & "'", "dato")
      Try
        txtcomponente.Text = cdato
      Catch ex As Exception
      End Try
    End If
  End Sub

  ''' <summary>
  ''' True enters edit mode: Nuevo, Modificar and Eliminar are disabled, Guardar and Cancelar shown,
  ''' and the grid disabled so the entered row and idselec stay fixed while editing. On leaving edit
  ''' mode the permission check runs last, after the buttons have been re-enabled.
  ''' </summary>
  Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
    Me.tsbNuevo.Enabled = Not pbolEnabled
    Me.tsbModificar.Enabled = Not pbolEnabled
    Me.tsbEliminar.Enabled = Not pbolEnabled
    Me.tsbGuardar.Visible = pbolEnabled
    Me.tsbCancelar.Visible = pbolEnabled
    Me.Grid.Enabled = Not pbolEnabled
    If pbolEnabled = False Then
      Call mdlFunciones.lfVerificarPermisos(pEnumCatPermisos.epcTipoActivo)
    End If
  End Sub
  ''' <summary>
  ''' Returns True only if both combo texts exist as tblrelacion.clave values, checking clave1
  ''' first; the second combo is checked even when checkclave is off, so it must still hold an
  ''' existing key.
  ''' </summary>
  Private Function valida() As Boolean
    Dim cres As Boolean
    Dim cdato As String = mdlFunciones.getdato("select count(idrelacion) as dato from tblrelacion where clave='" & lfSql(txtclave1.Text) & "'", "dato")
    If Val(cdato) <= 0 Then
      MessageBox.Show("La clave1 no existe en el catálogo de relaciones")
      cres = False
    Else
      cdato = mdlFunciones.getdato("select count(idrelacion) as dato from tblrelacion where clave='" & lfSql(txtclave2.Text) & "'", "dato")
      If Val(cdato) <= 0 Then
        MessageBox.Show("La clave2 no existe en el catálogo de relaciones")
        cres = False
      Else
        cres = True
      End If
    End If
    Return cres
  End Function
  Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

    ' Only an insert asks for confirmation; an update goes straight to validation.
    If ismod = True OrElse MessageBox.Show("Está seguro de agregar la relación BMC?", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      If valida() = True Then
        If ismod = True Then
          'modificar
          If txtclavesub.Text.Length = 0 Then
            txtclavesub.Text = "1"
          End If
          If txtsubcomponente.Text.Length = 0 Then
            txtsubcomponente.Text = "N/A"
          End If
          If Not (txtclavecom.Text.Length > 0 And txtclavesub.Text.Length > 0 And txtcomponente.Text.Length > 0 And txtsubcomponente.Text.Length > 0) Then
            MessageBox.Show("Complete toda la información")
            ' Early exits here and below return before lfHabilitarControles, so the form stays in
            ' edit mode for correction.
            Exit Sub
          End If

          ' Counts rows equal in all six fields; with checkclave off the second key is compared to
          ' ''. The vbTab only acts as whitespace in the SQL text. An update that changes nothing
          ' matches its own row and is reported as already existing.
          Dim contiene As String = "SELECT count(idbmc) as dato FROM tblbmc WHERE CLAVECOM= '" & lfSql(txtclavecom.Text) & "' and COMPONENTE= '" & lfSql(txtcomponente.Text) & "' and CLAVESUB= '" & lfSql(txtclavesub.Text) & "'" & vbTab & "and SUBCOMPONENTE= '" & lfSql(txtsubcomponente.Text) & "' and CLAVE1= '" & lfSql(txtclave1.Text) & "' and CLAVE2 = '" & lfSql(txtclave2.Text) & "'"
          If checkclave.Checked = False Then
            contiene = "SELECT count(idbmc) as dato FROM tblbmc WHERE CLAVECOM= '" & lfSql(txtclavecom.Text) & "' and COMPONENTE= '" & lfSql(txtcomponente.Text) & "' and CLAVESUB= '" & lfSql(txtclavesub.Text) & "'" & vbTab & "and SUBCOMPONENTE= '" & lfSql(txtsubcomponente.Text) & "' and CLAVE1= '" & lfSql(txtclave1.Text) & "' and CLAVE2 = ''"
          End If

          If Val(mdlFunciones.getdato(contiene, "dato")) > 0 Then
            MessageBox.Show("Esta relación BMC ya existe en el catálogo")
            Exit Sub
          End If

          Dim sql As String
          If checkclave.Checked = True Then
            ' The update targets idselec, the row entered before Modificar was pressed; the
            ' unchecked variant stores an empty CLAVE2.
            sql = "update tblbmc set CLAVECOM='" & lfSql(txtclavecom.Text) & "',COMPONENTE='" & lfSql(txtcomponente.Text) & "',CLAVESUB = '" & lfSql(txtclavesub.Text) & "',SUBCOMPONENTE ='" & lfSql(txtsubcomponente.Text) & "',CLAVE1='" & lfSql(txtclave1.Text) & "',CLAVE2='" & lfSql(txtclave2.Text) & "' where idbmc=" & idselec
          Else
            sql = "update tblbmc set CLAVECOM='" & lfSql(txtclavecom.Text) & "',COMPONENTE='" & lfSql(txtcomponente.Text) & "',CLAVESUB = '" & lfSql(txtclavesub.Text) & "',SUBCOMPONENTE ='" & lfSql(txtsubcomponente.Text) & "',CLAVE1='" & lfSql(txtclave1.Text) & "',CLAVE2='' where idbmc=" & idselec
          End If

          ' The executor's result is turned into text, and any "0" in that text is reported as
          ' failure.
          Dim scadenanueva As String = CStr(mdlFunciones.pfExecQuery(sql, Nothing))

          If scadenanueva.Contains("0") = True Then
            MessageBox.Show("Datos no insertados")
          Else
            MessageBox.Show("Datos actualizados correctamente!")
          End If

        Else
          'nuevo
          If txtclavesub.Text.Length = 0 Then
            txtclavesub.Text = "1"
          End If
          If txtsubcomponente.Text.Length = 0 Then
            txtsubcomponente.Text = "N/A"
          End If
          If Not (txtclavecom.Text.Length > 0 And txtclavesub.Text.Length > 0 And txtcomponente.Text.Length > 0 And txtsubcomponente.Text.Length > 0) Then
            MessageBox.Show("Complete toda la información")
            Exit Sub
          End If

          Dim contiene As String = "SELECT count(idbmc) as dato FROM tblbmc WHERE CLAVECOM= '" & lfSql(txtclavecom.Text) & "' and COMPONENTE= '" & lfSql(txtcomponente.Text) & "' and CLAVESUB= '" & lfSql(txtclavesub.Text) & "'" & vbTab & "and SUBCOMPONENTE= '" & lfSql(txtsubcomponente.Text) & "' and CLAVE1= '" & lfSql(txtclave1.Text) & "' and CLAVE2 = '" & lfSql(txtclave2.Text) & "'"
          If checkclave.Checked = False Then
            contiene = "SELECT count(idbmc) as dato FROM tblbmc WHERE CLAVECOM= '" & lfSql(txtclavecom.Text) & "' and COMPONENTE= '" & lfSql(txtcomponente.Text) & "' and CLAVESUB= '" & lfSql(txtclavesub.Text) & "'" & vbTab & "and SUBCOMPONENTE= '" & lfSql(txtsubcomponente.Text) & "' and CLAVE1= '" & lfSql(txtclave1.Text) & "' and CLAVE2 = ''"
          End If

          If Val(mdlFunciones.getdato(contiene, "dato")) > 0 Then
            MessageBox.Show("Esta relación BMC ya existe en el catálogo")
            Exit Sub
          End If

          ' idbmc is not listed, so its value comes from the database.
          Dim sql As String = "insert into tblbmc(CLAVECOM,COMPONENTE,CLAVESUB,SUBCOMPONENTE,CLAVE1,CLAVE2)VALUES"
          If checkclave.Checked = True Then
            sql = sql & "('" & lfSql(txtclavecom.Text) & "','" & lfSql(txtcomponente.Text) & "','" & lfSql(txtclavesub.Text) & "','" & lfSql(txtsubcomponente.Text) & "','" & lfSql(txtclave1.Text) & "','" & lfSql(txtclave2.Text) & "')"
          Else
            sql = sql & "('" & lfSql(txtclavecom.Text) & "','" & lfSql(txtcomponente.Text) & "','" & lfSql(txtclavesub.Text) & "','" & lfSql(txtsubcomponente.Text) & "','" & lfSql(txtclave1.Text) & "','')"
          End If

          Dim scadenanueva As String = CStr(mdlFunciones.pfExecQuery(sql, Nothing))

          If scadenanueva.Contains("0") = True Then
            MessageBox.Show("Datos no insertados")
          Else
            MessageBox.Show("Datos insertados correctamente!")
          End If
        End If

        ' Reached after either branch, whether or not the write succeeded: leaves edit mode and
        ' reloads the grid with the same join query as at load time.
        lfHabilitarControles(False)
        Try
          Dim consulta As String = "  select"
          consulta += " idbmc,clavecom,componente,clavesub,subcomponente,rel1.clave as clave1,rel1.linea as linea1,rel1.descripcion as descripcion1,rel1.marca as marca1,rel1.modelo as modelo1,rel2.clave as clave2,rel2.linea as linea2,rel2.descripcion as descripcion2,rel2.marca as marca2,rel2.modelo as modelo2 "
          consulta += " from tblbmc inner join tblrelacion rel1 on rel1.clave=clave1"
          consulta += " left outer join tblrelacion rel2 on rel2.clave = clave2"
          Consultar(consulta)
        Catch ex As Exception

        End Try
      End If
    End If
  End Sub

  ''' <summary>
  ''' Enters edit mode for an update; the fields keep the values copied in by Grid_RowEnter.
  ''' </summary>
  Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
    lfHabilitarControles(True)
    ismod = True

  End Sub

  ''' <summary>
  ''' Leaves edit mode without restoring the fields; ismod keeps its value until the next Nuevo or
  ''' Modificar.
  ''' </summary>
  Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
    lfHabilitarControles(False)
  End Sub

  ''' <summary>
  ''' Deletes the idbmc in idselec after confirmation, then re-runs the permission check and reloads
  ''' the grid.
  ''' </summary>
  Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
    If idselec Is Nothing Then Exit Sub
    If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

      ' Deletes the row last entered in the grid. A count of 0 reports that nothing was deleted.
      Dim sql As String = "delete from tblbmc where idbmc=" & idselec
      Dim stemp As String = CStr(mdlFunciones.pfExecQuery(sql, Nothing))

      If stemp.Contains("0") = True Then
        MessageBox.Show("Dato no eliminado")
      Else
        MessageBox.Show("Datos eliminado")
      End If

      lfHabilitarControles(False)

      Try
        Dim consulta As String = "  select"
        consulta += " idbmc,clavecom,componente,clavesub,subcomponente,rel1.clave as clave1,rel1.linea as linea1,rel1.descripcion as descripcion1,rel1.marca as marca1,rel1.modelo as modelo1,rel2.clave as clave2,rel2.linea as linea2,rel2.descripcion as descripcion2,rel2.marca as marca2,rel2.modelo as modelo2 "
        consulta += " from tblbmc inner join tblrelacion rel1 on rel1.clave=clave1"
        consulta += " left outer join tblrelacion rel2 on rel2.clave = clave2"
        Consultar(consulta)
      Catch ex As Exception

      End Try
    End If
  End Sub

  ''' <summary>
  ''' Reloads both the grid and the two key catalogs, exactly as the form load does.
  ''' </summary>
  Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
    Try
      Dim consulta As String = "  select"
      consulta += " idbmc,clavecom,componente,clavesub,subcomponente,rel1.clave as clave1,rel1.linea as linea1,rel1.descripcion as descripcion1,rel1.marca as marca1,rel1.modelo as modelo1,rel2.clave as clave2,rel2.linea as linea2,rel2.descripcion as descripcion2,rel2.marca as marca2,rel2.modelo as modelo2 "
      consulta += " from tblbmc inner join tblrelacion rel1 on rel1.clave=clave1"
      consulta += " left outer join tblrelacion rel2 on rel2.clave = clave2"
      Consultar(consulta)
    Catch ex As Exception

    End Try
    Try

      mdlFunciones.lfCargarCatalogoID(txtclave1, "idrelacion", "clave", "tblrelacion")
      mdlFunciones.lfCargarCatalogoID(txtclave2, "idrelacion", "clave", "tblrelacion")
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Pressing Enter in the search box runs the same forward search as Button2, sharing
  ''' conteobuscar.
  ''' </summary>
  Private Sub txtBusquedagrid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusquedagrid.KeyPress
    If e.KeyChar = ChrW(13) Then
      conteobuscar = conteobuscar + 1
      If txtBusquedagrid.Text.Length > 0 Then

        Try
          Dim sbusk As String
          Dim ctotrow As Integer, ctotcol As Integer
          Dim icol As Integer = 0, irow As Integer = 0
          Dim iconte As Integer = 0
          ctotrow = Grid.Rows.Count - 1
          ctotcol = Grid.ColumnCount - 1
          sbusk = txtBusquedagrid.Text.ToUpper.Trim

          For icol = 0 To ctotcol
            For irow = 0 To ctotrow - 1

              Try

                If Grid.Rows(irow).Cells(icol).Value.ToString.ToUpper.Contains(sbusk) = True Then
                  iconte = iconte + 1
                  If iconte = conteobuscar Then

                    Grid.CurrentCell = Grid.Rows(irow).Cells(icol)
                    Exit Sub
                  End If
                End If

              Catch ex As Exception

              End Try

            Next
          Next

          conteobuscar = conteobuscar - 1
          MessageBox.Show("Ha terminado la búsqueda")
        Catch ex As Exception

        End Try

      Else
        MessageBox.Show("Escriba el dato de búsqueda")
      End If
    End If
  End Sub

  ''' <summary>
  ''' Appends SpreadsheetML to Flnm, since the StreamWriter opens in append mode, so the caller must
  ''' delete any old file first. Styles hdr, ksg and isi format headers, rows and data cells. Only
  ''' five columns get a fixed width, and hidden columns such as idbmc are exported too because
  ''' Visible is not checked.
  ''' </summary>
  Public Sub ExportToExcel(ByVal DGV As DataGridView)
    'Escribimos el encabezado del archivo XML con la información
    'necesaria para que Excel lo pueda entender 
    Dim writer As New StreamWriter(Flnm, True)
    writer.WriteLine("<?xml version=""1.0""?>")

    writer.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
    writer.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

    writer.WriteLine("    <Styles>")

    writer.WriteLine("        <Style ss:ID=""hdr"">")
    writer.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
    writer.WriteLine("            <Borders>")
    writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("            </Borders>")
    writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
    writer.WriteLine("        </Style>")

    writer.WriteLine("        <Style ss:ID=""ksg"">")
    writer.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
    writer.WriteLine("            <Borders/>")
    writer.WriteLine("            <Font ss:FontName=""Calibri""/>")
    writer.WriteLine("        </Style>")

    writer.WriteLine("        <Style ss:ID=""isi"">")
    writer.WriteLine("            <Borders>")
    writer.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
    writer.WriteLine("            </Borders>")
    writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
    writer.WriteLine("        </Style>")

    writer.WriteLine("    </Styles>")

    writer.WriteLine("    <Worksheet ss:Name=""Relaciones"">")
    writer.WriteLine("        <Table>")
    writer.WriteLine("            <Column ss:Width=""100""/>")
    writer.WriteLine("            <Column ss:Width=""100""/>")
    writer.WriteLine("            <Column ss:Width=""100""/>")
    writer.WriteLine("            <Column ss:Width=""100""/>")
    writer.WriteLine("            <Column ss:Width=""100""/>")
    writer.WriteLine("            <Row ss:StyleID=""ksg"">")

    'Escribimos los encabezados de cada columna
    For i As Integer = 0 To DGV.Columns.Count - 1
      ' DoEvents lets the form keep repainting while large grids are written.
      Application.DoEvents()
      writer.WriteLine("            <Cell ss:StyleID=""hdr"">")
      writer.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)
      writer.WriteLine("            </Cell>")
    Next

    writer.WriteLine("            </Row>")

    'Ahora por cada fila del DataGridView
    For Each row As DataGridViewRow In DGV.Rows
      Application.DoEvents()
      writer.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

      'Por cada columna en el Grid 
      If row IsNot Nothing Then
        For Each cell As DataGridViewCell In row.Cells
          ' A cell whose Value is Nothing writes no Cell element, so later values of that row land
          ' one column further left; database nulls are DBNull, not Nothing, and write an empty
          ' string.
          If cell IsNot Nothing AndAlso cell.Value IsNot Nothing Then
            Application.DoEvents()
            Try
              writer.WriteLine("        <Cell ss:StyleID=""isi"">")
              writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(cell.Value.ToString()))
              writer.WriteLine("        </Cell>")
            Catch ex As Exception
              MessageBox.Show(ex.Message)
            End Try
          End If
        Next
      End If

      writer.WriteLine("        </Row>")
    Next

    'Acabamos el archivo
    writer.WriteLine("        </Table>")
    writer.WriteLine("    </Worksheet>")
    writer.WriteLine("</Workbook>")
    ' Closing flushes the writer and frees the file so Excel can open it.
    writer.Close()
    writer = Nothing
  End Sub

  ''' <summary>
  ''' Releases the COM wrapper and forces a collection; a Nothing argument makes ReleaseComObject
  ''' throw, which is caught. Clearing obj only clears this ByVal copy.
  ''' </summary>
  Private Sub limpiaObj(ByVal obj As Object)
    Try
      System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
      obj = Nothing
    Catch ex As Exception
      obj = Nothing
    Finally
      GC.Collect()
    End Try
  End Sub

  ''' <summary>
  ''' Deletes earlier output, writes the grid as XML, has Excel open it and save it as xlsx, removes
  ''' the XML and opens the xlsx. With an empty grid no workbook is made and only the open attempt
  ''' runs, failing silently if no earlier file exists.
  ''' </summary>
  Private Sub tsbExportar_Click(sender As Object, e As EventArgs) Handles tsbExportar.Click
    'Mostrar mouse de reloj
    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

    'Paths donde se guardarán los archivos
    Flnm = "C:\ControlActivos\RELACIONESBMC.xls"
    Dim Flpth As Object = "C:\ControlActivos\RELACIONESBMC.xlsx"

    'Eliminamos el archivo si existe

    Try
      'Si existe, se borra
      If System.IO.File.Exists(Flnm) = True Then
        ' A failed delete is taken to mean the file is open in another program, and the export
        ' stops.
        System.IO.File.Delete(Flnm)
      End If

      'Si existe, se borra
      If System.IO.File.Exists(Flpth) = True Then
        System.IO.File.Delete(Flpth)
      End If
    Catch ex As Exception
      'Si hay error borrando, está abierto
      MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
      'Mouse de flecha
      Me.Cursor = System.Windows.Forms.Cursors.Arrow
      Exit Sub
    End Try

    Dim exAppObj As Microsoft.Office.Interop.Excel.Application
    Dim BookObj As Microsoft.Office.Interop.Excel.Workbook
    Dim SheetObj As Microsoft.Office.Interop.Excel.Worksheet

    'Si hay datos en el grid
    If Grid.RowCount > 0 Then

      exAppObj = New Microsoft.Office.Interop.Excel.Application
      Dim m_objOpt As Object = System.Reflection.Missing.Value

      ' A failure while writing, opening or saving the workbook is reported, and Excel is still quit
      ' and released.
      Try
        'Exportamos la información al documento
        ExportToExcel(Grid)

        'Abrimos el archivo
        BookObj = exAppObj.Workbooks.Add("C:\ControlActivos\RELACIONESBMC.xls")

        ' Saved without an extension; with xlOpenXMLWorkbook, Excel adds .xlsx, which matches the
        ' path deleted earlier and opened at the end.
        BookObj.SaveAs(Filename:="C:\ControlActivos\RELACIONESBMC",
                       FileFormat:=Microsoft.Office.Interop.Excel.XlFileFormat.xlOpenXMLWorkbook,
                       Password:=m_objOpt,
                       WriteResPassword:=m_objOpt,
                       ReadOnlyRecommended:=False,
                       CreateBackup:=False,
                       AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange,
                       ConflictResolution:=Microsoft.Office.Interop.Excel.XlSaveConflictResolution.xlUserResolution,
                       AddToMru:=True,
                       TextCodepage:=m_objOpt,
                       TextVisualLayout:=m_objOpt,
                       Local:=m_objOpt)

        ' Close(True) saves the workbook again before closing it.
        BookObj.Close(True, m_objOpt, m_objOpt)
      Catch ex As Exception
        MessageBox.Show("No se pudo generar el archivo: " & ex.Message, "TortebexTrack")
      Finally
        exAppObj.Quit()

        'Limpiamos los objetos
        limpiaObj(SheetObj)
        ' Releases the workbook before the application object; SheetObj may still be Nothing here,
        ' which limpiaObj tolerates.
        limpiaObj(BookObj)
        limpiaObj(exAppObj)
      End Try

      ' Removes the temporary XML; if that fails the method returns before opening the exported
      ' file and restoring the cursor.
      Try
        'Eliminamos el archivo temporal al terminar
        If System.IO.File.Exists(Flnm) = True Then
          System.IO.File.Delete(Flnm)
        End If
      Catch ex As Exception
        Exit Sub
      End Try

    End If

    'Abrimos el archivo exportado
    Try
      'Ejecutar
      System.Diagnostics.Process.Start("C:\ControlActivos\RELACIONESBMC.xlsx")
    Catch ex As Exception
    End Try
    'Mouse de flecha
    Me.Cursor = System.Windows.Forms.Cursors.Default
  End Sub

#End Region
End Class
