' Maintains the tblTipoBaja table from a one-field form: a grid lists the rows, entering a row
' copies its name and id into form state, and toolbar buttons add, rename or delete entries. One
' routine switches the form between browse and edit mode. The ismod flag is set by Modificar and
' cleared by Cancelar or Guardar, and it decides whether Guardar builds an UPDATE or an INSERT.
' Both saving and deleting end by reloading the grid through Consultar.
Imports System.Data.SqlClient

Public Class frmTipoBaja
    ''' <summary>
    ''' True only between Modificar and the next Guardar or Cancelar; Nuevo leaves it unchanged.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the last grid row entered, used as a literal in the UPDATE and DELETE statements.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Call lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    ''' <summary>
    ''' True enters edit mode by enabling the text box and Guardar/Cancelar and locking the other
    ''' buttons; False reverses every setting.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)


        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        ' Disabling the grid during editing stops RowEnter from replacing txtNombre and idselec in
        ' the middle of an edit.
        Grid.Enabled = Not pbolEnabled
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        Call lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        ' Any failure, such as an empty cell, ends the copy at that step without a message.
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("TipoBaja").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idTipoBaja").Value

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Runs the SELECT text against the connection string returned by Cadena and binds the first
    ''' table to the grid; on error the message is shown and the old binding stays.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)

        Dim mstrCommand As String
        Dim mstrConexion As String
        Dim x As New AccesoBD
        mstrConexion = ""
        mstrCommand = ""
        mstrCommand = consulta

        mstrConexion = x.Cadena()

        'Se crea un nuevo SqlDataAdapter
        Dim da As New SqlClient.SqlDataAdapter(mstrCommand, mstrConexion)
        Dim ds As New DataSet()
        Try
            'Aquí es donde se ejecuta el Select
            da.Fill(ds, "tabla1")
            da.Dispose()

            'Se pasan los datos obtenidos al DataGridView
            Grid.DataSource = ds.Tables(0)

        Catch EX As Exception
            da.Dispose()
            MessageBox.Show(EX.Message)
        End Try

        Try
            ' Fails quietly when no idTipoBaja column is bound, for example after a failed load.
            Grid.Columns("idTipoBaja").Visible = False
            ' Counts every grid row except the last: with Rows.Count 6 the label reads "Total: 5".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmTipoBaja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Try
            Call Consultar("Select idTipoBaja, TipoBaja as TipoBaja from tblTipoBaja")

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
        txtNombre.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank or whitespace-only name does nothing and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then


            Dim pstrInsert As String = ""

            If (ismod = True) Then


                ' The name is trimmed, uppercased and has its quotes doubled ("o'neil" becomes
                ' 'O''NEIL'). When any row already holds that name, including the edited row left
                ' unchanged, the update is skipped.
                pstrInsert = pstrInsert & "IF (NOT EXISTS(SELECT * FROM tblTipoBaja WHERE TipoBaja = '" & (txtNombre.Text.Trim.ToUpper.Replace("'", "''")) & "')) "
                pstrInsert = pstrInsert & "  BEGIN"
                pstrInsert = pstrInsert & " UPDATE tblTipoBaja SET TipoBaja = '" & (txtNombre.Text.Trim.ToUpper.Replace("'", "''")) & "' "
                pstrInsert = pstrInsert & " WHERE idTipoBaja = " & idselec
                pstrInsert = pstrInsert & " END"

            Else

                ' The same guard keeps a duplicate name from being inserted.
                pstrInsert = pstrInsert & "IF (NOT EXISTS(SELECT * FROM tblTipoBaja WHERE TipoBaja = '" & (txtNombre.Text.Trim.ToUpper.Replace("'", "''")) & "')) "
                pstrInsert = pstrInsert & "  BEGIN"
                pstrInsert = pstrInsert & " INSERT INTO tblTipoBaja(TipoBaja) "
                pstrInsert = pstrInsert & " VALUES('" & (txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''")) & "') "
                pstrInsert = pstrInsert & "END"

            End If
            ' The flag is cleared before the query runs, so the next save after a failure defaults
            ' to an insert.
            ismod = False
            Try
                pstrInsert = pfExecQuery(pstrInsert, Nothing)
                ' Any returned text containing the character 0 is reported as not saved.
                If pstrInsert.Contains("0") = True Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Call Consultar("Select idTipoBaja, TipoBaja as TipoBaja from tblTipoBaja")

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
            Call lfHabilitarControles(False)
        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click

        Dim pstrInsert As String = ""

        ' Deletes the selected row right away, with no confirmation and without entering edit
        ' mode.
        pstrInsert = "DELETE FROM tblTipoBaja where idTipoBaja = '" & idselec.Replace("'", "''") & "'"
        Try
            pstrInsert = pfExecQuery(pstrInsert, Nothing)
            ' The success test matches the one used by Guardar.
            If pstrInsert.Contains("0") = True Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try

        Try
            Call Consultar("Select idTipoBaja, TipoBaja as TipoBaja from tblTipoBaja")

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub
End Class
