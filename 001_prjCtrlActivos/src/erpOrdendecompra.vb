Imports System.Data.SqlClient

Public Class erpOrdendecompra
    ' A purchase order confirms a quotation: every line of its folio in tbl_cotizaciones gets estado 1
    ' (the quotation screens write them with estado 0).

    Private Function consulta(sql As String, ParamArray valores() As Object) As DataTable
        ' Values bind by position: the first becomes @p0 and the second @p1, so each query below
        ' names its placeholders in the order its values are passed.
        Dim tabla As New DataTable
        ' The connection is not opened here. SqlDataAdapter.Fill opens a closed connection for the
        ' query and closes it again afterwards.
        Using cmd As New SqlCommand(sql, pfAbrirConexionEx())
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Using adaptador As New SqlDataAdapter(cmd)
                adaptador.Fill(tabla)
            End Using
        End Using
        Return tabla
    End Function

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource so the binding uses these columns
    ''' from the start. Binding a table that has rows selects its first row and raises
    ''' SelectedValueChanged, which loads the next level down: clients, then projects, then folios,
    ''' then the grid.
    ''' </summary>
    Private Sub cargar(combo As ComboBox, valor As String, texto As String, tabla As DataTable)
        combo.ValueMember = valor
        combo.DisplayMember = texto
        combo.DataSource = tabla
        ' An empty list raises no SelectedValueChanged, so the list or grid below it is emptied here.
        If tabla.Rows.Count = 0 AndAlso combo Is txtproyectos Then txtproyectos_SelectedValueChanged(Nothing, Nothing)
        If tabla.Rows.Count = 0 AndAlso combo Is txtfolios Then txtfolios_SelectedValueChanged(Nothing, Nothing)
    End Sub

    Private Sub erpOrdendecompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar(txtclientes, "idclientes", "Nombre_Comercial", consulta("select idclientes,Nombre_Comercial from tbl_clientes"))
    End Sub

    Private Sub txtclientes_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclientes.SelectedValueChanged
        ' A missing client selection is sent as 0 rather than Nothing, so the parameter always
        ' carries a value.
        cargar(txtproyectos, "idproyectos", "Nombre", consulta("select idproyectos,Nombre from tbl_proyectos where idcliente=@p0", If(txtclientes.SelectedValue, 0)))
    End Sub

    Private Sub txtproyectos_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtproyectos.SelectedValueChanged
        cargar(txtfolios, "folio", "folio", consulta("select distinct folio from tbl_cotizaciones where idproyecto=@p0 order by folio", If(txtproyectos.SelectedValue, 0)))
    End Sub

    Private Sub txtfolios_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtfolios.SelectedValueChanged
        ' An estado of 1 shows as ORDENADA. A 0, or any other value, shows as PENDIENTE.
        Grid.DataSource = consulta("select cantidad,Nombre,Marca,Modelo,Descripcion,PrecioUnitario,moneda,PrecioTotal,Cambio,fecha,IIF(estado=1,'ORDENADA','PENDIENTE') as Estado from tbl_cotizaciones where folio=@p0", If(txtfolios.SelectedValue, 0))
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ' SelectedValue is Nothing when the folio list is empty or nothing is chosen, so the
        ' update never runs without a folio.
        If txtfolios.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione la cotización")
            Exit Sub
        End If
        ' A single statement updates every line of the folio. Running it again leaves lines
        ' already at 1 unchanged.
        Using cmd As New SqlCommand("update tbl_cotizaciones set estado=1 where folio=@p0", pfAbrirConexionEx())
            cmd.Parameters.AddWithValue("@p0", txtfolios.SelectedValue)
            ' Unlike Fill, ExecuteNonQuery does not open the connection itself, so it is opened
            ' before the call and closed after it.
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
        MessageBox.Show("Orden de compra generada de la cotización " & txtfolios.Text)
        ' Reloading the grid shows the folio's lines with Estado now reading ORDENADA.
        txtfolios_SelectedValueChanged(Nothing, Nothing)
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
