Imports System.Data.Sql
Imports System.Data.SqlClient

''' <summary>
''' Form that looks up a refacción by its inventory number, shows it with its relations in Grid, and
''' sets it free by resetting estado_ref.
''' </summary>
Public Class frmLiberar

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click


        ' Single quotes in the typed inventory number are doubled so that they stay inside the SQL
        ' literal.
        Dim id As String = getdato2("select idrefacciones from tblrefacciones where no_inventario='" & txtbus.Text.Replace("'", "''") & "'", "idrefacciones")
        ' An id of one character or fewer, including an empty result, stops the release here.
        If id.Length <= 1 Then
            MessageBox.Show("No se puede liberar esta refacción consulte al administrador del sistema (lenght)")
            Exit Sub
        End If
        ' The release is blocked if any solicitud with estado 0 or 1 uses this refacción as
        ' recommended or assigned. Val turns the count text into a number, and any non-numeric
        ' text becomes 0.
        Dim valor As Double = Val(getdato2("select count(*) as dato from tblsolicitudes_ref where (idRef_recomendada=" & id & " or idRef_asignada=" & id & ") and (estado =0 or estado = 1)", "dato"))

        'Si hay relacion
        If (valor > 0) Then
            MessageBox.Show("No se puede liberar esta refacción existe relación con una solicitud")
            Exit Sub
        End If
        'Verificar dependencia de cambio de emergencia
        Dim valor2 As Double = Val(getdato2(" select count(*) as dato from tblcambiosol where idrefant=" & id & " or idrefnew = " & id, "dato"))
        Dim resultado As String
        ' The release only writes estado_ref = 0 for this id. The text that pfExecQuery returns is
        ' shown to the user as it is.
        resultado = pfExecQuery("update tblrefacciones set estado_ref=0 where idrefacciones=" & id, Nothing)
        MessageBox.Show("Liberada con éxito: " & resultado)
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs any SELECT text and binds its first result table to Grid. If the fill fails, the error
    ''' is shown and Grid keeps its previous data source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim objAbd As New AccesoBD
        Dim cnn As String = ""
        Dim sql As String = ""

        sql = consulta

        cnn = objAbd.Cadena
        Dim da_tabla1 As System.Data.SqlClient.SqlDataAdapter
        da_tabla1 = New System.Data.SqlClient.SqlDataAdapter(sql, cnn)

        Dim ds As New DataSet
        Try
            da_tabla1.Fill(ds, "tabla1")
            da_tabla1.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da_tabla1.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try


            ' One is subtracted from the grid's row count, so 4 rows shown gives "Total: 3".
            ' Errors in this block, such as a missing column, are ignored so the grid still shows.
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
            Grid.Columns("idConceptos_salidas").Visible = False
        Catch ex As Exception

        End Try



    End Sub
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Dim sql As String = ""


        ' Because of the left join, a refacción with no solicitud still appears, and its
        ' comparacion falls to the NO branch. A refacción also appears once per matching
        ' solicitud.
        sql += " SELECT estado_ref as Estado,no_inventario,tblrelacion.linea,tblrelacion.descripcion,tblrelacion.marca,tblrelacion.modelo,IIF(idref_recomendada=idrefacciones,'SI HAY RELACION SOLICITUDES','NO HAY RELACION SOLICITUDES') as comparacion"
        sql += " FROM [JalvofenBD].[dbo].tblRefacciones"
        sql += " left join [tblSolicitudes_Ref] on idRef_recomendada = idRefacciones"
        sql += " inner join [tblrelacion] on idrel = idrelacion"
        sql += " where no_inventario='" & txtbus.Text.Replace("'", "''") & "'"
        Consultar(sql)
    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Chr(13) is the Enter key, so pressing Enter runs the same search as the search button.
        If e.KeyChar = Microsoft.VisualBasic.Chr(13) Then
            Try
                Dim sql As String = ""


                sql += " SELECT estado_ref as Estado,no_inventario,tblrelacion.linea,tblrelacion.descripcion,tblrelacion.marca,tblrelacion.modelo,IIF(idref_recomendada=idrefacciones,'SI HAY RELACION SOLICITUDES','NO HAY RELACION SOLICITUDES') as comparacion"
                sql += " FROM [JalvofenBD].[dbo].tblRefacciones"
                sql += " left join [tblSolicitudes_Ref] on idRef_recomendada = idRefacciones"
                sql += " inner join [tblrelacion] on idrel = idrelacion"
                sql += " where no_inventario='" & txtbus.Text.Replace("'", "''") & "'"
                Consultar(sql)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim sql As String = ""


        sql += " SELECT estado_ref as Estado,no_inventario,tblrelacion.linea,tblrelacion.descripcion,tblrelacion.marca,tblrelacion.modelo,IIF(idref_recomendada=idrefacciones,'SI HAY RELACION SOLICITUDES','NO HAY RELACION SOLICITUDES') as comparacion"
        sql += " FROM [JalvofenBD].[dbo].tblRefacciones"
        sql += " left join [tblSolicitudes_Ref] on idRef_recomendada = idRefacciones"
        sql += " inner join [tblrelacion] on idrel = idrelacion"
        ' Unlike the other two searches, this one ignores the text box and lists every refacción
        ' whose estado_ref is 11.
        sql += " where estado_ref = 11"
        Consultar(sql)
    End Sub
End Class
