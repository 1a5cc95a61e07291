Imports System.Data.SqlClient
Imports TortebexInfoSystem

Partial Public Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

#Region "Aqui empiezan las funciones de seguridad"

    ''' <summary>
    ''' Signs a user into the business unit picked in comboun. It loads the tblUsuarios row that
    ''' matches both the name and the unit's id, and checks the password against that row. It then
    ''' shows the user and permissions on this form, saves the user and unit to the application's
    ''' registry settings, and logs the login in tblloglogin. It returns no result: every failure is
    ''' reported by a message box and an early Exit Sub, so callers carry on whether or not the
    ''' login worked.
    ''' </summary>
    Private Sub lfBuscarXUsuariofast(ByVal pstrUsuario As String, _
ByVal pstrPassword As String)


        Dim objCmd As New SqlCommand
        Dim objCon As SqlConnection

        Dim dts As DataSet
        Dim trow As DataRow
        Dim strSQL As String
        Dim i As Integer
        Dim strTitulo As String
        Dim strMsg As String
        Dim strFechaHoy As String, strIdUsuario As String, strIdUN As String, msql As String

        Try

            ' A unit must be chosen first because the query filters users by its id. This Exit Sub
            ' still passes through Finally, where objCon is still Nothing and so is skipped.
            If comboun.Text.Length <= 0 Then
                MessageBox.Show("Seleccione antes la Unidad de Negocio")
                Exit Sub
            End If


            strSQL = "SELECT "
            strSQL = strSQL & "tblUsuarios.usuId"
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuNombre)) AS usuNombre"
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPass)) AS usuPass"
            strSQL = strSQL & ", tblUsuarios.usuIdFunc"
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPermisos)) AS usuPermisos"
            strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNo_Empleado)) AS funNo_Empleado"
            strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNombre_Usuario)) AS funNombre_Usuario"
            strSQL = strSQL & " FROM "
            strSQL = strSQL & " tblUsuarios LEFT OUTER JOIN tblFuncionarios ON tblUsuarios.usuIdFunc = tblFuncionarios.funId "
            strSQL = strSQL & " WHERE usuNombre = '" & pstrUsuario & "' "


            ' Users are scoped per business unit, so the same name under another unit returns no
            ' row. Both values go in as parameters, so a name containing quotes is matched
            ' literally.
            strSQL = "SELECT "
            strSQL = strSQL & "tblUsuarios.usuId"
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuNombre)) AS usuNombre"
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPass)) AS usuPass"
            strSQL = strSQL & ", tblUsuarios.usuIdFunc"
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPermisos)) AS usuPermisos"
            strSQL = strSQL & " FROM "
            strSQL = strSQL & " tblUsuarios"
            strSQL = strSQL & " WHERE usuNombre = @usuNombre and idUnidadNegocio = @idUnidadNegocio"
            ' SelectedValue is the id behind the displayed unit text. If nothing is bound it is
            ' Nothing, ToString throws, and the Catch shows the connection message.
            Dim strIdUnidad As String = comboun.SelectedValue.ToString

            objCon = pfAbrirConexionEx()
            ' Fill leaves an already open connection open, which is why Finally has to close it on
            ' every path.
            objCon.Open()
            Dim da As New SqlDataAdapter(strSQL, objCon)
            da.SelectCommand.Parameters.AddWithValue("@usuNombre", pstrUsuario)
            da.SelectCommand.Parameters.AddWithValue("@idUnidadNegocio", strIdUnidad)

            dts = New DataSet
            ' The result table is named "Bien", but below it is read only as Tables(0).
            da.Fill(dts, "Bien")

            ' No row means the name does not exist for this unit; the message text is chosen by
            ' idioma.
            If dts.Tables(0).Rows.Count = 0 Then
                If idioma = "ESPANOL" Then
                    strMsg = ("El ususario indicado no es correcto")
                End If
                If idioma = "INGLES" Then
                    strMsg = ("Current user don't exist")
                End If
                MsgBox(strMsg, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If


            ' Only the first row is checked, because Exit For leaves after it. A wrong password
            ' exits the whole Sub before any label or setting changes.
            For i = 0 To dts.Tables(0).Rows.Count - 1
                With dts.Tables(0).Rows(i)
                    If UCase(.Item("usuPass")) <> UCase(pstrPassword) Then
                        If idioma = "ESPANOL" Then
                            strMsg = ("La contraseña no es correcta")
                        End If
                        If idioma = "INGLES" Then
                            strMsg = ("Wrong Password, try again")
                        End If
                        MsgBox(strMsg, MsgBoxStyle.Critical, Me.Text)
                        Exit Sub
                    End If
                    Exit For
                End With
            Next
            ' From here on the login has succeeded. The displayed name and the permission string
            ' come from the first row, the one whose password was checked.
            lblUsuario.Text = "si"
            tsslblUsuario.Text = dts.Tables(0).Rows.Item(0).Item("usuNombre")
            lblPermisos.Text = dts.Tables(0).Rows.Item(0).Item("usuPermisos")
            ' SaveSetting writes to the registry under application ControldeActivos, section
            ' General, so these values outlast the session. frmSalidaVig reads idUnidadNegocio
            ' from the same place to choose which folios it lists, so logging in under another
            ' unit changes what that form shows.
            SaveSetting("ControldeActivos", "General", "setuser", pstrUsuario)
            lblUnidadN.Text = "Unidad de Negocio Seleccionada: " + comboun.Text
            SaveSetting("ControldeActivos", "General", "UnidadNegocio", comboun.Text)
            SaveSetting("ControldeActivos", "General", "idUnidadNegocio", comboun.SelectedValue.ToString)
            ' Builds the tblloglogin row from the settings just written. The unit id read back
            ' equals comboun.SelectedValue, and the user id comes from the Usu setting passed
            ' through lfidUser.
            strFechaHoy = pfFechaSQL(Now.ToString)
            strIdUsuario = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            strIdUN = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

            ' The three values are joined into the statement text as they stand, so each must
            ' already be a literal SQL Server accepts; pfFechaSQL supplies the date part.
            msql = "insert into tblloglogin(iduser,idun,fecha) values (" & strIdUsuario & "," & strIdUN & "," & strFechaHoy & ")"

            If CStr(pfExecQuery(msql, Nothing)).Contains("0") Then

            End If

        Catch ex As Exception
            ' Any exception in the block ends up here with the same generic connection message,
            ' including one from the log insert after the labels and settings were already
            ' updated.
            MsgBox("Error en la conexión, vuelva a intentar por favor.", MsgBoxStyle.Critical, Me.Text)
        Finally
            ' Closes the connection opened above on success, early exit and error alike.
            If objCon IsNot Nothing Then objCon.Close()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Shows the business-unit profiles form as a child of this MDI window. The form is the Visual
    ''' Basic default instance, so repeated clicks reuse the one form while it stays open. Location
    ''' is copied from locLocation, and StartPosition is set to Manual so that position is used. The
    ''' wait cursor covers the time the form takes to load.
    ''' </summary>
    Private Sub btnconsultaperfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconsultaperfiles.Click
        Me.Cursor = Cursors.WaitCursor

        With frmperfilesUN
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same default-instance pattern as the profiles button, here for the inventory
    ''' report.
    ''' </summary>
    Private Sub ReporteInventariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReporteInventariosToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        With frmReporteInventarios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub comboun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboun.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Reloads the session for the unit now shown in comboun. Open child forms are closed first,
    ''' then the user signs in again with the stored user and pass. After that the ecpPrincipal
    ''' permission check, frmacceso.pendientes and provisional run. lfBuscarXUsuariofast reports
    ''' failure only through message boxes, so the three later calls run even when the login was
    ''' rejected.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Cursor = Cursors.WaitCursor

        Dim str As String
        str = comboun.Text

        ' Closed default-instance forms are disposed, so the next menu click builds a fresh one.
        ' Its Load then reads the unit settings saved by the new login, as frmSalidaVig does.
        For Each _Form As Form In Me.MdiChildren
            _Form.Close()
        Next

        lfBuscarXUsuariofast(user, pass)

        lfVerificarPermisos(pEnumCatPermisos.ecpPrincipal)

        frmacceso.pendientes()

        provisional()

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Closing the MDI parent also closes every child form it owns.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub


    Private Sub btn185_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub InventarioDeRefaccionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn185.Click


    End Sub

    ''' <summary>
    ''' Opens frmLineas with the shared MDI pattern; the cursor is restored only after Show returns.
    ''' </summary>
    Private Sub btn186_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn186.Click
        Me.Cursor = Cursors.WaitCursor

        With frmLineas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern for frmMarcasRef.
    ''' </summary>
    Private Sub btn187_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn187.Click
        Me.Cursor = Cursors.WaitCursor

        With frmMarcasRef
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern for frmModelosRef.
    ''' </summary>
    Private Sub btn188_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn188.Click
        Me.Cursor = Cursors.WaitCursor

        With frmModelosRef
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens frmEntregas like btn190_Click. This method has no Handles clause, so it runs only
    ''' where it is attached with AddHandler.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        With frmEntregas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens frmCondiciones, the same form btn191_Click opens. The Handles clause for
    ''' ToolStripMenuItem10 sits on ToolStripMenuItem10_Click_1, not on this method.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        With frmCondiciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        With frmConceptos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmPasillos is also reached from btn198, and both reach the one default instance.
    ''' </summary>
    Private Sub PasillosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        With frmPasillos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmPosiciones is also reached from btn199.
    ''' </summary>
    Private Sub PosicionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        With frmPosiciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CambiosPendientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles btn189.Click

    End Sub

    Private Sub EntradasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles EntradasToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' frmOrigenes is also reached from btn305, which adds a wait cursor around Show.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmOrigenes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn300 shows frmDescripcion_Ref with no wait cursor.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles btn300.Click
        With frmDescripcion_Ref
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmNueva is shared with btn315 and Ctrl+G in comboun.
    ''' </summary>
    Private Sub RegistroDeGuiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmNueva
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmEntradasRef is shared with btn310 and Ctrl+E.
    ''' </summary>
    Private Sub EntradasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmEntradasRef
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub SolicitudesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' frmsalidasmanto is shared with btn311 and Ctrl+M.
    ''' </summary>
    Private Sub ReparaciónMantenimientoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmsalidasmanto
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmMovimientoSalas is shared with btn196 and Ctrl+S.
    ''' </summary>
    Private Sub SalidasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmMovimientoSalas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmBajaRefacciones can also be opened by btn312 and by Ctrl+B in comboun; all three reach
    ''' the same instance.
    ''' </summary>
    Private Sub BajaDeRefaccionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmBajaRefacciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmSolicitar is shared with btn314 and Ctrl+P.
    ''' </summary>
    Private Sub GenerarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmSolicitar
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmAtenderSolicitud is shared with btn307 and Ctrl+A.
    ''' </summary>
    Private Sub RecibirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmAtenderSolicitud
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub RefaccionesDeshabilitadasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn301.Click

    End Sub

    ''' <summary>
    ''' frmpreasignar is shared with btn308.
    ''' </summary>
    Private Sub PreAsignaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmpreasignar
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn302 opens frmrelaciones.
    ''' </summary>
    Private Sub RelacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles btn302.Click
        With frmrelaciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn303 opens frmBMC.
    ''' </summary>
    Private Sub RelaciónBMCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn303.Click
        With frmBMC
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn313 opens frmreportesrefa.
    ''' </summary>
    Private Sub ReportesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn313.Click
        With frmreportesrefa
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmRefaccionessalas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' This handler and the asset-type one both open frmReportePendientesubicacion, with istipo
    ''' False here and True there. istipo is set before Show, so the form has it when it first
    ''' loads. Because both share one instance, the value left is the one from the last item
    ''' clicked, and a form that is already open gets the new value without a new Load.
    ''' </summary>
    Private Sub UnidadesDeNegocioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadesDeNegocioToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor

        With frmReportePendientesubicacion
            .istipo = False
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TiposDeActivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiposDeActivosToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor

        With frmReportePendientesubicacion
            .istipo = True
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Opens frmEmpleadosSist under the same MDI pattern with a wait cursor.
    ''' </summary>
    Private Sub EmpleadosResguardosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpleadosResguardosToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor

        With frmEmpleadosSist
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Gives Ctrl+letter shortcuts while comboun has focus. Each test compares Modifiers for
    ''' equality with Keys.Control, so Ctrl+Shift+B carries Control Or Shift and opens nothing.
    ''' KeyCode holds a single key, so at most one branch runs per press.
    ''' </summary>
    Private Sub comboun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles comboun.KeyDown
        Me.Cursor = Cursors.WaitCursor

        If e.KeyCode = Keys.B _
        AndAlso e.Modifiers = Keys.Control Then
            With frmBajaRefacciones
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If
        If e.KeyCode = Keys.R _
    AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+R is the only route in this file to frmRefacciones.
            With frmRefacciones
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If
        If e.KeyCode = Keys.A _
      AndAlso e.Modifiers = Keys.Control Then
            With frmAtenderSolicitud
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = Keys.P _
      AndAlso e.Modifiers = Keys.Control Then
            With frmSolicitar
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = Keys.M _
    AndAlso e.Modifiers = Keys.Control Then
            With frmsalidasmanto
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = Keys.G _
    AndAlso e.Modifiers = Keys.Control Then
            With frmNueva
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = Keys.E _
   AndAlso e.Modifiers = Keys.Control Then
            With frmEntradasRef
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = Keys.S _
   AndAlso e.Modifiers = Keys.Control Then
            With frmMovimientoSalas
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmRefaccionessalas is opened from here, from btn304 and from ToolStripMenuItem16_Click
    ''' alike.
    ''' </summary>
    Private Sub SalidaDeRefaccionesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        With frmRefaccionessalas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn314 reaches the same frmSolicitar instance as Ctrl+P.
    ''' </summary>
    Private Sub GenerarToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) _
