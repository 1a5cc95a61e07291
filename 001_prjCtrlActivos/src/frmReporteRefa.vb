' Builds a searchable report of serialized spare parts in three warehouse states and shows it in a
' grid. consu turns the search box's words into a grouped summary query, and cons turns the
' selected summary row into a per-item detail query. Both pass their SQL and parameter dictionary
' to Consultar, which fills the grid. The summary query and its parameters are saved in form
' fields so Button2 can rerun it after Button3 has switched to the detail view.
Imports System.Collections.Generic

Public Class frmReporteRefa
    ''' <summary>
    ''' Last summary query text, replayed by Button2_Click; stays empty until consu has run once.
    ''' </summary>
    Dim anterior As String = ""
    ''' <summary>
    ''' Parameter set that goes with anterior; it is replaced together with the query, never merged.
    ''' </summary>
    Dim anteriorParametros As New Dictionary(Of String, String)
    Dim busca As New BindingSource
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click

        consu()
    End Sub

    Private Sub consu()
        Dim consulta As String = ""
        consulta = "select linea,tblrelacion.modelo_terminal,
descripcion,marca,modelo,nombre_condicion ,

IIF(estado_ref=0,'ALMACEN',
IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) AS ESTADO 
,count(*) as total
from tblRefacciones 
inner join tblrelacion on idrelacion = idrel inner join tblPosiciones on idposiciones = 
idalmacen inner join tblCondiciones on idcondiciones = idcondicion where (estado_ref=0 OR 
estado_ref=1 OR estado_ref=2) and tblrelacion.llevaserie=1 and (


"
        Dim tokens() As String = TextBox1.Text.Split(" ")
        Dim text As String
        Dim I, N As Integer
        Dim parametros As New Dictionary(Of String, String)
        N = tokens.Length - 1
        I = 0
        While (I <= N)
            ' Parameter names come from the token's position, not its text, so repeated words
            ' never collide in the dictionary. Words of one character, and the empty tokens left
            ' by double spaces, add no filter.
            If (tokens(I).Trim.Length > 1) Then
                Dim token As String = "@p" & I.ToString()
                parametros.Add(token, tokens(I))
                Dim txt1 As String = "(linea like '%' + " & token & " + '%' 
or modelo like '%' + " & token & " + '%'
or marca like '%' + " & token & " + '%'
or modelo_terminal like '%' + " & token & " + '%'
or descripcion like '%' + " & token & " + '%') and"
                text = text & txt1


            End If
            I = 1 + I
        End While
        consulta = consulta + text
        ' Each token clause ends in "and", so this always-true-for-non-null clause closes the
        ' chain; with no tokens, the query filters only on state and llevaserie.
        consulta += "
(linea like '%%')
) group by linea,marca, modelo,descripcion, modelo_terminal,nombre_condicion , estado_ref"
        ' Saved before running so Button2 can rebuild the same summary without reading the search
        ' box again.
        anterior = consulta
        anteriorParametros = parametros
        Consultar(consulta, parametros)
        Button3.Visible = True
        Button2.Visible = False
    End Sub
    ''' <summary>
    ''' Public entry point for queries that need no parameters.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Consultar(consulta, New Dictionary(Of String, String))
    End Sub
    ''' <summary>
    ''' Runs the query, binds each dictionary entry as a SQL parameter, and puts the first result
    ''' table into both the grid and the busca binding source. If the query fails, the error text is
    ''' shown and the grid keeps its old data.
    ''' </summary>
    Private Sub Consultar(ByVal consulta As String, ByVal parametros As Dictionary(Of String, String))


        Dim a As New AccesoBD
        Dim s, sql As String
        Dim con As SqlClient.SqlDataAdapter
        Dim data As DataSet
        sql = consulta

        s = a.Cadena()
        con = New SqlClient.SqlDataAdapter(sql, s)
        For Each p As KeyValuePair(Of String, String) In parametros
            con.SelectCommand.Parameters.AddWithValue(p.Key, p.Value)
        Next
        data = New DataSet
        Try
            con.Fill(data, "tabla1")
            con.Dispose()
            ' Clearing the data source first makes the grid rebuild its columns for a result with
            ' a different shape, such as summary versus detail.
            Grid.DataSource = Nothing
            Grid.DataSource = data.Tables(0)
            busca.DataSource = data.Tables(0)

        Catch ex As Exception
            con.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' The label shows one less than the grid's row count; any error here is ignored.
            lblTotal.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub frmReporteRefa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Only Enter starts a search; the message shown on any failure is a fixed text.
        If e.KeyChar = ChrW(Keys.Return) Then
            Try
                consu()
            Catch ex As Exception
                MessageBox.Show("Seleccione la columna")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Switches to the detail view for the row the user last entered in the grid.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Button2.Visible = True
        cons()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Consultar(anterior, anteriorParametros)
        Button2.Visible = False
        Button3.Visible = True
    End Sub

    Dim linea, modelo_terminal, descripcion, marca, modelo, nombre_condicion As String
    ''' <summary>
    ''' Stores the grouping values of the current row for cons; failures leave the earlier values in
    ''' place.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            linea = Convert.ToString(Grid.Rows(e.RowIndex).Cells("linea").Value)
            modelo_terminal = Convert.ToString(Grid.Rows(e.RowIndex).Cells("modelo_terminal").Value)
            descripcion = Convert.ToString(Grid.Rows(e.RowIndex).Cells("descripcion").Value)
            marca = Convert.ToString(Grid.Rows(e.RowIndex).Cells("marca").Value)
            modelo = Convert.ToString(Grid.Rows(e.RowIndex).Cells("modelo").Value)
            nombre_condicion = Convert.ToString(Grid.Rows(e.RowIndex).Cells("nombre_condicion").Value)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lists the individual parts behind the selected summary row. Five stored column values are
    ''' matched by containment, joined with AND. Each correlated subquery takes the newest
    ''' entry-guide record by fecha, or the newest maintenance record by fecha_salida, and converts
    ''' it to VARCHAR. Any error is ignored.
    ''' </summary>
    Private Sub cons()
        Try
            Dim consulta As String = ""
            consulta = "select tblrelacion.clave,linea,tblrelacion.modelo_terminal,No_inventario,cantidad,
