''' <summary>
''' Shows the events recorded for one client in a grid. On load the public idcliente, passed through
''' Val so empty text becomes 0, filters tbl_eventos. The left joins keep events that have no
''' project, contact or user, and the IIF columns show the project or contact name only when the
''' event's flag is 1, otherwise 'NA'. Consultar fills Grid, hides the ideventos key and shows the
''' row total.
''' </summary>
Public Class erpHistEventos
    Public idcliente As String

    Private Sub erpHistEventos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim q As String = ""
        q = q & " SELECT  ideventos,Evento,Fecha_Realizado,Medio,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') as Es_Proyecto,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto,funNombre_Usuario as Quien_Realiza"
        q = q & " FROM tbl_eventos left join tbl_proyectos on idproyecto= idproyectos left join tbl_contactos on idcontacto = idcontactos left join tblFuncionarios on funId = tbl_eventos.iduser"
        q = q & " where tbl_eventos.idcliente=" & Val(Me.idcliente)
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
            ' If ideventos is missing, the exception also skips updating the total label.
            Grid.Columns("ideventos").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
