''' <summary>
''' The inventory window frmCrearCatalogoMobile offers once inventories come back from the handheld:
''' the Inventarios screen.
''' </summary>
Public Class Inventario
    Inherits frmInventarios
End Class
