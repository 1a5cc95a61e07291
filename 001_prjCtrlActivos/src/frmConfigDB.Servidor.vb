' Handles the server-settings buttons of the configuration form. It writes the Android version and
' two mail-recipient lists into rows of tblconfiguraciones, stores three Excel file paths in
' per-user settings, and runs an export and a one-off schema change. Database writes go through
' pfExecQuery, with user text spliced into SQL after its single quotes are doubled. Each write is
' followed by a read through lfGetDato that puts the stored value back in its text box. The three
' browse buttons only fill text boxes, and nothing is kept until the save button copies those
' boxes into settings.
Partial Public Class frmConfigDB
    Inherits System.Windows.Forms.Form

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        ' The wait cursor stays up for the whole export call and is reset only after exportar
        ' returns.
        Cursor = Cursors.WaitCursor
        exportar()

        Cursor = Cursors.Default
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        ' Doubling single quotes keeps the typed text inside the SQL literal, so O'Brien is sent
        ' as 'O''Brien'. The update changes only an existing VERSION ANDROID row; this button
        ' never creates one.
        pfExecQuery("update tblconfiguraciones set valor = '" & txtversion.Text.Trim.Replace("'", "''") & "' where tipo = 'VERSION ANDROID'", Nothing)
        Try
            ' Reading the value back shows what the database now holds; an exception here is taken
            ' to mean the table is not set up.
            txtversion.Text = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'VERSION ANDROID'", "dato")


            MessageBox.Show("Versión de android actualizada")
        Catch ex As Exception
            MessageBox.Show("Necesita configurar la tabla del servidor, póngase en contacto con el administrador del sistema")
        End Try


    End Sub

    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click

        ' Each list is capped at 98 characters before any database work, so a 99-character list in
        ' either box stops the whole save.
        If txtcorreos.Text.Length > 98 Then
            MessageBox.Show("Se ha excedido en la longitud permitida de almacenamiento de mail, reduzca el numero de remitentes")
            Return
        ElseIf txtcorreos2.Text.Length > 98 Then
            MessageBox.Show("Se ha excedido en la longitud permitida de almacenamiento de mail, reduzca el numero de remitentes")
            Return
        End If

        Dim existe As Integer = 0
        Try
            ' A lookup result of zero or one character counts as no MAIL row, so the row is
            ' inserted with only its tipo before the update. If the lookup throws, existe records
            ' that and the insert waits until later.
            If lfGetDato("Select tipo as dato from tblconfiguraciones where tipo= 'MAIL'", "dato").Length <= 1 Then

                pfExecQuery("insert into tblconfiguraciones(tipo) values('MAIL') ", Nothing)
                MessageBox.Show("Insertado tipo con éxito")
            End If
        Catch ex As Exception
            existe = 1
        End Try

        Dim existe2 As Integer = 0
        Try
            If lfGetDato("Select tipo as dato from tblconfiguraciones where tipo= 'MAIL2'", "dato").Length <= 1 Then

                pfExecQuery("insert into tblconfiguraciones(tipo) values('MAIL2') ", Nothing)
                MessageBox.Show("Insertado tipo con éxito")
            End If
        Catch ex As Exception
            existe2 = 1
        End Try

        ' Runs the insert deferred by a failed lookup, so a MAIL row is there for the update below
        ' to change.
        If existe = 1 Then
            pfExecQuery("insert into tblconfiguraciones(tipo) values('MAIL') ", Nothing)

            MessageBox.Show("Insertado tipo con éxito")

        End If

        ' The MAIL update and its read-back finish before any MAIL2 write, and each list shows its
        ' own confirmation message.
        pfExecQuery("update tblconfiguraciones set valor = '" & txtcorreos.Text.Trim.Replace("'", "''") & "' where tipo = 'MAIL'", Nothing)
        Try
            txtcorreos.Text = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'MAIL'", "dato")

            MessageBox.Show("Mail configurado")
        Catch ex As Exception
            MessageBox.Show("Necesita configurar la tabla del servidor, póngase en contacto con el administrador del sistema")

        End Try
        ' MAIL2 gets the same deferred insert, but only after the MAIL row has been saved and read
        ' back.
        If existe2 = 1 Then
            pfExecQuery("insert into tblconfiguraciones(tipo) values('MAIL2') ", Nothing)

            MessageBox.Show("Insertado tipo con éxito")

        End If

        pfExecQuery("update tblconfiguraciones set valor = '" & txtcorreos2.Text.Trim.Replace("'", "''") & "' where tipo = 'MAIL2'", Nothing)
        Try
            txtcorreos2.Text = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'MAIL2'", "dato")

            MessageBox.Show("Mail configurado")
        Catch ex As Exception
            MessageBox.Show("Necesita configurar la tabla del servidor, póngase en contacto con el administrador del sistema")

        End Try


    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' SaveSetting writes to the per-user Visual Basic settings area of the registry under
        ' ControldeActivos/General. The paths are stored as typed, with no check that the files
        ' exist.
        SaveSetting("ControldeActivos", "General", "PBAJAS", txtpbajas.Text)
        SaveSetting("ControldeActivos", "General", "PMANTOS", txtpsalidamanto.Text)
        SaveSetting("ControldeActivos", "General", "PSALAS", txtpsalidasala.Text)

        MessageBox.Show("Guardado con éxito")
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Cancelling leaves the maintenance path unchanged; any other dialog result copies the
        ' chosen file name, which the save button stores under PMANTOS.
        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            txtpsalidamanto.Text = OpenFileDialog1.FileName

        End If
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' The chosen file goes to the room path box, which the save button stores under PSALAS.
        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            txtpsalidasala.Text = OpenFileDialog1.FileName

        End If
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' The chosen file goes to the write-off path box, which the save button stores under
        ' PBAJAS.
        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            txtpbajas.Text = OpenFileDialog1.FileName

        End If
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        ' ALTER TABLE fails once the column exists. The Catch then shows the database error, so
        ' repeat clicks report why nothing was added.
        Dim query As String = "ALTER TABLE tblES ADD notas varchar(250)"
        Try
            pfExecQuery(query, Nothing)
            MessageBox.Show("Ejecutado con éxito")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