descripcion,marca,modelo,serie,nombre_condicion,estado as observaciones,nombre as posicion, 
Observaciones as Observaciones_Entrada, CONVERT(VARCHAR,(select top 1 nombre_origen from [tbldetalles_guia] 
inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen
where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as origen, 
CONVERT(VARCHAR,(select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on 
idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  
order by tbldetalles_guia.fecha desc)) as Orden, CONVERT(VARCHAR,(select top 1 aviso_entrada from 
[tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on 
idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as Aviso,
CONVERT(VARCHAR,(select top 1 iddetalles_guia from [tbldetalles_guia] inner join [tblnuevaentrada] 
on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones 
order by tbldetalles_guia.fecha desc)) as iddetalles_guia, CONVERT(VARCHAR,(select top 1 idnuevaentrada from 
[tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on 
idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as idnuevaentrada, 
CONVERT(VARCHAR,(select top 1 tbldetalles_guia.fecha from [tbldetalles_guia] inner join [tblnuevaentrada] on 
idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  
order by tbldetalles_guia.fecha desc)) as fecha_entrada  ,CONVERT(VARCHAR,(select top 1 nombre_origen 
from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  
order by fecha_salida desc)) as Origen_Mantenimiento  ,CONVERT(VARCHAR,(select top 1 Fecha_Salida from 
tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  
order by fecha_salida desc)) as Fecha_Salida_Almacen  ,CONVERT(VARCHAR,(select top 1 fecha_regreso 
from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  
order by fecha_salida desc)) as Fecha_Devolucion  ,CONVERT(VARCHAR,(select top 1 Folio_Registro from 
tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  
order by fecha_salida desc)) as Folio_Laboratorio  ,IIF(estado_ref=0,'ALMACEN',
IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) AS ESTADO from tblRefacciones 
inner join tblrelacion on idrelacion = idrel inner join tblPosiciones on idposiciones = 
idalmacen inner join tblCondiciones on idcondiciones = idcondicion where (estado_ref=0 OR 
estado_ref=1 OR estado_ref=2) and tblrelacion.llevaserie=1 and (


"
            Dim tokens() As String = TextBox1.Text.Split(" ")
            Dim text As String


            Dim parametros As New Dictionary(Of String, String)
            ' If() turns a value that was never set into an empty string, so its LIKE becomes '%%'
            ' and matches any non-null value.
            parametros.Add("@linea", If(linea, ""))
            parametros.Add("@modelo", If(modelo, ""))
            parametros.Add("@marca", If(marca, ""))
            parametros.Add("@modelo_terminal", If(modelo_terminal, ""))
            parametros.Add("@descripcion", If(descripcion, ""))
            Dim txt1 As String = "(linea like '%' + @linea + '%' 
and modelo like '%' + @modelo + '%'
and marca like '%' + @marca + '%'
and modelo_terminal like '%' + @modelo_terminal + '%'
and descripcion like '%' + @descripcion + '%') and"
            text = text & txt1

            consulta = consulta + text
            consulta += "
(linea like '%%')
) "
            ' The wait cursor is shown only while the detail query runs.
            Cursor = Cursors.WaitCursor
            Button2.Visible = True
            Consultar(consulta, parametros)
            Cursor = Cursors.Default
        Catch ex As Exception

        End Try

    End Sub

End Class
