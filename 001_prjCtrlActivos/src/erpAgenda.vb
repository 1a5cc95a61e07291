' Shows a searchable agenda of agreements (tbl_acuerdos) in a grid. On load, the client picker is
' filled from tbl_clientes. The search button then builds a SQL query from the checked filters and
' passes it to Consultar. Consultar runs the query, binds the grid and updates the total label.
' The toolbar opens a separate entry form or closes this one.
Imports System.Data.SqlClient
Imports TortebexInfoSystem
Public Class erpAgenda
    Private Sub erpAgenda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The picker uses idclientes as its value and Nombre_Comercial as its shown text, so the
        ' client filter can append SelectedValue as the id.
        lfCargarCatalogoIDConsulta(txtcliente, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")

        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    ''' <summary>
    ''' Fills a DataSet from any SQL text using the AccesoBD connection string and binds its first
    ''' table to Grid. On a failure it shows the error message and leaves the grid's earlier source
    ''' in place.
    ''' </summary>
    Public Sub Consultar(consulta As String)
        Dim conec As New AccesoBD
        Dim cn As String = ""
        Dim sql As String = ""
        sql = consulta
        cn = conec.Cadena

        Dim da As New SqlDataAdapter(sql, cn)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' The column is hidden only when the result contains it. Errors here are ignored, so
            ' the label may keep its old text.
            If Grid.Columns.Contains("idcontactos") Then Grid.Columns("idcontactos").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try




    End Sub
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Dim sql As String = ""
        lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        ' IIF shows the joined name only when its flag is 1; otherwise it shows 'NA', or 'PROPIO'
        ' for the assignee.
        sql += " select Descripcion_Acuerdo as Tarea,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') AS Proyecto  " &
                " ,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto" &
                " ,IIF(isuser=1,tblFuncionarios.funNombre_Usuario,'PROPIO') AS Asignado_a" &
                " ,Fecha_Acuerdo" &
                " from tbl_acuerdos" &
                " inner join tbl_contactos on idcontactos= idcontacto" &
                " inner join tbl_proyectos on idproyectos= idproyecto" &
                " inner join tblFuncionarios on funId = tbl_acuerdos.iduser" &
                " inner join tbl_clientes on tbl_acuerdos.idcliente = idclientes"
        If isclientes.Checked Then
            sql += " where tbl_acuerdos.idcliente=" & txtcliente.SelectedValue.ToString

        End If
        If isdia.Checked Then
            Dim hoy As Date = fecha.SelectionRange.Start.Date
            Dim hoyString As String = hoy.ToString("yyyyMMdd")

            ' The start-of-day and end-of-day helpers bound a single calendar day.
            sql += " where Fecha_Acuerdo>=" & FechaSQLinicio(fecha.SelectionRange.Start.Date) & " and Fecha_Acuerdo<=" & FechaSQLfin(fecha.SelectionRange.Start.Date)
        End If
        If isposterior.Checked Then
            sql += " where Fecha_Acuerdo>=" & FechaSQLinicio(fecha.SelectionRange.Start.Date)
        End If
        If istexto.Checked Then
            If txttarea.Text.Length > 0 Then
                ' Single quotes are doubled so the text stays inside the literal, for example
                ' O'Neil becomes O''Neil.
                sql += " where Descripcion_Acuerdo like '%" & txttarea.Text.Replace("'", "''") & "%'"
            Else
                MessageBox.Show("Ingrese el texto a buscar")
                Exit Sub
            End If

        End If
        If ismes.Checked Then
            ' Matches the month and year numbers of the first selected calendar date.
            sql += " WHERE MONTH(Fecha_Acuerdo) = " & fecha.SelectionRange.Start.Date.Month &
                    " AND YEAR(Fecha_Acuerdo) = " & fecha.SelectionRange.Start.Date.Year
        End If


        sql += " order by tbl_acuerdos.iduser,Fecha_Acuerdo"

        Consultar(sql)
    End Sub


    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ' Opens the entry form as an MDI child of frmPrincipalEx, centred on the screen.
        With erpagendar
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
