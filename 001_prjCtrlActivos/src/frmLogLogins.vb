' Lists the latest login of each user or each business unit in a grid, then drills into the 50
' most recent logins for a clicked row. The search button chooses one of two queries from the
' radio option and hands it to Consultar, which fills the grid and the total label. A cell click
' reads the row's name and calls the parameterised overload. The shared permiso flag lets a click
' drill down only once per search, because the detail result has no Nombre or
' Nombre_Unidad_Negocio column to read again.
Imports System.Data.SqlClient

Public Class frmLogLogins
    Dim permiso As Boolean = True

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click

        Dim consulta As String = "   select distinct (funId) ,rtrim(ltrim([funnombre_usuario])) as Nombre, rtrim(ltrim([funPuesto])) as Pueston, (  IIF  ( (select count (*) from tblloglogin where iduser = funId) = 0,  'NO INICIO SESION', 'OK')) as cuantos, (  IIF  ( (select count (*) from tblloglogin where iduser = funId) = 0,  'NO INICIO SESION', fecha)) as inicio from [tblFuncionarios]  "
        ' The inner join to each iduser's MAX(fecha) keeps only the newest login row, and the
        ' right outer join keeps users who never logged in, with a NULL date. Style 121 formats
        ' the date as yyyy-mm-dd hh:mi:ss.mmm text, so the descending text sort is chronological
        ' and NULL rows fall to the bottom.
        consulta = "SELECT rtrim(ltrim([funnombre_usuario])) as Nombre,CONVERT(varchar(23), fecha, 121) as Fecha_Ultimo_Login, rtrim(ltrim([funPuesto])) as Puesto FROM [JalvofenBD].[dbo].[tblloglogin] inner join (select iduser,MAX(fecha) as maxdate from tblloglogin group by iduser) t2 on t2.iduser = tblloglogin.iduser and t2.maxdate = tblloglogin.fecha right outer join tblFuncionarios on funId = tblloglogin.iduser  order by Fecha_Ultimo_Login desc"

        ' Same latest-login pattern, grouped by business unit (idun) instead of user.
        Dim consultatipouni As String = "SELECT NombreUN as Nombre_Unidad_Negocio,CONVERT(varchar(23), fecha, 121) as Fecha_Ultimo_Login FROM [JalvofenBD].[dbo].[tblloglogin] inner join (select idun,MAX(fecha) as maxdate from tblloglogin group by idun) t2 on t2.idun = tblloglogin.idun and t2.maxdate = tblloglogin.fecha right outer join tblUnidadNegocio on idUnidadNegocio = tblloglogin.idun  order by Fecha_Ultimo_Login desc"

        If radiocon.Checked Then

            Consultar(consultatipouni)

        Else
            Consultar(consulta)
        End If

        ' A fresh summary grid can be drilled into again.
        permiso = True

    End Sub

    Public Sub Consultar(ByVal consulta As String)
        Dim connection As SqlClient.SqlConnection = mdlFunciones.pfAbrirConexionEx()
        Dim adaptador1 As New SqlClient.SqlDataAdapter(consulta, connection)

        'esta clase nos la da vb donde ira toda la informacion
        Dim dataset1 As New DataSet()


        Try
            adaptador1.Fill(dataset1, "BienCon")
            ' Clearing columns first lets the grid build new columns for whichever query was run,
            ' since each has a different shape.
            Grid.Columns.Clear()
            Grid.DataSource = dataset1.Tables("BienCon")
            ' Shows the grid's row count minus one, so 13 grid rows read Total: 12.
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception
            'llenamos si hubo cualquier error
            MessageBox.Show(ex.Message)
        Finally
            ' The adapter and connection are disposed whether Fill succeeds or fails.
            adaptador1.Dispose()
            If connection IsNot Nothing Then connection.Dispose()
        End Try
    End Sub

    Private Sub Consultar(ByVal consulta As String, ByVal valor As String)
        Dim connection As SqlClient.SqlConnection = mdlFunciones.pfAbrirConexionEx()
        Dim adaptador1 As New SqlClient.SqlDataAdapter(consulta, connection)
        ' A Nothing value becomes an empty string, so @valor always has a value. The name is sent
        ' as a parameter rather than pasted into the SQL text.
        adaptador1.SelectCommand.Parameters.AddWithValue("@valor", If(valor, String.Empty))

        Dim dataset1 As New DataSet()

        Try
            adaptador1.Fill(dataset1, "BienCon")
            Grid.Columns.Clear()
            Grid.DataSource = dataset1.Tables("BienCon")
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            adaptador1.Dispose()
            If connection IsNot Nothing Then connection.Dispose()
        End Try
    End Sub

    Public Sub ConsultarConCadena(ByVal consulta As String)
        Dim clase1 As New AccesoBD
        Dim cadenaConexion As String = ""
        Dim consultaSql As String = ""

        consultaSql = consulta
        cadenaConexion = clase1.Cadena()


        ' Built from a connection string, so the adapter opens and closes its own connection
        ' during Fill.
        Dim adaptador1 As New SqlClient.SqlDataAdapter(consultaSql, cadenaConexion)
        Dim dataclase1 As New DataSet
        Try
            adaptador1.Fill(dataclase1, "tabla1")
            adaptador1.Dispose()
            Grid.DataSource = dataclase1.Tables(0)
        Catch ex As Exception
            adaptador1.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' Any failure while setting the label is ignored without a message.
        Try
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on CellClick. A header click gives RowIndex -1, and the exception from Rows(-1) is
    ''' swallowed by the empty Catch.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        If permiso = True Then

            Try

                If radiocon.Checked Then
                    Dim numfolio As String = CStr(Grid.Rows(e.RowIndex).Cells("Nombre_Unidad_Negocio").Value)
                    ' Finds a unit's 50 newest logins by matching its name, not its id.
                    Dim consultagruper As String = " select top 50 rtrim(ltrim([funnombre_usuario])), fecha, NombreUN from tblloglogin inner join tblFuncionarios on funId = iduser inner join tblUnidadNegocio on idUnidadNegocio = idun where NombreUN = @valor order by fecha desc"
                    Consultar(consultagruper, numfolio)
                    permiso = False
                Else
                    Dim numfolio As String = CStr(Grid.Rows(e.RowIndex).Cells("Nombre").Value)
                    ' Trims the user name the same way the summary query does, so the clicked name
                    ' compares equal.
                    Dim consultagruper As String = " select top 50 rtrim(ltrim([funnombre_usuario])), fecha, NombreUN from tblloglogin inner join tblFuncionarios on funId = iduser inner join tblUnidadNegocio on idUnidadNegocio = idun where rtrim(ltrim([funnombre_usuario])) = @valor order by fecha desc"
                    Consultar(consultagruper, numfolio)
                    permiso = False
                End If


            Catch ex As Exception

            End Try
        End If
    End Sub


    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub frmLogLogins_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
