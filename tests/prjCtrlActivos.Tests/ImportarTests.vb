Imports System.Data.SqlClient
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Importar BD and Actualización masiva: workbooks made here, read through OleDb and Excel.</summary>
Public Class ImportarTests
    Private Shared Function Sql(texto As String, ParamArray valores() As Object) As Object
        Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlCommand(texto, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Nuevo() As String
        Return "I" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Adds a row with the given columns and values and returns its id (id + table name).</summary>
    Private Shared Function Fila(tabla As String, columnas As String, ParamArray valores() As Object) As Integer
        Dim ps = String.Join(",", valores.Select(Function(v, i) "@p" & i))
        Return CInt(Sql($"INSERT INTO {tabla} ({columnas}) OUTPUT inserted.id{tabla.Substring(3)} VALUES ({ps})", valores))
    End Function

    ''' <summary>A workbook written by the Excel stand-in: each sheet's name, then its rows (the first the header); returns its path.</summary>
    Private Shared Function Libro(ParamArray hojas() As Object) As String
        Dim xl As New Excel.Application
        Dim wb = xl.Workbooks.Add()
        For h = 0 To hojas.Length - 1 Step 2
            Dim ws = If(h = 0, wb.Worksheets(1), wb.Worksheets.Add(After:=wb.Worksheets(wb.Worksheets.Count)))
            ws.Name = CStr(hojas(h))
            Dim filas = CType(hojas(h + 1), Object()())
            For r = 0 To filas.Length - 1
                For c = 0 To filas(r).Length - 1
                    ws.Cells(r + 1, c + 1) = filas(r)(c)
                Next
            Next
        Next
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), Nuevo() & ".xlsx")
        wb.SaveAs(ruta)
        Return ruta
    End Function

    ''' <summary>Answers the next open-file dialog with the path (Mono's FileDialog keeps the name in a combo box).</summary>
    Private Shared Sub Archivo(ui As Ui, ruta As String)
        Const bf = BindingFlags.NonPublic Or BindingFlags.Instance
        ui.Then_(Function()
                     Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                     If f Is Nothing Then Return False
                     Dim d = f.GetType().GetField("owner", bf).GetValue(f)
                     CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(d), ComboBox).Text = ruta
                     GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(d, {Nothing, EventArgs.Empty})
                     Return True
                 End Function)
    End Sub

    ''' <summary>Signs in, clicks the main window's item and returns the screen it opened.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of frmPrincipalEx, ToolStripItem)) As T
        item(Sesion.Entrar()).PerformClick()
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    Private Shared Sub Cerrar()
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    Private Shared ReadOnly Alta As Object() = {"TAG", "Marca", "Modelo", "Descripcion", "Edificio", "Piso", "Area", "ClaseActivo", "TipoPropiedad",
        "Ubicacion", "Region", "CentroCostos", "UnidadNegocio", "TagAnterior", "Serie", "OrdenCompra", "Observacion", "SAP", "SOCSAP", "MOI", "ADQUISICION"}

    ''' <summary>The catalogue rows an ALTA row names, made under the key; returns the row's cells after the tag and its ids.</summary>
    Private Shared Function Catalogos(k As String, ByRef ids As Dictionary(Of String, Integer)) As Object()
        Dim ca = Fila("tblClaseActivo", "NombreCA", "CA" & k)
        Dim ub = Fila("tblUbicacion", "NombreUbicacion, idRegion", "UB" & k, Fila("tblRegion", "NombreRegion", "RG" & k))
        ids = New Dictionary(Of String, Integer) From {
            {"marca", Fila("tblMarca", "NombreMarca", "MA" & k)}, {"modelo", Fila("tblModelo", "NombreModelo", "MO" & k)},
            {"desc", Fila("tblDescripcion", "NombreDescripcion", "DE" & k)}, {"area", Fila("tblArea", "NombreArea", "AR" & k)},
            {"tp", Fila("tblTipoPropiedad", "NombreTP", "TP" & k)}, {"ta", Fila("tblTipoActivo", "NombreTA, idClaseActivo", "", ca)},
            {"cc", Fila("tblCentroCostos", "NombreCC, idUnidadNegocio", "CC" & k, 1)},
            {"piso", Fila("tblPiso", "NombrePiso, idEdificio", "PI" & k, Fila("tblEdificio", "NombreEdificio, idUbicacion, idUN", "ED" & k, ub, 1))}}
        Return {"MA" & k, "MO" & k, "DE" & k, "ED" & k, "PI" & k, "AR" & k, "CA" & k, "TP" & k, "UB" & k, "RG" & k, "CC" & k, "UNIDAD PRINCIPAL"}
    End Function

    <Fact>
    Public Sub ImportarBienesDeLaHojaAltaLosDaDeAltaYLoRegistra()
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        Dim cat = Catalogos(k, ids)
        Dim fila = Function(tag As String, serie As String) New Object() {tag}.Concat(cat).Concat(New Object() {"", serie, 12, "obs", "sap1", "soc1", 1500.5, New Date(2020, 3, 15)}).ToArray()
        Dim ruta = Libro("ALTA", {Alta, fila(k & "A", "S1"), fila(k & "B", "S2")})
        Dim antes = CInt(Sql("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Importar de Layout'"))
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            Archivo(ui, ruta)
            f.cmdImportar.PerformClick()
            Assert.Equal({"Bienes actualizados: 2", "Terminado con éxito"}, ui.Messages)
            Cerrar()
        End Using
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag LIKE @p0 AND bieF_Marca = @p1 AND bieF_Piso = @p2 AND bieF_Centro_Costos = @p3 AND bieF_Tipo_Activo = @p4", k & "%", ids("marca"), ids("piso"), ids("cc"), ids("ta"))))
        Assert.Equal("S2", Sql("SELECT bieC_Serie FROM tblBien WHERE bieF_Tag = @p0", k & "B"))
        Assert.Equal(antes + 1, CInt(Sql("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Importar de Layout'")))
    End Sub
End Class
