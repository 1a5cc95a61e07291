''' <summary>
''' The dashboard frmPrincipalEx.dashboard opens: per business unit, its assets and its folios
''' still open (neither completed nor cancelled).
''' </summary>
Public Class frmDashboard
    Private Sub frmDashboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvResumen.DataSource = pfExecQuerySelect("SELECT NombreUN AS Unidad_Negocio," &
            " (SELECT COUNT(bieIdBien) FROM tblBien INNER JOIN tblCentroCostos ON tblCentroCostos.idCentroCostos = tblBien.bieF_Centro_Costos WHERE tblCentroCostos.idUnidadNegocio = un.idUnidadNegocio) AS Activos," &
            " (SELECT COUNT(DISTINCT Folio) FROM tblES WHERE (idUNS = un.idUnidadNegocio OR idUNE = un.idUnidadNegocio) AND iscompleto = 0 AND iscancelado = 0) AS Folios_Pendientes" &
            " FROM tblUnidadNegocio un ORDER BY NombreUN", Nothing).Tables(0)
    End Sub
End Class
