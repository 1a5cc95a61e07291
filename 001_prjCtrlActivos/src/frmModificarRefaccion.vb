''' <summary>
''' Edits one spare-part record chosen by idref. On load, the position and condition lists are
''' filled from their catalogs, and the part is read with its key, position and condition joined in.
''' Each value goes both into the controls and into private fields that keep the originals. On save,
''' guardar compares every control with its stored original and, only for values that differ, runs
''' its own parameterized update. When that update touches a row, it writes a log entry with the old
''' and new values. The key is checked first, and a key that does not exist stops the whole save
''' before any other field is written.
''' </summary>
Public Class frmModificarRefaccion

    ''' <summary>
    ''' Set by the caller before the form loads, because every read, update and log entry filters by
    ''' it. With the empty default, llenaForm finds no row and every update reports that nothing
    ''' changed.
    ''' </summary>
    Public idref As String = ""
    ''' <summary>
    ''' These fields hold the values as loaded; guardar compares against them to decide which
    ''' columns to update and what to log as the previous value.
    ''' </summary>
    Private clave As String
    Private origen As String
    Private serie As String
    Private tag As String
    Private observaciones As String
    ''' <summary>
    ''' Kept as Object so the raw database id can be compared directly with the combo box's
    ''' SelectedValue.
    ''' </summary>
    Private posicion As Object
    Private condicion As Object

    ''' <summary>
    ''' The catalogs are loaded first, so the part's own position and condition can be selected.
    ''' </summary>
    Private Sub frmModificarRefaccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        llenaListas()
        llenaForm()
    End Sub

    Private Sub llenaForm()

        Dim sql As String
        ' The part's observations live in estado (the list shows and saves them there, as guardar does);
        ' the Observaciones column holds those of its entry.
        sql = "Select idrefacciones, no_inventario, tblrelacion.clave, serie, estado as Observaciones, idcondicion, idalmacen, idrel, nombre, nombre_condicion from tblRefacciones "
        sql += "inner join tblrelacion on idrelacion = idrel "
        sql += "inner join tblCondiciones on idcondiciones = idcondicion "
        sql += "inner join tblPosiciones on idposiciones = idalmacen "
        '                                          0->>>>idrefaccions
        '                                          1->>>>tag
        ' idrefaccions | tag | clave | serie | Observaciones | idcondicion |  idalmacen   |   idrel     |  nombre        |  nombre_condicion
        sql += "where idRefacciones = @idref"


        Dim datos As DataTable = consultarConParametros(sql, New System.Data.SqlClient.SqlParameter("@idref", idref))

        ' The filter is on the part's id, so one row is expected; if several came back, the last
        ' one's values would remain. With no rows, the controls and originals keep their initial
        ' values.
        For Each fila As DataRow In datos.Rows

            txtTag1.Text = fila.Item("no_inventario").ToString
            txtClave1.Text = fila.Item("clave").ToString
            txtSerie1.Text = fila.Item("serie").ToString
            ' Selecting by value works only because llenaListas has already bound the combo boxes
            ' to their id columns.
            cboPosicion1.SelectedValue = fila.Item("idalmacen")
            cboCondicion1.SelectedValue = fila.Item("idcondicion")
            txtObservaciones1.Text = fila.Item("Observaciones").ToString

            ' Originals are stored in the same string form shown in the text boxes, so an
            ' untouched box compares equal in guardar and triggers no update.
            tag = fila.Item("no_inventario").ToString
            clave = fila.Item("clave").ToString
            serie = fila.Item("serie").ToString
            posicion = fila.Item("idalmacen")
            condicion = fila.Item("idcondicion")
            observaciones = fila.Item("Observaciones").ToString

        Next
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        guardar()
    End Sub

    Private Sub llenaListas()

        ' Each catalog loads in its own Try, so a failure in one still lets the other load; errors
        ' are discarded and simply leave that list empty.
        Try
            lfCargarCatalogoID(cboPosicion1, "idposiciones", "nombre", "tblposiciones")
        Catch ex As Exception

        End Try

        Try
            lfCargarCatalogoID(cboCondicion1, "idcondiciones", "nombre_condicion", "tblcondiciones")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs a plain SQL string with no parameters and returns the first table filled into the
    ''' DataSet. On an error it shows the message and returns an unassigned table variable.
    ''' </summary>
    Public Function Consultar(ByVal consulta As String) As DataTable

        Dim oAcceso = New AccesoBD
        Dim dtRes As DataTable
        Dim CadenaConexion As String = ""
        Dim ComandoSQL As String = ""
        ComandoSQL = consulta
        CadenaConexion = oAcceso.Cadena

        Dim adaptador As New System.Data.SqlClient.SqlDataAdapter(ComandoSQL, CadenaConexion)
        Dim dataset As New System.Data.DataSet
        Try
            adaptador.Fill(dataset, "tabla1")
            adaptador.Dispose()
            dtRes = dataset.Tables(0)
        Catch ex As Exception
            adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Return dtRes
    End Function


    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal; for example, d'a
    ''' becomes d''a.
    ''' </summary>
    Private Function lfTextoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Works like Consultar, but attaches the given parameters to the select command before
    ''' filling, so values never go into the SQL text.
    ''' </summary>
    Private Function consultarConParametros(ByVal consulta As String, ByVal ParamArray parametros() As System.Data.SqlClient.SqlParameter) As DataTable
        Dim oAcceso = New AccesoBD
        Dim dtRes As DataTable
        Dim adaptador As New System.Data.SqlClient.SqlDataAdapter(consulta, oAcceso.Cadena)
        adaptador.SelectCommand.Parameters.AddRange(parametros)
        Dim dataset As New System.Data.DataSet
        Try
            adaptador.Fill(dataset, "tabla1")
            adaptador.Dispose()
            dtRes = dataset.Tables(0)
        Catch ex As Exception
            adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Return dtRes
    End Function

    ''' <summary>
    ''' Opens a fresh connection for each call and returns the number of affected rows. Exceptions
    ''' are not caught here; they reach the caller's Try in guardar.
    ''' </summary>
    Private Function ejecutarComando(ByVal consulta As String, ByVal ParamArray parametros() As System.Data.SqlClient.SqlParameter) As Integer
        Dim oAcceso = New AccesoBD
        Using conexion As New System.Data.SqlClient.SqlConnection(oAcceso.Cadena), comando As New System.Data.SqlClient.SqlCommand(consulta, conexion)
            comando.Parameters.AddRange(parametros)
            conexion.Open()
            Return comando.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when the query returns no rows.
    ''' </summary>
    Private Function consultarDato(ByVal consulta As String, ByVal ParamArray parametros() As System.Data.SqlClient.SqlParameter) As Object
        Dim oAcceso = New AccesoBD
        Using conexion As New System.Data.SqlClient.SqlConnection(oAcceso.Cadena), comando As New System.Data.SqlClient.SqlCommand(consulta, conexion)
            comando.Parameters.AddRange(parametros)
            conexion.Open()
            Return comando.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' The entry and detail ids are fixed at 0, and the current time is placed into the SQL text
    ''' through pfFechaSQL. The change label and both values are passed as parameters, and the
    ''' result is the number of inserted rows.
    ''' </summary>
    Private Function registrarCambio(ByVal cambio As String, ByVal anterior As String, ByVal nuevo As String) As Integer
        Return ejecutarComando(" insert into tblLogRefacciones(idrefaccion,identrada,iddetalles,fecha,cambio,dato_anterior,dato_nuevo)" & _
                               " values (@idref,0,0," & pfFechaSQL(Now) & ",@cambio,@anterior,@nuevo)", _
                               New System.Data.SqlClient.SqlParameter("@idref", idref), _
                               New System.Data.SqlClient.SqlParameter("@cambio", cambio), _
                               New System.Data.SqlClient.SqlParameter("@anterior", anterior), _
                               New System.Data.SqlClient.SqlParameter("@nuevo", nuevo))
    End Function

    Private Sub guardar()

        Dim sql As Object
        ' A changed key is not written as text. It is resolved to an existing tblrelacion row, and
        ' the part's idrel is pointed at that row.
        If clave <> txtClave1.Text Then
            'valida
            If Val(Convert.ToString(consultarDato("select count(clave) as dato from tblrelacion where clave=@clave", New System.Data.SqlClient.SqlParameter("@clave", txtClave1.Text)))) > 0 Then

                ' If several relation rows share the key, ExecuteScalar yields the id from the
                ' first row returned.
                Dim idrel As String = Convert.ToString(consultarDato("select idrelacion as dato from tblrelacion where clave=@clave", New System.Data.SqlClient.SqlParameter("@clave", txtClave1.Text)))
                sql = "update tblrefacciones set idrel=@idrel where idrefacciones=@idref"
                Try
                    sql = ejecutarComando(sql, New System.Data.SqlClient.SqlParameter("@idrel", idrel), New System.Data.SqlClient.SqlParameter("@idref", idref))

                    If sql = 0 Then
                        MessageBox.Show("No se actualizó la clave")
                    Else
                        Dim logs As Object = registrarCambio("Relación", clave, txtClave1.Text)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                End Try

            Else
                ' Leaving here skips every later field and does not close the form, so the user
                ' can correct the key and save again.
                MessageBox.Show("La clave ingresada no existe, ingrese una nueva, proceso detenido", "Modificar refacción | Tortebex-3000")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        'GUARDA POSICION

        If Not posicion = cboPosicion1.SelectedValue Then
            sql = "update tblrefacciones set idalmacen=@idalmacen where idrefacciones=@idref"
            Try
                sql = ejecutarComando(sql, New System.Data.SqlClient.SqlParameter("@idalmacen", cboPosicion1.SelectedValue), New System.Data.SqlClient.SqlParameter("@idref", idref))
                If sql = 0 Then
                    MessageBox.Show("No se actualizó la posición")
                Else
                    Dim logs As Object = registrarCambio("Posicion", Convert.ToString(posicion), cboPosicion1.SelectedValue.ToString)

                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar 2" + ex.Message.ToString)
            End Try
        End If

        'GUARDA OBSERVACIONES

        If observaciones <> txtObservaciones1.Text Then
            sql = "update tblrefacciones set estado=@estado where idrefacciones=@idref"
            Try
                sql = ejecutarComando(sql, New System.Data.SqlClient.SqlParameter("@estado", txtObservaciones1.Text.ToString.ToUpper), New System.Data.SqlClient.SqlParameter("@idref", idref))
                If sql = 0 Then
                    MessageBox.Show("No se actualizaron las observaciones")
                Else
                    Dim logs As Object = registrarCambio("Observaciones", observaciones, txtObservaciones1.Text.ToUpper)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If

        'GUARDA condicion

        If Not condicion = cboCondicion1.SelectedValue Then
            ' A condition whose displayed name contains BAJA also stores txtDetalleBaja1 in
            ' detalles_baja. For any other condition, @detalles is still supplied but the SQL does
            ' not reference it.
            If cboCondicion1.Text.Contains("BAJA") = True Then
                sql = "update tblrefacciones set idcondicion=@idcondicion,detalles_baja=@detalles where idrefacciones=@idref"
            Else
                sql = "update tblrefacciones set idcondicion=@idcondicion where idrefacciones=@idref"
            End If
            Try
                sql = ejecutarComando(sql, New System.Data.SqlClient.SqlParameter("@idcondicion", cboCondicion1.SelectedValue.ToString), New System.Data.SqlClient.SqlParameter("@detalles", txtDetalleBaja1.Text), New System.Data.SqlClient.SqlParameter("@idref", idref))
                If sql = 0 Then
                    MessageBox.Show("No se actualizó la condición")
                Else
                    ' The log records the condition ids before and after, not their display names.
                    Dim logs As Object = registrarCambio("Condición", Convert.ToString(condicion), Convert.ToString(cboCondicion1.SelectedValue))
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If
        'GUARDA serie

        If serie <> txtSerie1.Text Then
            sql = "update tblrefacciones set serie=@serie where idrefacciones=@idref"
            Try
                sql = ejecutarComando(sql, New System.Data.SqlClient.SqlParameter("@serie", txtSerie1.Text), New System.Data.SqlClient.SqlParameter("@idref", idref))
                If sql = 0 Then
                    MessageBox.Show("No se actualizó la serie")
                Else
                    Dim logs As Object = registrarCambio("Serie", serie, txtSerie1.Text)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        End If

        'GUARDAR TAG
        If tag <> txtTag1.Text Then
            sql = "update tblrefacciones set no_inventario=@inventario where idrefacciones=@idref"

            Try

                sql = ejecutarComando(sql, New System.Data.SqlClient.SqlParameter("@inventario", txtTag1.Text), New System.Data.SqlClient.SqlParameter("@idref", idref))


                If sql = 0 Then
                    MessageBox.Show("No se actualizó el número de inventario")
                Else
                    Dim logs As Object = registrarCambio("TAG", tag, txtTag1.Text)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar 6")
            End Try
        End If

        ' The form closes after every field has been tried; each failed field has already shown
        ' its own message, and the updates that succeeded stay saved.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds an insert into tblInsidencias from idref, the originally loaded series, and a
    ''' business-unit value read with GetSetting (empty if not stored). Any exception is discarded.
    ''' </summary>
    Private Sub agregarIncidencia()
        Try
            Dim sql = ejecutarComando(" insert into tblInsidencias(TAG,COLUMNA,ANTERIOR,NUEVO,FECHA,ISREALIZADO,IDRESP,IDAUTH, IDUN)" & _
                                    " values (@idref,0,0," & _
                                    pfFechaSQL(Now) & ",'" & _
                                    "Serie" & "',@serie,@unidad)", _
                                    New System.Data.SqlClient.SqlParameter("@idref", idref), _
                                    New System.Data.SqlClient.SqlParameter("@serie", serie), _
                                    New System.Data.SqlClient.SqlParameter("@unidad", GetSetting("ControldeActivos", "General", "UnidadNegocio", "")))
        Catch ex As Exception

        End Try
    End Sub

End Class
