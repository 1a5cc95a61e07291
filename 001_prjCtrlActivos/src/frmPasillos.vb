Imports System.Data.SqlClient

Public Class frmPasillos
    ''' <summary>
    ''' Mode flag read by tsbGuardar_Click: True sends the save through the UPDATE branch, False
    ''' through the insert branch; it is cleared after each save that reaches the database.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Key of the grid row last entered, filled by lfCargarItemDesdeGrid and spliced directly into
    ''' the UPDATE, DELETE and position-count queries.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Toggles between browse mode (False) and edit mode (True): the toolbar actions and the grid
    ''' are enabled only in browse mode, while Guardar, Cancelar and the name box are usable only in
    ''' edit mode.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.txtNombre.Enabled = pbolEnabled
        Me.txtNombre.ReadOnly = Not pbolEnabled
        Me.Grid.Enabled = Not pbolEnabled


        ' Only on returning to browse mode are the area permissions reapplied, after the buttons
        ' were re-enabled above.
        If Not pbolEnabled Then mdlFunciones.lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.ecpAreas)
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Copies the entered row into the name box, keeps the loaded name in its Tag, and records the
    ''' row key; any failure reading the cells leaves the previous values in place without a
    ''' message.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_pasillo").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idpasillos").Value
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fires whenever a row gains focus, including after a reload rebinds the grid, so idselec
    ''' always follows the current row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs the given SELECT on a new adapter, binds the first result table to the grid, then hides
    ''' the key column and updates the total; a query error shows its message and leaves the grid's
    ''' previous data.
    ''' </summary>
    Public Overloads Sub Consultar(ByVal consulta As String)
        Dim micone As New AccesoBD
        Dim sCadenaConexion As String = ""


        sCadenaConexion = micone.Cadena()


        Dim dtrConsult As New SqlClient.SqlDataAdapter(consulta, sCadenaConexion)
        Dim dstResultado As New DataSet

        Try
            dtrConsult.Fill(dstResultado, "tabla1")
            dtrConsult.Dispose()
            Me.Grid.DataSource = dstResultado.Tables(0)
        Catch ex As System.Exception
            dtrConsult.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            Me.Grid.Columns("idpasillos").Visible = False
            ' One is subtracted from the grid's row count, so a grid reporting 6 rows shows
            ' "Total: 5".
            Me.lblTot.Text = "Total: " + Val(Me.Grid.Rows.Count - 1).ToString()
        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads every aisle, then enters browse mode, which also runs the permission check.
    ''' </summary>
    Private Sub frmPasillos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Consultar("Select idpasillos, nombre_pasillo as nombre_pasillo from tblPasillos")
        Catch ex As System.Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

        Me.txtNombre.Enabled = False

        Try
            lfHabilitarControles(False)
        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

        ' A name that is blank after trimming does nothing and keeps the form in edit mode.
        If Me.txtNombre.Text.Trim.Length > 0 Then
            Dim sConsultaSQL As String = ""

            If ismod = True Then


                ' For an edit, any row already holding the uppercased name blocks the update,
                ' including the row being edited when its name is unchanged; ismod stays True on
                ' this return.
                If Val(lfGetDato("SELECT count(nombre_pasillo) as conteo FROM tblPasillos WHERE nombre_pasillo = '" & Me.txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Return

                End If

                sConsultaSQL = ""
                sConsultaSQL += " UPDATE tblPasillos SET nombre_pasillo = '" & Me.txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "' "
                ' The target row is whichever grid row was last entered, with the key appended
                ' unquoted.
                sConsultaSQL += " WHERE idpasillos = " & idselec
              


            Else
                ' For a new aisle the duplicate check runs inside the same batch, so an existing
                ' name makes the statement insert nothing.
                sConsultaSQL += "IF (NOT EXISTS(SELECT * FROM tblPasillos WHERE nombre_pasillo = '" & Me.txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "')) "
                sConsultaSQL += "  BEGIN"
                sConsultaSQL += " INSERT INTO tblPasillos(nombre_pasillo) "
                sConsultaSQL += " VALUES('" & Me.txtNombre.Text.Trim().ToString().ToUpper.Replace("'", "''") & "') "
                sConsultaSQL += "END"

            End If
            ismod = False

            Try
                ' The query text is replaced by pfExecQuery's result string, and the message
                ' depends only on whether that string contains the character "0".
                sConsultaSQL = pfExecQuery(sConsultaSQL, Nothing)

                If sConsultaSQL.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                ' After every attempt the unfiltered list is reloaded and browse mode restored,
                ' whatever the outcome.
                Consultar("Select idpasillos, nombre_pasillo as nombre_pasillo from tblPasillos")
            Catch ex As System.Exception
                MessageBox.Show(ex.Message.ToString())
            End Try

            lfHabilitarControles(False)

        End If


    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletion needs a Yes answer and is refused while any row in tblPosiciones points to the
    ''' selected aisle.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Dim strsql As String = ""

            If Val(lfGetDato("Select count(idpasillo) as conteo from tblPosiciones where idpasillo = '" & idselec & "'", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de posiciones", "TortebexTrack")
                Return

            End If

            ' Here the key is quoted as text, unlike in the UPDATE.
            strsql = "DELETE FROM tblPasillos where idpasillos = '" & idselec & "'"
            Try
                strsql = pfExecQuery(strsql, Nothing)

                ' Same rule as the save: any "0" in the returned string is reported as a failed
                ' operation.
                If strsql.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                Consultar("Select idpasillos, nombre_pasillo as nombre_pasillo from tblPasillos")
            Catch ex As System.Exception
                MessageBox.Show(ex.Message.ToString())
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Enter (character 13) filters names containing the search text, uppercased with quotes
    ''' doubled; empty text matches every row.
    ''' </summary>
    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        If e.KeyChar = ChrW(13) Then
            Try
                Consultar("Select idpasillos, nombre_pasillo as nombre_pasillo from tblPasillos where nombre_pasillo like '%" & Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As System.Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Runs the same filter as pressing Enter in the search box.
            Consultar("Select idpasillos, nombre_pasillo as nombre_pasillo from tblPasillos where nombre_pasillo like '%" & Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As System.Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Lists only aisles no position refers to: the left join keeps every aisle, and the null test
    ''' drops those that found a matching position.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim subcad As String = ""


            subcad += " Select idpasillos , nombre_pasillo  "
            subcad += " From [tblPasillos]  T1"
            subcad += " Left Outer Join"
            subcad += " tblPosiciones T2"
            subcad += " ON   T1.idpasillos  = T2.idpasillo "
            subcad += " where T2.idpasillo Is null"

            Consultar(subcad)

        Catch ex As System.Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Clears any filter by reloading the complete list.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Consultar("Select idpasillos, nombre_pasillo as nombre_pasillo from tblPasillos")
        Catch ex As System.Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

End Class
