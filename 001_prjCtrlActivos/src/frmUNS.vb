Imports System.Data.SqlClient
Public Class frmUNS
    Private Sub frmUNS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Timer1 is enabled here so that its first tick re-applies the stored checks once the form
        ' is on screen; the tick then disables it.
        Me.WindowState = FormWindowState.Maximized

        Timer1.Enabled = True

        ' The logged-in user's id comes from the "Usu" registry setting; an empty result means no
        ' usable user, so the form closes before querying.
        Dim idFuncionario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        If idFuncionario.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Me.Close()
            Exit Sub
        End If
        Dim consulta0 As String = ""
        consulta0 += "  Select "
        consulta0 += "  tblUnidadNegocio.NombreUN as NombreUN"
        consulta0 += "  FROM [tblUsuarios]"
        consulta0 += "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        ' The id is joined into the SQL as-is, so the query lists only the business units linked
        ' to this user's tblUsuarios rows, sorted by name.
        consulta0 = consulta0 & "  where [usuIdFunc] = " & idFuncionario & " order by NombreUN"

        'AGREGAR UNA COLUMNA CHEKBOX
        Dim dgvch As New DataGridViewCheckBoxColumn()
        DataGridView1.Columns.Add(dgvch)

        ' lfCargarGrid clears every column and re-adds its own checkbox column, so the one added
        ' above does not survive the load.
        lfCargarGrid(consulta0)

        ' Stored permissions are applied twice in a row during Load, and again by the timer tick.
        setors()
        setors()
    End Sub
    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim cn As SqlConnection = pfAbrirConexionEx()
        Dim adaptador As New SqlDataAdapter(consulta, cn)

        ' CREACIÓN DEL DATASET SIN FORMA FISICA
        Dim dstBienCon As New DataSet

        Try
            'LLENADO DEL DATASET
            adaptador.Fill(dstBienCon, "BienCon")
            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' Clearing and re-adding the checkbox before binding keeps it at index 0, so the bound
            ' NombreUN column lands at index 1; getors and setors read both by those indexes.
            DataGridView1.Columns.Clear()

            'AGREGAR UNA COLUMNA CHEKBOX
            Dim dgvch As New DataGridViewCheckBoxColumn()
            DataGridView1.Columns.Add(dgvch)

            'CARGA 
            DataGridView1.DataSource = dstBienCon.Tables("BienCon")
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch oExcept As Exception
            MessageBox.Show(oExcept.Message)
        Finally
            adaptador.Dispose()
        End Try
    End Sub
    Private Function getors() As String
        Dim ors As String
        Try
            ' Making each row current in turn moves the current cell off any row still being
            ' edited, which ends that edit before the values are read; errors from this walk are
            ' ignored.
            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try

        'todos los registros ahora obtener registros seleccionados
        Dim cuenta As Integer = 0
        ' With units NORTE and SUR checked, the result is " where (NombreUN = 'NORTE' or NombreUN
        ' = 'SUR' )", with any quote in a name doubled.
        ors = " where (NombreUN = '"
        Dim seleccionado As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            ' CBool turns a never-touched checkbox cell (Nothing) into False, so it counts as
            ' unchecked.
            If CBool(DataGridView1.Item(0, i).Value) Then
                seleccionado = 1
                Dim nombre As String = DataGridView1.Item(1, i).Value.ToString().Replace("'", "''")
                If cuenta = 0 Then
                    ors = ors & nombre & "'"
                Else
                    ors = ors & " or NombreUN = '" & nombre & "'"
                End If

                cuenta = cuenta + 1

            End If
        Next
        If seleccionado = 1 Then
            getors = ors & " )"
        Else
            ' With no row checked, the literal text "Error" is returned instead of a clause.
            getors = "Error"
        End If
    End Function
    Private Sub setors()
        Dim idFuncionario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        ' unpermiso holds the clause text saved earlier by tsbModificar_Click.
        Dim setting As String = getdato("select unpermiso from tblFuncionarios where funId = " & idFuncionario, "unpermiso")

        Try
            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try

        'todos los registros ahora obtener registros seleccionados
        For i = 0 To DataGridView1.Rows.Count - 1
            ' Convert.ToString: on Mono the row walk above leaves a new row whose cells hold Nothing.
            Dim N As String = "'" & Convert.ToString(DataGridView1.Item(1, i).Value).Trim().ToUpper().Replace("'", "''") & "'"
            ' The test is a substring match: a row named Norte becomes 'NORTE' and is checked if
            ' the upper-cased stored clause contains that quoted form. Rows not found are left as
            ' they are, not unchecked.
            If setting.ToUpper().Contains(N) Then
                DataGridView1.Item(0, i).Value = True
            End If
        Next
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' The clause is also kept in the local "UNPermisos" registry setting, before and
        ' independently of the database update.
        SaveSetting("ControldeActivos", "General", "UNPermisos", getors())

        Dim idFuncionario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Try
            Dim setting As String = getors()
            ' Quotes are doubled so the clause fits inside the SQL string literal; the database
            ' then stores it with single quotes, the form setors searches for.
            setting = setting.Replace("'", "''")

            ' Any pfExecQuery result whose text contains "0" is reported as a failure, but the
            ' form still goes on to close.
            If CStr(pfExecQuery("update tblFuncionarios set unpermiso = '" & setting & "' where funId = " & idFuncionario, Nothing)).Contains("0") Then
                MessageBox.Show("Error al asignar unidades contacte al administrador del sistema!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar permiso")
            Exit Sub
        End Try

        MessageBox.Show("Unidades seleccionadas para reportes")
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        MessageBox.Show("Seleccion Cancelada")
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For i = 0 To DataGridView1.Rows.Count - 1
            Try
                ' Each row is set on its own so one failing cell does not stop the rest.
                DataGridView1.Item(0, i).Value = CheckBox1.Checked
            Catch ex As Exception

            End Try

        Next
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' This re-applies the saved selection on top of the current checks; it does not clear the
        ' others.
        setors()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        setors()
        Timer1.Enabled = False
    End Sub
End Class
