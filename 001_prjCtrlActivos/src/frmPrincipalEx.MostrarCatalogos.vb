' Switches the main form's toolbar between two opposing groups of items according to one flag.
' When the flag is true, the catalog buttons and menu entries appear and the import,
' configuration, synchronization, inventory, registration and session items are hidden. When it is
' false, the reverse holds. Only Visible properties change and no state is kept, so repeated calls
' are harmless.
Imports System.Linq.Expressions
Imports AndroidLib.ActiveSync.REAPI
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports prjCtrlActivos.frmReportesEx

Partial Public Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

#Region " Métodos "

    ''' <summary>
    ''' True shows the catalog group. For example, lfMostrarCatalogos(False) hides tsbCatBienes and
    ''' shows catimportar.
    ''' </summary>
    Private Sub lfMostrarCatalogos(ByVal pbolMostrar As Boolean)
        tsbCatBienes.Visible = pbolMostrar
        tsbCatBienesBaja.Visible = pbolMostrar

        catarea.Visible = pbolMostrar
        catca.Visible = pbolMostrar
        catec.Visible = pbolMostrar
        catempresa.Visible = pbolMostrar
        catmarca.Visible = pbolMostrar
        catubicacion.Visible = pbolMostrar
        catempleados.Visible = pbolMostrar
        catpuestos.Visible = pbolMostrar
        catusuarios.Visible = pbolMostrar
        catedificio.Visible = pbolMostrar
        catpiso.Visible = pbolMostrar
        catun.Visible = pbolMostrar
        catcc.Visible = pbolMostrar
        catta.Visible = pbolMostrar
        cattp.Visible = pbolMostrar
        catregiones.Visible = pbolMostrar
        catestacion.Visible = pbolMostrar
        catdescripcion.Visible = pbolMostrar
        catregiones.Visible = pbolMostrar
        catmodelo.Visible = pbolMostrar
        catpuestos.Visible = pbolMostrar


        ' From here each item takes the negated flag, so it is visible exactly when the catalog
        ' group is hidden.
        catimportar.Visible = Not pbolMostrar
        catconfigurar.Visible = Not pbolMostrar
        catsincronizar.Visible = Not pbolMostrar
        catinventarios.Visible = Not pbolMostrar
        ' The About item stays hidden whatever the flag is.
        tspAcercaDe.Visible = False

        tsbRegistrar.Visible = Not pbolMostrar
        ' This separator is also hidden regardless of the flag.
        separador3.Visible = False
        cates.Visible = Not pbolMostrar
        catev.Visible = Not pbolMostrar
        catsv.Visible = Not pbolMostrar
        catpu.Visible = Not pbolMostrar
        catps.Visible = Not pbolMostrar
        catcambios.Visible = Not pbolMostrar
        catincidencias.Visible = Not pbolMostrar
        catempleados.Visible = Not pbolMostrar
        tsbCatCSesion.Visible = Not pbolMostrar
        catusuarios.Visible = Not pbolMostrar

    End Sub

#End Region


End Class