Handles btn314.Click
        With frmSolicitar
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn307 reaches frmAtenderSolicitud, also opened by Ctrl+A.
    ''' </summary>
    Private Sub RefaccionesSinStockToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
Handles btn307.Click
        With frmAtenderSolicitud
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub SolicitudesAsignadasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
Handles btn308.Click
        With frmpreasignar
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn315 reaches frmNueva, also opened by Ctrl+G.
    ''' </summary>
    Private Sub btn315_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn315.Click
        With frmNueva
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub btn310_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn310.Click
        With frmEntradasRef
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' btn196 reaches frmMovimientoSalas, also opened by Ctrl+S.
    ''' </summary>
    Private Sub btn196_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn196.Click
        With frmMovimientoSalas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub ReparaciónMantenimientoToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) _
Handles btn311.Click
        With frmsalidasmanto
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub BajaDeRefaccionesToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) _
Handles btn312.Click
        With frmBajaRefacciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub


    ''' <summary>
    ''' btn190 to btn192 set the wait cursor around Show, unlike the btn3xx handlers above, which
    ''' show their forms without it.
    ''' </summary>
    Private Sub btn190_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn190.Click
        Me.Cursor = Cursors.WaitCursor

        With frmEntregas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn191_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn191.Click
        Me.Cursor = Cursors.WaitCursor

        With frmCondiciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btn305_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn305.Click
        Me.Cursor = Cursors.WaitCursor

        With frmOrigenes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With


        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens frmPasillos, the same instance PasillosToolStripMenuItem_Click uses.
    ''' </summary>
    Private Sub btn198_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn198.Click
        Me.Cursor = Cursors.WaitCursor

        With frmPasillos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With


        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btn199_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn199.Click
        Me.Cursor = Cursors.WaitCursor

        With frmPosiciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn192_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn192.Click

        Me.Cursor = Cursors.WaitCursor

        With frmConceptos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' btn304 shows frmRefaccionessalas without a wait cursor.
    ''' </summary>
    Private Sub btn304_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn304.Click
        With frmRefaccionessalas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Opens erpViaticos as a child of this window under the same default-instance pattern.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Me.Cursor = Cursors.WaitCursor

        With erpViaticos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This is the method wired to ToolStripMenuItem10, so that item opens erpAgenda.
    ''' ToolStripMenuItem10_Click, which opens frmCondiciones, runs only via AddHandler.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click

        With erpAgenda
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub
End Class
