''' <summary>
''' Registers a new entry guide in tblnuevaentrada. On load, the origin and company controls are
''' filled from catalog tables through lfCargarCatalogoID. When the toolbar button calls aceptar, it
''' checks the origin by name, requires a guide and a company, and for most companies checks whether
''' the guide is open or was used before. It then inserts a row with finalizado=0 and refreshes
''' frmEntradasRef.
''' </summary>
Public Class frmNueva

    Private Sub frmNueva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carga()
        ' The origin text is cleared after loading so the user has to pick one; aceptar then
        ' checks the typed name against tblorigenes.
        txtOrigen.Text = ""
    End Sub

    Private Sub carga()

        ' Each catalog load has its own Try, so if origins fail to load the companies still load.
        ' Errors are ignored and the control is left unfilled.
        Try
            lfCargarCatalogoID(txtOrigen, "idorigenes", "nombre_origen", "tblorigenes")
        Catch ex As Exception
        End Try

        Try
            lfCargarCatalogoID(txtEmpresa, "idempresas_entrega", "nombre_empresa_entrega", "tblEmpresas_entrega")
        Catch ex As Exception

        End Try
        txtguia.Text = ""
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        aceptar()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtguia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtguia.KeyPress

        Dim TextKeyCode

        TextKeyCode = e.KeyChar
    End Sub

    Public Sub aceptar()
        ' The origin must match an existing nombre_origen exactly. Val turns the count into a
        ' number, and a non-numeric result counts as 0, so it is rejected. Doubled quotes let
        ' names with apostrophes match.
        If Not (Val(getdato2("select count(idorigenes) as dato from tblorigenes where nombre_origen='" & txtOrigen.Text.Replace("'", "''") & "'", "dato")) > 0) Then
            MessageBox.Show("Seleccione nuevamente le destino")
            Return
        End If


        ' With an empty guide, only a message is shown, but control still reaches the refresh at
        ' the end.
        If txtguia.Text.Length > 0 Then
            Dim r As Integer
            Dim cons As String = ""
            ' Both dates are joined into the insert without quotes, so pfFechaSQL's output is used
            ' as a complete SQL value.
            Dim fecha As String = pfFechaSQL(dtreg.Value)
            Dim fecha_apertura As String = pfFechaSQL(dtaper.Value)
            If txtEmpresa.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione la empresa")
                Return
            End If
            ' guiaproc finds any earlier row for this guide, whether finished or not. The guide is
            ' uppercased and trimmed here just as in the insert, so "ab12 " and "AB12" match.
            Dim guiaproc = getdato2("select guia as dato from tblnuevaentrada where guia= '" & txtguia.Text.ToUpper.Trim.Replace("'", "''") & "'", "dato")
            Dim valnumerica As Boolean = False
            ' Companies whose text contains PERSONA or MUDAN skip every duplicate check. For
            ' example, "MUDANZAS X" goes straight to the insert at the end, even if the guide
            ' repeats.
            If txtEmpresa.Text.Contains("PERSONA") = True Or txtEmpresa.Text.Contains("MUDAN") Then
                valnumerica = False
            Else
                valnumerica = True
            End If

            If valnumerica = True Then
                ' A row for this guide with finalizado=0 means the guide is still open, so no
                ' second open row is allowed.
                If Len(getdato2("select guia as dato from tblnuevaentrada where guia= '" & txtguia.Text.ToUpper.Trim.Replace("'", "''") & "' and finalizado=0", "dato")) > 0 Then
                    MessageBox.Show("La guía se encuentra abierta")
                    Me.Cursor = Cursors.Default
                    Return
                Else
                    ' If the guide exists but every row is finished, the user is asked to
                    ' re-enable it. Yes adds a new open row and leaves the old rows unchanged.
                    If Len(guiaproc) > 0 Then
                        r = MessageBox.Show("Esta guia ya se ha registrado, desea volver a habilitar la guía?", "TortebexTrack Entrada de refacción", MessageBoxButtons.YesNo)
                        If r = DialogResult.Cancel Then
                            MessageBox.Show("Cancel pressed")
                        Else
                            If r = DialogResult.No Then
                                MessageBox.Show("Proceso cancelado")
                                Return
                            End If

                            If r = DialogResult.Yes Then
                                ' The origin id is looked up again by name and joined into the
                                ' insert without quotes, as a number.
                                Dim cod = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & txtOrigen.Text.Replace("'", "''") & "'", "dato")
                                cons = "insert into tblnuevaentrada(idorigen,idempresa,guia,fecha,finalizado,fecha_apertura)values(" & cod & "," & txtEmpresa.SelectedValue.ToString & ",'" & txtguia.Text.ToUpper.Trim.Replace("'", "''") & "'," & fecha & ",0," & fecha_apertura & ")"

                                Try

                                    ' cons is overwritten with pfExecQuery's result. Any "0" in
                                    ' that text means failure. Otherwise the guide box is cleared
                                    ' for the next entry.
                                    cons = pfExecQuery(cons, Nothing)

                                    If cons.Contains("0") Then
                                        MessageBox.Show("Datos no insertados")
                                    Else
                                        MessageBox.Show("Datos insertados correctamente!")
                                        txtguia.Text = ""
                                    End If

                                Catch ex As Exception
                                    MessageBox.Show("Error al insertar")
                                End Try

                            End If
                        End If
                    Else

                        ' The guide has never been registered, so it is inserted directly.
                        Dim cod = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & txtOrigen.Text.Replace("'", "''") & "'", "dato")
                        cons = "insert into tblnuevaentrada(idorigen,idempresa,guia,fecha,finalizado,fecha_apertura)values(" & cod & "," & txtEmpresa.SelectedValue.ToString & ",'" & txtguia.Text.ToUpper.Trim.Replace("'", "''") & "'," & fecha & ",0," & fecha_apertura & ")"

                        Try

                            cons = pfExecQuery(cons, Nothing)

                            If cons.Contains("0") Then
                                MessageBox.Show("Datos no insertados")
                            Else
                                MessageBox.Show("Datos insertados correctamente!")
                                txtguia.Text = ""
                            End If

                        Catch ex As Exception
                            MessageBox.Show("Error al insertar")
                        End Try
                    End If
                End If

            Else
                ' Exempt companies are inserted the same way, with no open or repeat checks.
                Dim cod = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & txtOrigen.Text.Replace("'", "''") & "'", "dato")
                cons = "insert into tblnuevaentrada(idorigen,idempresa,guia,fecha,finalizado,fecha_apertura)values(" & cod & "," & txtEmpresa.SelectedValue.ToString & ",'" & txtguia.Text.ToUpper.Trim.Replace("'", "''") & "'," & fecha & ",0," & fecha_apertura & ")"

                Try

                    cons = pfExecQuery(cons, Nothing)

                    If cons.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        MessageBox.Show("Datos insertados correctamente!")
                        txtguia.Text = ""
                    End If

                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                End Try
            End If
        Else
            MessageBox.Show("Complete la información para continuar")
        End If
        ' The list form is refreshed after every insert attempt and after the empty-guide message.
        ' The earlier Return statements skip this refresh.
        frmEntradasRef.cargar()
    End Sub

    Private Sub txtguia_TextChanged(sender As Object, e As EventArgs) Handles txtguia.TextChanged

    End Sub
End Class
