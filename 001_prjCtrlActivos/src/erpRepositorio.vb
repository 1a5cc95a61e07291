Imports System.Data.SqlClient
Imports System.IO


''' <summary>
''' Form that lists, uploads, opens and deletes files stored as binary data in tbl_repositorio. The
''' caller must set idproy and tipo before the form loads, because every list query and every insert
''' filters or tags rows by those two values.
''' </summary>
Public Class erpRepositorio
    Public idproy As String = ""
    Dim idselec As String = ""
    Dim ismod As Boolean = False
    ''' <summary>
    ''' idrepo and exten are filled by Grid_RowEnter from the current row and read by the delete and
    ''' open handlers.
    ''' </summary>
    Dim idrepo As String = ""
    Dim exten As String = ""

    Public tipo As String

    Dim ant As String = ""  'valores anteriores en cada campo
    Dim AccesoSQL As New AccesoBD
    Dim busca As New BindingSource
    ''' <summary>
    ''' filename and extension are set only by the file picker (Button9) and are not cleared after
    ''' an upload.
    ''' </summary>
    Dim filename As String = ""
    Dim extension As String = ""
    ''' <summary>
    ''' Runs arbitrary SQL text through a new adapter built on the AccesoBD connection string; the
    ''' adapter opens and closes the connection itself during Fill.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim cn As New AccesoBD()
        Dim cad, cString As String

        cad = ""
        cString = ""
        cad = consulta
        'Se define la cadena de conexión
        cString = cn.Cadena()
        'conecta con el string de conexion
        Dim da As New SqlDataAdapter(cad, cString)
        LlenarGrid(da)
    End Sub

    Private Sub ConsultarRepositorio()
        ' No explicit Open is needed: SqlDataAdapter.Fill opens a closed connection and closes it
        ' again afterwards.
        Dim cmd As New SqlCommand("select idrepositorio,descripcion,extension from tbl_repositorio where idlink=@idlink and tipo=@tipo", New SqlConnection(AccesoSQL.Cadena()))
        cmd.Parameters.AddWithValue("@idlink", idproy)
        cmd.Parameters.AddWithValue("@tipo", tipo)
        LlenarGrid(New SqlDataAdapter(cmd))
    End Sub

    ''' <summary>
    ''' Binds the first table of the result to both the grid and busca, so the search filter works
    ''' on the same rows the grid shows; on a fill error the message is shown and the grid keeps its
    ''' previous data.
    ''' </summary>
    Private Sub LlenarGrid(ByVal da As SqlDataAdapter)
        'Declarando objeto  DataSet
        Dim ds As New DataSet
        'Llenamos el data adapter
        Try
            da.Fill(ds, "tabla1")
            'Cerramos el data adapter
            da.Dispose()

            'se muestra la tabla
            Grid.DataSource = ds.Tables(0)
            busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' idgiros exists only when a tbl_giros query filled the grid; the total is the grid
            ' row count minus one, e.g. 4 grid rows show "Total: 3".
            If Grid.Columns.Contains("idgiros") Then Grid.Columns("idgiros").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub


    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

    End Sub
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter

        ' Cleared first so that, if reading the cells throws (null value or missing column),
        ' delete and open work on an empty id rather than the previous row's; exten is not cleared
        ' and keeps its last value.
        idrepo = ""
        Try
            idrepo = Grid.Rows(e.RowIndex).Cells("idrepositorio").Value.ToString().Trim
            exten = Grid.Rows(e.RowIndex).Cells("extension").Value.ToString().Trim

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Load failures are swallowed, leaving an empty grid with no message.
    ''' </summary>
    Private Sub erpRepositorio_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With

        Try

            ConsultarRepositorio()


        Catch ex As Exception

        End Try
    End Sub
    'Guardar
    Private Sub tsbGuardar_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Works on tbl_giros, not tbl_repositorio. In modify mode it updates row idselec, checking
        ' for a duplicate only when the text differs from ant. Otherwise the IF NOT EXISTS wrapper
        ' makes an insert of an existing value a no-op. Text is trimmed, upper-cased and has
        ' single quotes doubled.
        If txtdescripcionarchivo.Text.Length > 0 Then
            Dim SQLQueryActual As String
            SQLQueryActual = ""
            If ismod = True Then

                If ant <> txtdescripcionarchivo.Text.Trim Then
                    If Val(mdlFunciones.lfGetDato("SELECT count(Giro) as conteo FROM tbl_giros WHERE Giro = '" & txtdescripcionarchivo.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Exit Sub
                    End If
                End If
                SQLQueryActual = ""

                SQLQueryActual = SQLQueryActual + " UPDATE tbl_giros SET Giro = '" & txtdescripcionarchivo.Text.Trim.ToUpper.Replace("'", "''") & "'"
                SQLQueryActual = SQLQueryActual + " WHERE idgiros = " & idselec
            Else
                SQLQueryActual += ("IF (NOT EXISTS(SELECT * FROM tbl_giros WHERE Giro = '" & txtdescripcionarchivo.Text.Trim.ToUpper.Replace("'", "''") & "')) ")
                SQLQueryActual += ("  BEGIN")
                SQLQueryActual += (" INSERT INTO tbl_giros(Giro) ")
                SQLQueryActual = SQLQueryActual + " VALUES('" & txtdescripcionarchivo.Text.Trim.ToUpper.Replace("'", "''") & "') "
                SQLQueryActual += ("END")
            End If
            ' Reset before executing, so the next save is an insert even if this one fails.
            ismod = False
            Try
                SQLQueryActual = mdlFunciones.pfExecQuery(SQLQueryActual, Nothing)
                ' pfExecQuery returns text, and any "0" character anywhere in it is treated as
                ' failure.
                If SQLQueryActual.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try

                Consultar("select * from tbl_Giros")


            Catch ex As Exception

            End Try
            lfHabilitarControles(False)


        End If
    End Sub
    'Eliminar
    Private Sub tsbEliminar_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Deletes by idselec, which must already identify a tbl_giros row.
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim SQLQueryActual As String
            SQLQueryActual = ""

            SQLQueryActual = "DELETE FROM tbl_giros where idgiros = " & idselec

            Try
                SQLQueryActual = mdlFunciones.pfExecQuery(SQLQueryActual, Nothing)
                If SQLQueryActual.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                Consultar("Select idgiros, Giro from tbl_giros")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As Object, ByVal e As EventArgs)
        ismod = True
        ' Remembering the current text lets the next save skip the duplicate check when the name
        ' is unchanged.
        ant = txtdescripcionarchivo.Text.Trim
        lfHabilitarControles(True)
    End Sub
    Private Sub tsbNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNuevo.Click
        ' Both checks reject lengths of one or less, so a one-character description is refused
        ' just like an empty one.
        If filename.Length <= 1 Then
            MessageBox.Show("Seleccione nuevamente el archivo")
            Exit Sub
        End If
        If txtdescripcionarchivo.Text.Length <= 1 Then
            MessageBox.Show("Ingrese la descripción del archivo")
            txtdescripcionarchivo.Focus()
            Exit Sub

        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            ' EncodeFile is declared As Object, so the byte array reaches bytesFile through a late
            ' conversion.
            Dim bytesFile() As Byte = EncodeFile(filename)
            GuardarArchivo(bytesFile, idproy, filename, txtdescripcionarchivo.Text, extension)
        Catch ex As Exception
            MessageBox.Show("Error decodificando el archivo " & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
        ' Only the text boxes are cleared; filename and extension keep their values, so clicking
        ' again without picking a file uploads the same file a second time.
        txtarchivo.Text = ""
        txtdescripcionarchivo.Text = ""


    End Sub


    ''' <summary>
    ''' Inserts the bytes with parameters, including the form field tipo, then reloads the grid and
    ''' returns True when at least one row was affected. Open sits outside the Try, so a connection
    ''' failure reaches the caller, which tsbNuevo reports as a decoding error. The connection is
    ''' disposed in Finally on every path after Open.
    ''' </summary>
    Public Function GuardarArchivo(ByVal archivo() As Byte, ByVal idbien As String, ByVal ubicacion As String, ByVal descripcion As String, ByVal extension As String) As Boolean
        Dim conexion As SqlConnection = mdlFunciones.pfAbrirConexionEx()
        conexion.Open()
        Dim sql As String = "insert into tbl_repositorio(archivo,idlink,ubicacion,descripcion,extension,tipo)values(@archivo,@idbien,@ubicacion,@descripcion,@extension,@tipo)"
        Dim cmd As SqlCommand = New SqlCommand(sql, conexion)
        cmd.Parameters.AddWithValue("@archivo", archivo)
        cmd.Parameters.AddWithValue("@idbien", idbien)
        cmd.Parameters.AddWithValue("@ubicacion", ubicacion)
        cmd.Parameters.AddWithValue("@descripcion", descripcion)
        cmd.Parameters.AddWithValue("@extension", extension)
        cmd.Parameters.AddWithValue("@tipo", tipo)
        Try
            If cmd.ExecuteNonQuery > 0 Then
                MessageBox.Show("¡Acción realizada!", "Tortebex-Track", MessageBoxButtons.OK)
                Try

                    ConsultarRepositorio()


                Catch ex As Exception

                End Try
                Return True
            Else
                MessageBox.Show("¡Error al actualizar el repositorio!", "Tortebex-Track", MessageBoxButtons.OK)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("¡Error al actualizar repositorio! " & ex.Message, "Tortebex-Track", MessageBoxButtons.OK)
            Return False

        Finally
            conexion.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The whole file goes into one buffer sized to its length; e.g. an empty file gives ReDim(-1),
    ''' an empty array. Lengths above Integer.MaxValue make CInt throw. FileShare.ReadWrite allows
    ''' reading a file that another program has open.
    ''' </summary>
    Public Function EncodeFile(ByVal srcFile As String) As Object
        Dim encodedFile() As Byte
        Dim fs As New FileStream(srcFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        ReDim encodedFile(CInt(fs.Length) - 1)
        fs.Read(encodedFile, 0, CInt(fs.Length))
        fs.Close()
        Return encodedFile
    End Function

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        ' The typed text is embedded in a DataView LIKE pattern, e.g. "plan" becomes descripcion
        ' like '%plan%'.
        busca.Filter = "descripcion like '%" & txtbus.Text & "%'"
        Grid.Refresh()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancelar.Click
        'Elimina el archivo seleccionado del repositorio
        Dim res As MsgBoxResult
        ' Despite the handler name, this permanently deletes the tbl_repositorio row whose id is
        ' in idrepo.
        res = MsgBox("¿Está seguro de que desea eliminar el archivo?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Eliminar archivo")
        If res = MsgBoxResult.Yes Then
            Try

                Dim filas As Integer
                Using conexion As SqlConnection = mdlFunciones.pfAbrirConexionEx()
                    conexion.Open()
                    Using cmd As New SqlCommand("delete from tbl_repositorio where idrepositorio=@idrepositorio", conexion)
                        cmd.Parameters.AddWithValue("@idrepositorio", idrepo)
                        filas = cmd.ExecuteNonQuery()
                    End Using
                End Using
                ' filas is 0 when idrepo is empty or the row no longer exists.
                If filas = 0 Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If

                Try

                    ConsultarRepositorio()


                Catch ex As Exception

                End Try
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
        Else
            MessageBox.Show("Proceso cancelado")
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.Cursor = Cursors.WaitCursor
        Dim openFileDialog1 As New OpenFileDialog()
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            filename = openFileDialog1.FileName
            Try
                ' GetExtension returns an empty string for a name without an extension, so
                ' extension is stored empty in that case.
                extension = Path.GetExtension(filename).TrimStart("."c)
            Catch ex As Exception
                MessageBox.Show("No se pudo obtener la extension")
            End Try

            txtarchivo.Text = filename
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Replaces destFile with exactly the given bytes. The delete must come first because
    ''' FileMode.CreateNew throws if the file exists.
    ''' </summary>
    Public Sub DecodeFile(ByVal bt64 As Byte(), ByVal destFile As String)
        If File.Exists(destFile) Then
            System.IO.File.Delete(destFile)
        End If
        'creamos un file para leer
        Dim fs As New FileStream(destFile, FileMode.CreateNew)
        'escribimos en el archivo
        fs.Write(bt64, 0, bt64.Length)
        'cerramos el archivo
        fs.Close()

    End Sub

    ''' <summary>
    ''' Fetches the stored bytes of the selected row, writes them to a new temporary file and opens
    ''' it with its associated program.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor
        Dim miDS As New DataTable
        Using conexion As New SqlConnection(AccesoSQL.Cadena())
            Using cmd As New SqlCommand("SELECT archivo FROM tbl_repositorio where idrepositorio = @idrepositorio", conexion)
                cmd.Parameters.AddWithValue("@idrepositorio", idrepo)
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(miDS)
                End Using
            End Using
        End Using
        ' GetRandomFileName already contains a dot, so with exten "pdf" the name looks like
        ' abc12def.x3z.pdf; the last extension decides which program opens it.
        Dim tempFileName As String = Path.GetTempPath & Path.GetRandomFileName() & "." & exten
        ' Nothing is written or opened unless exactly one row came back and its archivo value is
        ' not NULL.
        If miDS.Rows.Count = 1 AndAlso Not IsDBNull(miDS.Rows(0)(0)) Then
            Dim temp0 As Byte() = miDS.Rows(0)(0)
            DecodeFile(temp0, tempFileName)
            Try
                ' Start errors are written only to the console, so the user sees no message.
                Process.Start(tempFileName)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try

        End If
        Me.Cursor = Cursors.Default
    End Sub
End Class
