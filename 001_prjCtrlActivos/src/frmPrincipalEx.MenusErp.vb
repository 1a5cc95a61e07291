' These are the menu and toolbar click handlers of the main MDI window. Each one opens a child
' window through its My.Forms default instance. Most handlers follow the same order: make the
' child an MDI child of this form, put it at the shared locLocation point with manual start
' positioning, maximize it in some cases, then call Show. My.Forms keeps one instance per form
' type and builds a new one only when the last one is Nothing or disposed, so repeat clicks reuse
' the open window and do not stack copies. Some handlers show a wait cursor while they work, and
' the two change-of-parts entries share one instance, which they dispose when switching mode.
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class frmPrincipalEx
    Inherits Form


    ''' <summary>
    ''' The first read of My.Forms.erpagendar builds the form, and later reads return that same
    ''' object until it is closed and disposed. So a second click sets the same properties on the
    ''' window that is already open and does not create another.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        With My.Forms.erpagendar
            .MdiParent = Me
            ' Location only takes effect because StartPosition is Manual. With the default start
            ' position, Show would replace the assigned point with a system-chosen one. Both are
            ' set before Show, so the order between these two lines does not matter.
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub
    Private Sub EventosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EventosToolStripMenuItem.Click
        With My.Forms.erpEventos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The clients, contacts and addresses items each target a different default instance. They can
    ''' be open at the same time as sibling MDI children, each placed at the same locLocation point.
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        With My.Forms.erpclientes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub

    Private Sub ToolStripMenuItem14_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        With My.Forms.erpContactos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub

    Private Sub ToolStripMenuItem15_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        With My.Forms.erpDirecciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub GirosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GirosToolStripMenuItem.Click
        With My.Forms.erpgiros
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        With My.Forms.erpMercancias
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        With My.Forms.erpSoftwares
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
    End Sub

    ''' <summary>
    ''' The wait cursor is set on this main window, not on the child. It covers building the
    ''' instance on first access and Show, which raises the child's Load event on a first open. Both
    ''' run synchronously on the UI thread before the cursor is set back.
    ''' </summary>
    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.erpProyectos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.erpCotizacion
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' This handler has no wait cursor, so any slow work in the order form's constructor or Load
    ''' runs with the normal cursor showing.
    ''' </summary>
    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        With My.Forms.erpOrdendecompra
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub
    Private Sub TiposDeMercancíasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiposDeMercancíasToolStripMenuItem.Click
        With My.Forms.erptipomercancia
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub
    ''' <summary>
    ''' This method has no Handles clause. It opens the same frmMovimientos default instance as
    ''' cates_Click, but without maximizing it.
    ''' </summary>
    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmMovimientos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem29_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem30_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PDFControlDeBienesCBConFirmasAutógrafasToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem34_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem35_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The pending-items window gets the same wait-cursor bracket as the projects and quotes items
    ''' above.
    ''' </summary>
    Private Sub ToolStripMenuItem32_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem32.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmpendientes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btncambios_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btncambios_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' ToolStripMenuItem16_Click_4 further down opens the same frmFolios default instance. The
    ''' split button and that menu item therefore lead to one shared window, and clicking either one
    ''' while it is open reuses it.
    ''' </summary>
    Private Sub ToolStripSplitButton3_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripSplitButton3.ButtonClick
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmFolios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem16_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripSplitButton6_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripSplitButton6.ButtonClick

    End Sub


    ''' <summary>
    ''' WindowState is set before Show, so the child opens already maximized inside the MDI client
    ''' area and fills it, whatever the locLocation point is.
    ''' </summary>
    Private Sub cates_Click(sender As Object, e As EventArgs) Handles cates.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmMovimientos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is bound to btncambios.Click by its Handles clause. The two
    ''' btncambios_Click methods above have no Handles clause. It opens frmCambiosCancel maximized.
    ''' </summary>
    Private Sub ToolStripMenuItem21_Click_1(sender As Object, e As EventArgs) Handles btncambios.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmCambiosCancel
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnreg_Click(sender As Object, e As EventArgs) Handles btnreg.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmPermisosES
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The button is bound to its form only through the Handles clause and the default instance
    ''' read here: btnsalida opens frmSalidaVig, and btnaut below opens frmEntradaVig.
    ''' </summary>
    Private Sub btnsalida_Click(sender As Object, e As EventArgs) Handles btnsalida.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmSalidaVig
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnaut_Click(sender As Object, e As EventArgs) Handles btnaut.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmEntradaVig
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' btnpendiente opens frmPendienteUbica with the same cursor bracket and placement as the
    ''' neighbouring toolbar buttons.
    ''' </summary>
    Private Sub btnpendiente_Click(sender As Object, e As EventArgs) Handles btnpendiente.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmPendienteUbica
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem16_Click_4(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmFolios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem27_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' lfCargarLista is called on the instance before Show. On a first open it therefore runs
    ''' before the form's Load event, and on later clicks it runs again against the window that is
    ''' already open.
    ''' </summary>
    Private Sub ToolStripMenuItem29_Click_2(sender As Object, e As EventArgs) Handles ToolStripMenuItem29.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmEmpleados
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfCargarLista()
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler does not open a form itself. It passes
    ''' pEnumCatPermisos.ecpPuestos to lfAbrirCatalago, so placement and instance handling are
    ''' decided in that method.
    ''' </summary>
    Private Sub ToolStripMenuItem27_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem27.Click
        lfAbrirCatalago(pEnumCatPermisos.ecpPuestos)
    End Sub

    Private Sub ToolStripMenuItem28_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem28.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmLiberar
            .MdiParent = Me
            .Location = locLocation

            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This Handles clause binds ToolStripMenuItem35; the ToolStripMenuItem35_Click method above
    ''' has none.
    ''' </summary>
    Private Sub ToolStripMenuItem35_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem35.Click
        With My.Forms.frmCancelarFolios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The inventories window opens maximized, like cates_Click, but without a wait cursor.
    ''' </summary>
    Private Sub ToolStripMenuItem31_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem31.Click
        With My.Forms.frmInventories
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub

    Private Sub ToolStripMenuItem36_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem36.Click

    End Sub

    Private Sub CatálogosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CatálogosToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmActualiza
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SerieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SerieToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmActualizaserie
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' ToolStripMenuItem37 and ToolStripMenuItem38 both read the frmSQLMan default instance with
    ''' identical steps, so either item shows or reuses the same window.
    ''' </summary>
    Private Sub ToolStripMenuItem37_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem37.Click
        With My.Forms.frmSQLMan
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

    End Sub

    Private Sub ToolStripMenuItem38_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem38.Click
        With My.Forms.frmSQLMan
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub ToolStripMenuItem39_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem39.Click
        With My.Forms.Reparadores
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' frmControlXLote follows the plain pattern with no cursor change and no maximizing.
    ''' </summary>
    Private Sub ToolStripMenuItem40_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem40.Click
        With My.Forms.frmControlXLote
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' This is the only Public member here, so code outside these handlers can open the dashboard.
    ''' It shows a wait cursor and maximizes the child, like cates_Click.
    ''' </summary>
    Public Sub dashboard()
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmDashboard
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem33_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem33.Click
        With My.Forms.frmNuevoInv
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub RefaccionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefaccionesToolStripMenuItem.Click
        With My.Forms.frmRefaccionesDes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Each of the refactions and orders entries has its own default instance, so opening one does
    ''' not affect the others.
    ''' </summary>
    Private Sub ÓrdenesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÓrdenesToolStripMenuItem.Click
        With My.Forms.frmOrdenesOcultas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub CambioRefaccionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambioRefaccionesToolStripMenuItem.Click
        ' This item shows the same frmcambiosrefacciones default instance that
        ' CambioRelaciónManttoToolStripMenuItem_Click uses. An open instance in relation mode is
        ' released first so My.Forms creates one in the parts mode.
        If My.Forms.frmcambiosrefacciones.Visible AndAlso My.Forms.frmcambiosrefacciones.relacion Then
            ' Assigning Nothing to a My.Forms property disposes the current instance, which closes
            ' the open window. The next read of My.Forms.frmcambiosrefacciones then builds a fresh
            ' form.
            My.Forms.frmcambiosrefacciones = Nothing
        End If
        With My.Forms.frmcambiosrefacciones
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' This condition mirrors the parts-mode handler above: an open instance is released only when
    ''' its relacion flag is not already True. A hidden or disposed instance is not touched here,
    ''' since the check requires Visible.
    ''' </summary>
    Private Sub CambioRelaciónManttoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambioRelaciónManttoToolStripMenuItem.Click
        ' Example: the parts-mode window is open, so Visible is True and relacion is False. This
        ' click disposes it, the first read in the With block builds a new instance, and relacion
        ' becomes True before Show. If the open window already has relacion True, nothing is
        ' released and it is reused as is.
        If My.Forms.frmcambiosrefacciones.Visible AndAlso Not My.Forms.frmcambiosrefacciones.relacion Then
            My.Forms.frmcambiosrefacciones = Nothing
        End If
        With My.Forms.frmcambiosrefacciones
            .MdiParent = Me
            .Location = locLocation
            ' This handler and CambioRefaccionesToolStripMenuItem_Click share the
            ' frmcambiosrefacciones default instance, and each releases an open instance that is
            ' in the other mode, so My.Forms creates a new one. Setting it before Show lets Load
            ' see it on the first open.
            .relacion = True
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The resend window and the configuration window below both open maximized, without a wait
    ''' cursor.
    ''' </summary>
    Private Sub ReenviarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReenviarToolStripMenuItem.Click
        With My.Forms.frmReenviomail
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub

    Private Sub ConfigurarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurarToolStripMenuItem.Click
        With My.Forms.frmConfiguraMail
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub

    Private Sub ToolStripMenuItem41_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem43_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem42_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub FormatosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormatosToolStripMenuItem.Click
        With My.Forms.frmFormatos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub

    Private Sub ReportesHistórico2023ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportesHistórico2023ToolStripMenuItem.Click
        With My.Forms.frmreportesRefaHist
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The line-search and specific-search reports each show the wait cursor while their form is
    ''' built and shown.
    ''' </summary>
    Private Sub BúsquedaPorLineasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BúsquedaPorLineasToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmFiltro
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BúsquedaEspecíficaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BúsquedaEspecíficaToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With My.Forms.frmReporteRefa
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' salas is set first, before MdiParent and Show, so the form can already see it in Load on a
    ''' first open. Nothing here sets it back to False, so the default instance keeps it True until
    ''' that instance is disposed and rebuilt.
    ''' </summary>
    Private Sub ToolStripMenuItem34_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem34.Click
        With My.Forms.frmRefacciones
            .salas = True
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub
End Class
