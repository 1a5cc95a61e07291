''' <summary>
''' Lists the quotations of one project in a grid and prints the one the user selects. On load, the
''' public idcliente value, which must be set before the form loads, is matched against the project
''' key to build a query that Consultar runs into Grid. Entering a row stores its folio, and the
''' toolbar button uses that folio to look up the quote's contact and pass it to
''' erpCotizacion.imprimecot.
''' </summary>
Public Class erpHistCot
    Public idcliente As String = ""
    Dim folio As String = ""
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub erpHistCot_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim q As String = ""
        q = q & " select tbl_cotizaciones.folio as folio, tbl_cotizaciones.cantidad as cantidad,tbl_cotizaciones.PrecioUnitario as PrecioUnitario,tbl_cotizaciones.moneda as moneda,tbl_cotizaciones.PrecioTotal as PrecioTotal,tbl_cotizaciones.Cambio as Cambio"
        q = q & " ,tbl_cotizaciones.Nombre as nombre,tbl_cotizaciones.marca as marca,tbl_cotizaciones.modelo as modelo,tbl_cotizaciones.descripcion as descripcion,Nombre_Comercial,Razon,RFC,tbl_proyectos.Nombre as Nombre_Proyecto,tbl_cotizaciones.fecha as fecha"
        ' Val turns idcliente into a number, so empty or non-numeric text filters on 0; the value
        ' is compared with idproyectos, the project key, not a client key.
        q = q & " from tbl_cotizaciones inner join tbl_proyectos on idproyecto = idproyectos inner join tbl_clientes on idcliente = idclientes where idproyectos=" & Val(idcliente)
        Consultar(q)
    End Sub

    Public Sub Consultar(consulta As String)
        Dim ac As New AccesoBD
        Dim Conn As String = ""
        Dim Sql As String = ""
        Sql = consulta
        Conn = ac.Cadena()

        Dim miAdaptador1 As New SqlClient.SqlDataAdapter(Sql, Conn)
        Dim Datos1 As New DataSet
        Try
            miAdaptador1.Fill(Datos1, "tabla1")
            miAdaptador1.Dispose()

            Grid.DataSource = Datos1.Tables(0)
        Catch ex As Exception
            miAdaptador1.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            If Grid.Columns.Contains("idgiros") Then Grid.Columns("idgiros").Visible = False
            ' Reports the grid's row count minus one, so a grid with five rows shows "Total: 4".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            ' Any error here is ignored, leaving folio at the last value read, which the print
            ' button then uses.
            Me.folio = Grid.Rows(e.RowIndex).Cells.Item("folio").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim idcontacto As String = mdlFunciones.getdato2("select idcontacto as dato from tbl_cotizaciones where folio =" & Val(Me.folio), "dato")
        ' Val gives 0 when idcontacto is empty or non-numeric, which selects the placeholder
        ' branch.
        If Val(idcontacto) > 0 Then
            Dim datos As String = mdlFunciones.getdatos2("select nombre,telefono,correo from tbl_contactos where idcontactos=" & Val(idcontacto), 3)
            Dim arrDatos As String() = datos.Split("|"c)
            ' The fields arrive in the order nombre|telefono|correo, so "N|T|C" is passed as N,
            ' then C, then T.
            erpCotizacion.imprimecot(Me.folio, arrDatos(0), arrDatos(2), arrDatos(1))
        Else
            erpCotizacion.imprimecot(Me.folio, "SIN CONTACTO DIRECTO", "", "")
        End If
        Me.Cursor = Cursors.Default


    End Sub
End Class
