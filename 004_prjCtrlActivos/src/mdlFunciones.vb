Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility
Imports prjNegocios
Imports ADODB
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Module mdlFunciones
    Public Enum pEnumEstadoAuditoria
        eaPendiente = 0
        eaRealizadaEnMovil = 1
        eaPendientePorAclarar = 2
        eaSolventada = 3
        eaCancelada = 4
    End Enum

    ''' <summary>
    ''' The catalog list for eiTipoActa gives its two entries item data 0 and 1, matching these
    ''' values.
    ''' </summary>
    Public Enum pEnumTipoActa
        tactaEntregaRecepcion = 0
        tactaBienesFaltantes = 1
    End Enum

    Public Enum pEnumTipoAuditoria
        taAuditoriaProgramada = 0
        taRecepcion = 1
        taEntregaRecepcion = 2
    End Enum

    ''' <summary>
    ''' All settings are read and written under this application name and the "General" section;
    ''' renaming any of these keys leaves values saved under the old names unread.
    ''' </summary>
    Public Const cstAplicacion As String = "ControldeActivos"
    '>>Incio:SubClave General
    Public Const cstGeneral As String = "General"
    Public Const cstImpresora As String = "DefaultPRT"
    Public Const cstMedidaEtiCodBar As String = "MedidaEtiCodBar"
    Public Const cstNoEtiquetas As String = "NoEtiquetas"

    Public Const cstDBServer As String = "Server"
    Public Const cstDBProvider As String = "Provider"
    Public Const cstDBDB As String = "DB"
    Public Const cstDBUsuario As String = "Usuario"
    Public Const cstDBPassword As String = "Password"

    Public Const cstPCPlantillaListado As String = "PlantillaListado"
    Public Const cstPCPlantillaInventario As String = "PlantillaInventario"
    Public Const cstPCFormatoEntregaRecepcion As String = "FormatoEntregaRecepcion"
    Public Const cstPCCarpetaInventarios As String = "CarpetaInventarios"
    Private Const Empty As String = ""

    Public Enum eCatalogo
        eiCategoriaBien = 0
        eiMarca = 1
        eiEstado = 2
        eiArea = 3
        eiDepartamentos = 4
        eiFuncionarios = 5
        eiUbicacion = 6
        eiLectores = 7
        eiHabitaciones = 8
        eiEmpleadosResguardos = 9
        eiColores = 10
        eiMateriales = 11
        eiFuncionariosEx = 12
        eiTipoActa = 13
    End Enum

    Public Enum eCatalogoEx
        eixArea = 0
        eixClaseActivo = 1
        eixClaveRegion = 2
        eixEdoConserv = 3
        eixEmpresa = 4
        eixMarca = 5
        eixPuesto = 6
        eixStatusActivo = 7
        eixStatusBaja = 8
        eixTipoConcil = 9
        eixTipoDep = 10
        eixTipoUsuario = 11
        eixUbicacion = 12
        eixTipoEqpmto = 16
        eixCategEq = 17
        eixCatEdificios = 18
        eixCatPisos = 19
    End Enum

    ''' <summary>
    ''' The screen whose permissions lfVerificarPermisos applies; ecpPrincipal is the main window.
    ''' </summary>
    Public Enum pEnumCatPermisos
        ecpAreas
        ecpCategEq
        ecpClaseActivo
        ecpClaveRegion
        ecpEdificios
        ecpEmpleados
        ecpEmpresa
        ecpEstadodeConservacion
        ecpMarca
        ecpPisos
        ecpPrincipal
        ecpPuestos
        ecpStatusActivo
        ecpStatusBaja
        ecpTipoConciliacion
        ecpTipoDepreciacion
        ecpTipoEqpmto
        ecpTipoUsuario
        ecpUbicacion
        epcCentroCostos
        epcClaseActivo
        epcDescripcion
        epcEdificio
        epcEmpresas
        epcEstacion
        epcMarcas
        epcModelos
        epcPiso
        epcRegion
        epcTipoActivo
        epcTipoPropiedad
        epcTipoSalida
        epcUbicacion
        epcUnidadNegocio
    End Enum

    Public Const cstGridChkTrue As Integer = 254
    Public Const cstGridChkFalse As Integer = 168

    Public colClaves As Collection
    ''' <summary>
    ''' The eiEmpleadosResguardos, eiColores and eiMateriales branches below declare no local
    ''' recordset, so they reassign this module-level RS.
    ''' </summary>
    Dim cn As New Connection
    Dim RS As New Recordset

    Public Sub Main()
        Application.Run(frmPrincipalEx)
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only argument only reads the stored value. A non-blank one is saved
    ''' untrimmed first, then read back.
    ''' </summary>
    Public Function pfRutaDB(Optional ByRef pstrRuta As String = "") As String
        If Trim(pstrRuta) <> Empty Then
            SaveSetting(cstAplicacion, cstGeneral, cstDBDB, pstrRuta)
        End If
        pfRutaDB = GetSetting(cstAplicacion, cstGeneral, cstDBDB)
    End Function

    ''' <summary>
    ''' Two list styles are used. Older branches append the id after 300 spaces, so the visible text
    ''' is the description and the id sits at the end of the string. Branches that call SetItemData
    ''' keep the id in item data, which pfSelectComboItem and pfItemData read.
    ''' </summary>
    Public Sub pfCargarComboCat(ByVal pcboCombo As ComboBox, ByVal pCatalogo As eCatalogo, Optional ByVal pstrOpcional As String = Empty)
        pcboCombo.Items.Clear()
        Dim colCatalogos As Collection, oCat As cCategoBienes, strIdCat, strNom As String
        Dim oMarca As cMarca, oEdo As cEstadoBien, i As Integer
        Select Case pCatalogo
            Case eCatalogo.eiCategoriaBien
                oCat = New cCategoBienes
                colCatalogos = oCat.pcfBuscar
                For Each oCat In colCatalogos
                    ' The id is padded far to the right so it stays out of view in the drop-down
                    ' and can be taken from the end of the item text.
                    pcboCombo.Items.Add(oCat.Descripcion & Space(300) & oCat.Id)
                Next
            Case eCatalogo.eiEstado
                oEdo = New cEstadoBien
                colCatalogos = oEdo.pcfBuscar
                For Each oEdo In colCatalogos
                    pcboCombo.Items.Add(oEdo.Descripcion & Space(300) & oEdo.Id)
                Next
            Case eCatalogo.eiMarca
                oMarca = New cMarca
                Dim RS As New Recordset
                RS = oMarca.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                If pstrOpcional <> Empty Then
                    ' Val turns the optional text into a number, so "12abc" filters on 12 and
                    ' non-numeric text filters on 0.
                    RS.Filter = "(marIdCat = " & Val(pstrOpcional) & ")"
                End If
                While Not RS.EOF
                    ' pfCampo returns "" for a null column, and Val("") is 0, so a null id is
                    ' listed as 0.
                    pcboCombo.Items.Add(pfCampo(RS, "marDescMarca") & Space(300) & Val(pfCampo(RS, "marIdMarca")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiArea
                Dim oArea As New cArea, RS As New Recordset
                RS = oArea.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                If pstrOpcional <> Empty Then
                    RS.Filter = "(areIdArea = " & Val(pstrOpcional) & ")"
                End If
                While Not RS.EOF
                    pcboCombo.Items.Add(pfCampo(RS, "areDesc") & Space(300) & Val(pfCampo(RS, "areIdArea")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiDepartamentos
                Dim oDepto As New cDepartamentos, RS As New Recordset
                RS = oDepto.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                If pstrOpcional <> Empty Then
                    RS.Filter = "(depIdArea = " & Val(pstrOpcional) & ")"
                End If
                While Not RS.EOF
                    pcboCombo.Items.Add(pfCampo(RS, "depDescDepto") & Space(300) & Val(pfCampo(RS, "depIdDepto")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiUbicacion
                Dim oUbi As New cUbicacion, RS As New Recordset
                RS = oUbi.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                If pstrOpcional <> Empty Then
                    RS.Filter = "(ubiId = " & Val(pstrOpcional) & ")"
                End If
                While Not RS.EOF
                    pcboCombo.Items.Add(pfCampo(RS, "ubiDescripcion") & Space(300) & Val(pfCampo(RS, "ubiId")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiFuncionarios
                Dim oFun As New cFuncionarios, RS As New Recordset
                RS = oFun.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                If pstrOpcional <> Empty Then
                    RS.Filter = "(funIdDepto = " & Val(pstrOpcional) & ")"
                End If
                While Not RS.EOF
                    strNom = pfCampo(RS, "funNombre") & " " & pfCampo(RS, "funApePat") & " " & pfCampo(RS, "funApeMat")
                    pcboCombo.Items.Add(strNom & Space(300) & Val(pfCampo(RS, "funIdFuncionario")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiLectores
                Dim oLec As New cLectores, RS As New Recordset, strNombre As String
                RS = oLec.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                While Not RS.EOF
                    strNombre = pfCampo(RS, "lecDescripcion")
                    pcboCombo.Items.Add(strNombre & Space(300) & Val(pfCampo(RS, "lecId")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiHabitaciones
                Dim oHab As New cHabitaciones, RS As New Recordset, strNombre As String
                RS = oHab.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                While Not RS.EOF
                    strNombre = pfCampo(RS, "habHabitacion")
                    pcboCombo.Items.Add(strNombre & Space(300) & Val(pfCampo(RS, "habId")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiEmpleadosResguardos
                Dim oEmp As New cFuncionarios
                RS = oEmp.pcfBuscarRS
                pcboCombo.Items.Clear()
                If RS Is Nothing Then Exit Sub
                RS.Filter = "funActivo = 'TRUE'"
                While Not RS.EOF
                    oEmp.Nombre = pfCampo(RS, "funNombre")
                    oEmp.APaterno = pfCampo(RS, "funApePat")
                    oEmp.AMaterno = pfCampo(RS, "funApeMat")
                    pcboCombo.Items.Add(oEmp.NombreFull)
                    ' The index Count - 1 points at the item just added, so SetItemData must come
                    ' right after Add.
                    VB6.SetItemData(pcboCombo, pcboCombo.Items.Count - 1, Val(pfCampo(RS, "funIdFuncionario")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiColores
                Dim oColor As New cColores
                RS = oColor.pcfBuscarRS
                pcboCombo.Items.Clear()
                If RS Is Nothing Then Exit Sub
                While Not RS.EOF
                    pcboCombo.Items.Add(pfCampo(RS, "colColor"))
                    VB6.SetItemData(pcboCombo, pcboCombo.Items.Count - 1, Val(pfCampo(RS, "colId")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiMateriales
                Dim oMat As New cMateriales
                RS = oMat.pcfBuscarRS
                pcboCombo.Items.Clear()
                If RS Is Nothing Then Exit Sub
                While Not RS.EOF
                    pcboCombo.Items.Add(pfCampo(RS, "matMaterial"))
                    VB6.SetItemData(pcboCombo, pcboCombo.Items.Count - 1, Val(pfCampo(RS, "matId")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiFuncionariosEx
                Dim oFun As New cFuncionarios, RS As New Recordset, strNombre As String
                RS = oFun.pcfBuscarRS
                If RS Is Nothing Then Exit Sub
                If pstrOpcional <> Empty Then
                    RS.Filter = "(funIdDepto = " & Val(pstrOpcional) & ")"
                End If
                While Not RS.EOF
                    oFun.Nombre = pfCampo(RS, "funNombre")
                    oFun.APaterno = pfCampo(RS, "funApePat")
                    oFun.AMaterno = pfCampo(RS, "funApeMat")
                    pcboCombo.Items.Add(oFun.NombreFull)
                    VB6.SetItemData(pcboCombo, pcboCombo.Items.Count - 1, Val(pfCampo(RS, "funIdFuncionario")))
                    RS.MoveNext()
                End While
            Case eCatalogo.eiTipoActa
                pcboCombo.Items.Clear()
                pcboCombo.Items.Add("Entrega-Recepcion")
                ' These ids follow pEnumTipoActa: Entrega-Recepcion is 0 and Bienes Faltantes is
                ' 1.
                VB6.SetItemData(pcboCombo, pcboCombo.Items.Count - 1, 0)
                pcboCombo.Items.Add("Bienes Faltantes")
                VB6.SetItemData(pcboCombo, pcboCombo.Items.Count - 1, 1)
        End Select
    End Sub

    ''' <summary>
    ''' A numeric name such as "2" is used as a field ordinal, and any other name as a field name. A
    ''' null value returns "". Any error, including an unknown field, is swallowed and also returns
    ''' "". Non-null values keep their own type because the result is Object.
    ''' </summary>
    Public Function pfCampo(ByRef pRS As Recordset, ByRef pstrCampo As String) As Object
        pfCampo = ""
        Try
            If IsNumeric(pstrCampo) Then
                If IsDBNull(pRS.Fields(Val(pstrCampo)).Value) Then
                    pfCampo = ""
                Else
                    pfCampo = pRS.Fields(Val(pstrCampo)).Value
                End If
            Else

                If IsDBNull(pRS.Fields(pstrCampo).Value) Then
                    pfCampo = ""
                Else
                    pfCampo = pRS.Fields(pstrCampo).Value
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' DBNull becomes "". Other values pass through unchanged, trimmed only when pbolTrim is set.
    ''' Errors are swallowed and return "".
    ''' </summary>
    Public Function pfValidaStr(ByVal pstrValor As Object, Optional ByVal pbolTrim As Boolean = False) As Object
        pfValidaStr = ""
        Try
            pfValidaStr = IIf(IsDBNull(pstrValor), "", pstrValor)
            If pbolTrim Then pfValidaStr = Trim(pfValidaStr)
        Catch ex As Exception
        End Try
    End Function

    Public Function pfFechaSQL(ByVal pdteFecha As Date) As String
        ' The date is written as eight digits (year, month, day), a space, then 24-hour time, for
        ' example '20240305 14:07:09'. The surrounding spaces let the result be joined straight
        ' into SQL text.
        pfFechaSQL = " CONVERT(DATETIME,'" & Format(pdteFecha, "yyyyMMdd HH:mm:ss") & "',20) "
    End Function

    ''' <summary>pfFechaSQL for a sheet cell: an empty cell (Nothing or DBNull included) gives NULL.</summary>
    Public Function pfFechaSQLoNulo(ByVal valor As Object) As String
        If valor Is Nothing OrElse valor.ToString.Trim.Length = 0 Then Return "NULL"
        Return pfFechaSQL(CDate(valor.ToString.Trim))
    End Function

    ''' <summary>
    ''' The connection is returned closed, so callers must Open it. The catalog comes from pfRutaDB,
    ''' which reads the same DB setting as strDB. Only building the object is inside Try; on failure
    ''' a message is shown and Nothing is returned.
    ''' </summary>
    Public Function pfAbrirConexionEx() As SqlClient.SqlConnection
        Dim cn As SqlClient.SqlConnection, strServer As String, strDB As String, strUsr As String, strPwd As String, strProv As String
        Dim strRuta As String
        strProv = GetSetting(cstAplicacion, cstGeneral, cstDBProvider)
        strServer = GetSetting(cstAplicacion, cstGeneral, cstDBServer)
        strDB = GetSetting(cstAplicacion, cstGeneral, cstDBDB)
        strUsr = GetSetting(cstAplicacion, cstGeneral, cstDBUsuario)
        strPwd = GetSetting(cstAplicacion, cstGeneral, cstDBPassword)
        strRuta = pfRutaDB()
        pfAbrirConexionEx = Nothing
        Try
            pfAbrirConexionEx = New SqlClient.SqlConnection("Data Source=" & strServer & "; Initial Catalog=" & strRuta & ";User=" & strUsr & ";Password=" & strPwd)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' The first item whose item data equals the id is selected. If none matches, the current
    ''' selection is left as it is. Lists filled with the padded-text style have no item data to
    ''' match.
    ''' </summary>
    Public Sub pfSelectComboItem(ByVal pcboCombo As ComboBox, ByVal plngId As Long)
        Dim i As Long
        For i = 0 To pcboCombo.Items.Count - 1
            If VB6.GetItemData(pcboCombo, CInt(i)) = plngId Then
                pcboCombo.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Backspace (Chr(8)) is accepted so editing keys still work. Any rejected character returns
    ''' Chr(0).
    ''' </summary>
    Public Function pfSoloNumeros(ByVal pChar As Char, Optional ByVal pbolDecimales As Boolean = False) As Char
        Dim strComp As String = "1234567890" & Chr(8)
        pfSoloNumeros = Chr(0)
        If pbolDecimales Then strComp = strComp & "."
        If InStr(strComp, pChar, CompareMethod.Text) Then pfSoloNumeros = pChar
    End Function

    Public Function pfItemData(ByVal pcboCombo As ComboBox) As Long
        ' Returning Nothing from a Long function yields 0, so "no selection" looks the same as an
        ' item whose id is 0.
        If pcboCombo.SelectedItem Is Nothing Then Return Nothing
        Return VB6.GetItemData(pcboCombo, pcboCombo.SelectedIndex)
    End Function

    ''' <summary>
    ''' Nothing is opened when the record is missing. Type 0 uses the handover template and any
    ''' other type uses the status-change template. Both are taken from the Documentos folder under
    ''' the startup path. The filled document is not saved; it is left open for the user.
    ''' </summary>
    Public Sub pfImprimirActa(ByVal plngIdActa As Int64)
        Dim strResguardante As String, strRecibe As String, strTestigo1 As String, strTestigo2 As String
        Dim oRS As Recordset

        With New prjNegocios.cActas
            oRS = .pcfBuscarRS(plngIdActa)
            If oRS Is Nothing Then
                Exit Sub
            ElseIf oRS.EOF Then
                Exit Sub
            End If

            Dim oWord As New Word.Application
            Dim owDoc As Word.Document
            If pfCampo(oRS, "actTipo") = 0 Then
                owDoc = oWord.Documents.Add(Application.StartupPath & "\Documentos\ACTA ENTREGA RECEPCION.doc", False)
            Else
                owDoc = oWord.Documents.Add(Application.StartupPath & "\Documentos\ACTA Cambio de estado.doc", False)
            End If

            ' Name parts are joined with single spaces, so a missing part leaves a doubled or
            ' trailing space.
            strResguardante = pfCampo(oRS, "funNombre") & " " & pfCampo(oRS, "funApePat") & " " & pfCampo(oRS, "funApeMat")

            strRecibe = pfCampo(oRS, "funNombreRecibe") & " " & pfCampo(oRS, "funApePatRecibe") & " " & pfCampo(oRS, "funApeMatRecibe")

            strTestigo1 = pfCampo(oRS, "funNombreTestigo1") & " " & pfCampo(oRS, "funApePatTestigo1") & " " & pfCampo(oRS, "funApeMatTestigo1")

            strTestigo2 = pfCampo(oRS, "funNombreTestigo2") & " " & pfCampo(oRS, "funApePatTestigo2") & " " & pfCampo(oRS, "funApeMatTestigo2")

            Dim oRango As Object

            'Ubicación del folio
            oRango = owDoc.Content
            ' Each call replaces every occurrence of its placeholder in the whole content. A
            ' placeholder missing from the template is skipped, and one not listed here stays as
            ' literal text.
            oRango.Find.Execute(FindText:="<<folio>>", _
                                     ReplaceWith:=pfCampo(oRS, "actFolio"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación de la fecha1
            oRango.Find.Execute(FindText:="<<fecha1>>", _
                                     ReplaceWith:=Format(pfCampo(oRS, "actFecha"), "dd/MMM/yyyy"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación de la hora1
            oRango.Find.Execute(FindText:="<<hora1>>", _
                                     ReplaceWith:=Format(pfCampo(oRS, "actHora1"), "hh:mm tt"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación de la hora2
            oRango.Find.Execute(FindText:="<<hora2>>", _
                                     ReplaceWith:=Format(pfCampo(oRS, "actHora2"), "hh:mm tt"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del funcionario1
            oRango.Find.Execute(FindText:="<<funcionario1>>", _
                                     ReplaceWith:=strResguardante, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del funcionario2
            oRango.Find.Execute(FindText:="<<funcionario2>>", _
                                 ReplaceWith:=strRecibe, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del testigo1
            oRango.Find.Execute(FindText:="<<testigo1>>", _
                                 ReplaceWith:=strTestigo1, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del testigo2
            oRango.Find.Execute(FindText:="<<testigo2>>", _
                                 ReplaceWith:=strTestigo2, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del cargo1
            oRango.Find.Execute(FindText:="<<cargo1>>", _
                                    ReplaceWith:=pfCampo(oRS, "actCargo1"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del cargo2
            oRango.Find.Execute(FindText:="<<cargo2>>", _
                                     ReplaceWith:=pfCampo(oRS, "actCargo2"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del cargo3
            oRango.Find.Execute(FindText:="<<cargo3>>", _
                                     ReplaceWith:=pfCampo(oRS, "actCargo3"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación del cargo4
            oRango.Find.Execute(FindText:="<<cargo4>>", _
                                     ReplaceWith:=pfCampo(oRS, "actCargo4"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación de la declaración1
            oRango.Find.Execute(FindText:="<<declaracion1>>", _
                                     ReplaceWith:=pfCampo(oRS, "actDeclaracion1"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación de la declaración2
            oRango.Find.Execute(FindText:="<<declaracion2>>", _
                                     ReplaceWith:=pfCampo(oRS, "actDeclaracion2"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            'Ubicación de la declaración3
            oRango.Find.Execute(FindText:="<<declaracion3>>", _
                                   ReplaceWith:=pfCampo(oRS, "actDeclaracion3"), Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            ' Word is shown only after every replacement, so the user sees the finished document.
            oWord.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Single quotes are removed, not doubled, so "O'Neil" becomes "ONeil".
    ''' </summary>
    Public Function pfVerifStr(ByVal pstrCadena As String) As String
        pfVerifStr = Replace(pstrCadena, "'", "")
    End Function

    ''' <summary>
    ''' MAX returns a single row, so only the first row is read. On an empty table MAX is NULL, and
    ''' the assignment to Long fails. That failure and any other error return 0, the same value as
    ''' an empty table.
    ''' </summary>
    Public Function pfLastReg(ByVal pstrTabla As String, ByVal pstrField As String) As Long
        Dim strSQL As String, oCn As SqlClient.SqlConnection, oAdp As SqlClient.SqlDataAdapter, oDS As DataSet
        Dim i As Integer, lngLastReg As Long
        Dim oCmd As New SqlClient.SqlCommand
        Try
            strSQL = "SELECT MAX(" & pstrField & ") AS LastReg FROM " & pstrTabla

            oCn = pfAbrirConexionEx()
            oCn.Open()
            oAdp = New SqlClient.SqlDataAdapter(strSQL, oCn)
            oDS = New DataSet
            oAdp.Fill(oDS, "Bien")

            For i = 0 To oDS.Tables(0).Rows.Count - 1
                lngLastReg = oDS.Tables(0).Rows(i).Item("LastReg")
                Exit For
            Next

            pfLastReg = lngLastReg
        Catch ex As Exception
            pfLastReg = Nothing
        Finally
            If oCn IsNot Nothing Then oCn.Close()
        End Try
    End Function

    ''' <summary>
    ''' A passed command keeps its own connection and settings, but its CommandText is overwritten.
    ''' The result is the affected-row count. Errors are not caught and reach the caller.
    ''' </summary>
    Public Function pfExecQuery(ByVal pstrQuery As String, Optional ByVal pCmd As SqlClient.SqlCommand = Nothing) As Integer
        Dim strSQL As String = pstrQuery, oCmd As New SqlClient.SqlCommand, oCn As SqlClient.SqlConnection
        If pCmd Is Nothing Then
            oCn = pfAbrirConexionEx()
            oCn.Open()
            oCmd.Connection = oCn
            oCmd.CommandType = CommandType.Text
        Else
            oCmd = pCmd
        End If
        oCmd.CommandText = strSQL
        Try
            pfExecQuery = oCmd.ExecuteNonQuery
        Finally
            If pCmd Is Nothing Then oCmd.Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' A passed connection is used as given. Only the fill is inside Try: a failed query returns
    ''' Nothing, while a failure to open a new connection reaches the caller. The result table is
    ''' always named "Bien".
    ''' </summary>
    Public Function pfExecQuerySelect(ByVal pstrQuery As String, Optional ByVal poCon As SqlClient.SqlConnection = Nothing) As DataSet
        Dim oCon As SqlClient.SqlConnection = poCon
        If poCon Is Nothing Then
            oCon = pfAbrirConexionEx()
            oCon.Open()
        End If
        Dim oAdp As SqlClient.SqlDataAdapter, oDS As DataSet
        Try
            oAdp = New SqlClient.SqlDataAdapter(pstrQuery, oCon)
            oDS = New DataSet
            oAdp.Fill(oDS, "Bien")
            pfExecQuerySelect = oDS
        Catch ex As Exception
            pfExecQuerySelect = Nothing
        Finally
            If poCon Is Nothing Then oCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' The trimmed column is aliased back to its own name so it can be read by that name below. The
    ''' list is cleared only after the query succeeds, so on a failure the old items stay.
    ''' </summary>
    Public Sub lfCargarCatalogo(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldName As String, ByVal pstrSourceTblName As String)
        Dim strSQL As String, i As Integer, oCn As SqlClient.SqlConnection, oAdp As SqlClient.SqlDataAdapter, oDS As DataSet
        strSQL = "SELECT " & _
                " LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & ""

        strSQL = strSQL & " FROM " & pstrSourceTblName & ""
        strSQL = strSQL & " ORDER BY " & pstrSourceFldName & " ASC"

        oCn = pfAbrirConexionEx()
        oCn.Open()
        oAdp = New SqlClient.SqlDataAdapter(strSQL, oCn)
        oDS = New DataSet
        oAdp.Fill(oDS, "Bien")
        oCn.Close()
        pcboCombo.Items.Clear()
        For i = 0 To oDS.Tables(0).Rows.Count - 1
            pcboCombo.Items.Add(oDS.Tables(0).Rows(i).Item(pstrSourceFldName))
        Next
    End Sub

    Public Sub lfCargarCatalogoConId(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldName As String, ByVal pstrSourceFldId As String, ByVal pstrSourceTblName As String)

        Dim strSQL As String, i As Integer, oCn As SqlClient.SqlConnection, oAdp As SqlClient.SqlDataAdapter, oDS As DataSet
        Dim n As Integer
        Dim oCmd As New SqlClient.SqlCommand
        strSQL = "SELECT " & _
                " LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & ""
        strSQL = strSQL & ", " & pstrSourceFldId & " "
        strSQL = strSQL & " FROM " & pstrSourceTblName & ""
        strSQL = strSQL & " ORDER BY " & pstrSourceFldName & " ASC"
        oCn = pfAbrirConexionEx()
        oCn.Open()
        oAdp = New SqlClient.SqlDataAdapter(strSQL, oCn)
        oDS = New DataSet
        oAdp.Fill(oDS, "Bien")
        oCn.Close()
        pcboCombo.Items.Clear()
        For i = 0 To oDS.Tables(0).Rows.Count - 1
            ' The index returned by Add is used instead of Count - 1, so item data lands on the
            ' right entry even if the combo is sorted.
            n = pcboCombo.Items.Add(oDS.Tables(0).Rows(i).Item(pstrSourceFldName))
            VB6.SetItemData(pcboCombo, n, oDS.Tables(0).Rows(i).Item(pstrSourceFldId))
        Next

    End Sub

    ''' <summary>
    ''' True shows the listing-template message and False the handover-format message. Both then
    ''' open the settings form at the top-left of the main MDI window, on its TabPage3.
    ''' </summary>
    Public Sub lfPlantillaNoEncontrada(ByVal pbolMsgPlantilla As Boolean, ByVal ptxtCaption As String)
        Dim oFm As frmConfigDB
        If pbolMsgPlantilla Then
            MsgBox("No ha indicado la plantilla que se usará para exportar el listado o la plantilla indicada no es válida.", MsgBoxStyle.Exclamation, ptxtCaption)
        Else
            MsgBox("No ha indicado el formato de Entrega Recepcion que se usará o el archivo indicado no es válido.", MsgBoxStyle.Exclamation, ptxtCaption)
        End If
        oFm = frmConfigDB
        oFm.MdiParent = frmPrincipalEx
        oFm.Location = New Point(0, 0)
        oFm.StartPosition = FormStartPosition.Manual
        oFm.TabControl1.SelectedTab = oFm.TabPage3
        oFm.Show()
        oFm = Nothing
    End Sub

#Region "Consultas"
    ''' <summary>
    ''' Runs a statement on the program's connection (AccesoBD) and returns what it selects. The
    ''' values go in as @p0, @p1, ... in the order given. Errors reach the caller.
    ''' </summary>
    Public Function lfTabla(ByVal pstrSQL As String, ByVal ParamArray pValores() As Object) As DataTable
        Dim oTabla As New DataTable
        Using oCn As SqlConnection = New AccesoBD().CadenaSQL, oAdp As New SqlDataAdapter(pstrSQL, oCn)
            For i As Integer = 0 To pValores.Length - 1
                oAdp.SelectCommand.Parameters.AddWithValue("@p" & i, pValores(i))
            Next
            oAdp.Fill(oTabla)
        End Using
        Return oTabla
    End Function

    ''' <summary>
    ''' The first pintColumnas columns of each row, trimmed, joined by pstrSepColumna; rows joined
    ''' by pstrSepFila. Only the first row unless pbolTodas. No rows give "".
    ''' </summary>
    Private Function lfUnir(ByVal pstrSQL As String, ByVal pintColumnas As Integer, ByVal pstrSepColumna As String, ByVal pstrSepFila As String, ByVal pbolTodas As Boolean, ByVal ParamArray pValores() As Object) As String
        Dim oTabla As DataTable = lfTabla(pstrSQL, pValores)
        Dim colFilas As New List(Of String)
        For Each oFila As DataRow In oTabla.Rows
            Dim colValores As New List(Of String)
            For i As Integer = 0 To Math.Min(pintColumnas, oTabla.Columns.Count) - 1
                colValores.Add(oFila(i).ToString.Trim)
            Next
            colFilas.Add(String.Join(pstrSepColumna, colValores))
            If Not pbolTodas Then Exit For
        Next
        Return String.Join(pstrSepFila, colFilas)
    End Function

    ''' <summary>
    ''' The named field of the first row, "" when it is null. "-1" when no row comes back or the
    ''' query fails, which callers test for.
    ''' </summary>
    Public Function getdato(ByVal pstrSQL As String, ByVal pstrCampo As String, ByVal ParamArray pValores() As Object) As String
        Return lfPrimerDato(pstrSQL, pstrCampo, "-1", pValores)
    End Function

    Public Function getdato2(ByVal pstrSQL As String, ByVal pstrCampo As String, ByVal ParamArray pValores() As Object) As String
        Return lfGetDato(pstrSQL, pstrCampo, pValores)
    End Function

    ''' <summary>
    ''' The named field of the first row; "" when there is no row, the value is null or the query
    ''' fails (as getdatos and lfGetColumn).
    ''' </summary>
    Public Function lfGetDato(ByVal pstrSQL As String, ByVal pstrCampo As String, ByVal ParamArray pValores() As Object) As String
        Return lfPrimerDato(pstrSQL, pstrCampo, "", pValores)
    End Function

    ''' <summary>The named field of the first row (a null reads ""); pstrSinDato when there is no row or the query fails.</summary>
    Private Function lfPrimerDato(ByVal pstrSQL As String, ByVal pstrCampo As String, ByVal pstrSinDato As String, ByVal ParamArray pValores() As Object) As String
        Try
            Dim oTabla As DataTable = lfTabla(pstrSQL, pValores)
            If oTabla.Rows.Count = 0 Then Return pstrSinDato
            Return oTabla.Rows(0)(pstrCampo).ToString
        Catch ex As Exception
            Return pstrSinDato
        End Try
    End Function

    ''' <summary>
    ''' The first pintColumnas fields of the first row joined by "@"; "" when there is no row or the
    ''' query fails.
    ''' </summary>
    Public Function getdatos(ByVal pstrSQL As String, ByVal pintColumnas As Integer, ByVal ParamArray pValores() As Object) As String
        Try
            Return lfUnir(pstrSQL, pintColumnas, "@", "", False, pValores)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' As getdatos, with the fields joined by "|".
    ''' </summary>
    Public Function getdatos2(ByVal pstrSQL As String, ByVal pintColumnas As Integer) As String
        Try
            Return lfUnir(pstrSQL, pintColumnas, "|", "", False)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function getdatosmail(ByVal pstrSQL As String, ByVal pintColumnas As Integer) As String
        Return getdatos2(pstrSQL, pintColumnas)
    End Function

    ''' <summary>
    ''' The first column of every row joined by "\", e.g. "AB1\CD2"; "" when the query fails (the imports' row
    ''' counts call it with no query).
    ''' </summary>
    Public Function lfGetColumn(ByVal pstrSQL As String) As String
        Try
            Return lfUnir(pstrSQL, 1, "", "\", True)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Every row as its first pintColumnas fields joined by "@"; rows joined by "\".
    ''' </summary>
    Public Function lfGetColumns(ByVal pstrSQL As String, ByVal pintColumnas As Integer) As String
        Return lfUnir(pstrSQL, pintColumnas, "@", "\", True)
    End Function

    ''' <summary>
    ''' Every row as its first pintColumnas fields joined by "|"; rows joined by "\".
    ''' </summary>
    Public Function lfGetColumnsMail(ByVal pstrSQL As String, ByVal pintColumnas As Integer) As String
        Return lfUnir(pstrSQL, pintColumnas, "|", "\", True)
    End Function

    Public Function getDataset(ByVal pstrSQL As String) As DataSet
        Dim oDS As New DataSet
        oDS.Tables.Add(lfTabla(pstrSQL))
        Return oDS
    End Function

    ''' <summary>
    ''' The day alone, as a SQL date literal, for comparing with CONVERT(DATE, ...) columns.
    ''' </summary>
    Public Function FechaSQL(ByVal pdteFecha As Date) As String
        Return " CONVERT(DATE,'" & Format(pdteFecha, "yyyyMMdd") & "') "
    End Function

    ''' <summary>
    ''' The first second of the day, for ranges over datetime columns.
    ''' </summary>
    Public Function FechaSQLinicio(ByVal pdteFecha As Date) As String
        Return pfFechaSQL(pdteFecha.Date)
    End Function

    ''' <summary>
    ''' The last second of the day, for ranges over datetime columns.
    ''' </summary>
    Public Function FechaSQLfin(ByVal pdteFecha As Date) As String
        Return pfFechaSQL(pdteFecha.Date.AddDays(1).AddSeconds(-1))
    End Function

    ''' <summary>
    ''' The next movement folio: the highest in tblES plus one.
    ''' </summary>
    Public Function getfolio() As Long
        Return CLng(Val(lfGetDato("SELECT MAX(Folio) AS dato FROM tblES", "dato"))) + 1
    End Function
#End Region

#Region "Catalogos en listas"
    ''' <summary>
    ''' Binds the combo to the query, showing pstrNombre and keeping pstrId as SelectedValue. A
    ''' sorted combo can't be bound, so its order is kept by sorting the rows instead.
    ''' </summary>
    Private Sub lfLlenarCombo(ByVal pcboCombo As ComboBox, ByVal pstrId As String, ByVal pstrNombre As String, ByVal pstrSQL As String, ByVal ParamArray pValores() As Object)
        Dim oTabla As DataTable = lfTabla(pstrSQL, pValores)
        If pcboCombo.Sorted Then
            pcboCombo.Sorted = False
            oTabla.DefaultView.Sort = pstrNombre
        End If
        pcboCombo.DisplayMember = pstrNombre
        pcboCombo.ValueMember = pstrId
        pcboCombo.DataSource = oTabla.DefaultView
    End Sub

    Public Sub lfCargarCatalogoID(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldId As String, ByVal pstrSourceFldName As String, ByVal pstrSourceTblName As String)
        lfLlenarCombo(pcboCombo, pstrSourceFldId, pstrSourceFldName, "SELECT " & pstrSourceFldId & ", LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & " FROM " & pstrSourceTblName & " ORDER BY " & pstrSourceFldName)
    End Sub

    Public Sub lfCargarCatalogoID2(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldId As String, ByVal pstrSourceFldName As String, ByVal pstrConsulta As String)
        lfLlenarCombo(pcboCombo, pstrSourceFldId, pstrSourceFldName, pstrConsulta)
    End Sub

    Public Sub lfCargarCatalogoID3(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldId As String, ByVal pstrSourceFldName As String, ByVal pstrConsulta As String)
        lfLlenarCombo(pcboCombo, pstrSourceFldId, pstrSourceFldName, pstrConsulta)
    End Sub

    Public Sub lfCargarCatalogoIDConsulta(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldId As String, ByVal pstrSourceFldName As String, ByVal pstrConsulta As String, ByVal ParamArray pValores() As Object)
        lfLlenarCombo(pcboCombo, pstrSourceFldId, pstrSourceFldName, pstrConsulta, pValores)
    End Sub

    ''' <summary>
    ''' Fills the list with the named field of every row the query returns.
    ''' </summary>
    Public Sub lfCargarCatalogoCon(ByVal pcboCombo As ComboBox, ByVal pstrConsulta As String, ByVal pstrSourceFldName As String)
        Dim oTabla As DataTable = lfTabla(pstrConsulta)
        pcboCombo.BeginUpdate()
        pcboCombo.Items.Clear()
        For Each oFila As DataRow In oTabla.Rows
            pcboCombo.Items.Add(oFila(pstrSourceFldName).ToString)
        Next
        pcboCombo.EndUpdate()
    End Sub

    Public Sub lfCargarCatalogoFast(ByVal pcboCombo As ComboBox, ByVal pstrSourceFldName As String, ByVal pstrSourceTblName As String)
        lfCargarCatalogoCon(pcboCombo, "SELECT LTrim(RTrim(" & pstrSourceFldName & ")) AS " & pstrSourceFldName & " FROM " & pstrSourceTblName & " ORDER BY " & pstrSourceFldName, pstrSourceFldName)
    End Sub

    ''' <summary>
    ''' The cells show and hold the name: frmUsuariosEx looks the chosen profile up by its name.
    ''' </summary>
    Public Sub lfCargarCatalogoConIdgrid(ByVal pdgcColumna As DataGridViewComboBoxColumn, ByVal pstrSourceFldName As String, ByVal pstrSourceFldId As String, ByVal pstrSourceTblName As String)
        pdgcColumna.DisplayMember = pstrSourceFldName
        pdgcColumna.ValueMember = pstrSourceFldName
        pdgcColumna.DataSource = lfTabla("SELECT " & pstrSourceFldName & ", " & pstrSourceFldId & " FROM " & pstrSourceTblName & " ORDER BY " & pstrSourceFldName)
    End Sub
#End Region

#Region "Usuarios y permisos"
    ''' <summary>
    ''' True when the permission number is one of the "/"-separated numbers of the profile, e.g.
    ''' "1/106/108" holds 106.
    ''' </summary>
    Public Function lfTienePermisos(ByVal pstrPermisos As String, ByVal pintPermiso As Integer) As Boolean
        For Each strPermiso As String In Split(pstrPermisos, "/")
            If Val(strPermiso) = pintPermiso Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Applies the signed-in user's profile (frmPrincipalEx.lblPermisos) to the items whose Tag
    ''' holds a permission number. The main window's items are switched on or off; on the other
    ''' open windows an item without the permission is switched off, the rest left as the window
    ''' set them.
    ''' </summary>
    Public Sub lfVerificarPermisos(ByVal pCatalogo As pEnumCatPermisos)
        If pCatalogo = pEnumCatPermisos.ecpPrincipal Then
            lfPermisosControles(frmPrincipalEx.Controls, True)
        Else
            For Each oForma As Form In Application.OpenForms
                If oForma IsNot frmPrincipalEx Then lfPermisosControles(oForma.Controls, False)
            Next
        End If
    End Sub

    Private Sub lfPermisosControles(ByVal pControles As Control.ControlCollection, ByVal pbolHabilitar As Boolean)
        For Each oControl As Control In pControles
            If TypeOf oControl Is ToolStrip Then lfPermisosItems(CType(oControl, ToolStrip).Items, pbolHabilitar)
            lfPermisosControles(oControl.Controls, pbolHabilitar)
        Next
    End Sub

    Private Sub lfPermisosItems(ByVal pItems As ToolStripItemCollection, ByVal pbolHabilitar As Boolean)
        For Each oItem As ToolStripItem In pItems
            If Val(oItem.Tag) > 0 Then
                Dim bolPermiso As Boolean = lfTienePermisos(frmPrincipalEx.lblPermisos.Text, CInt(Val(oItem.Tag)))
                If pbolHabilitar OrElse Not bolPermiso Then oItem.Enabled = bolPermiso
            End If
            If TypeOf oItem Is ToolStripDropDownItem Then lfPermisosItems(CType(oItem, ToolStripDropDownItem).DropDownItems, pbolHabilitar)
        Next
    End Sub

    ''' <summary>
    ''' The employee id (usuIdFunc) of the user name in the business unit selected at login; "" when
    ''' there is none.
    ''' </summary>
    Public Function lfidUser(ByVal pstrUsuario As String) As String
        Dim oTabla As DataTable = lfTabla("SELECT usuIdFunc FROM tblUsuarios WHERE usuNombre = @p0 AND idUnidadNegocio = @p1", pstrUsuario, GetSetting(cstAplicacion, cstGeneral, "idUnidadNegocio", ""))
        Return If(oTabla.Rows.Count = 0, "", oTabla.Rows(0)(0).ToString)
    End Function

    ''' <summary>
    ''' The employee id (usuIdFunc) of the user name in any business unit; "" when there is none.
    ''' </summary>
    Public Function lfidUserNO(ByVal pstrUsuario As String) As String
        Dim oTabla As DataTable = lfTabla("SELECT usuIdFunc FROM tblUsuarios WHERE usuNombre = @p0", pstrUsuario)
        Return If(oTabla.Rows.Count = 0, "", oTabla.Rows(0)(0).ToString)
    End Function
#End Region

#Region "Registro"
    ''' <summary>
    ''' Mode 1 encrypts the text with AES under a key derived from pstrClave and returns hex (IV,
    ''' cipher text and an HMAC tag). Mode 2 reverses it, giving "" for text that was not produced
    ''' with the same key.
    ''' </summary>
    Public Function EncrypString(ByVal pstrTexto As String, ByVal pstrClave As String, ByVal pintModo As Integer) As String
        Dim arrClave() As Byte = Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(pstrClave))
        Using oAes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create(), oMac As New Security.Cryptography.HMACSHA256(arrClave)
            oAes.Key = arrClave
            If pintModo = 1 Then
                Dim arrTexto() As Byte = Text.Encoding.UTF8.GetBytes(pstrTexto)
                Dim arrDatos() As Byte = oAes.IV.Concat(oAes.CreateEncryptor().TransformFinalBlock(arrTexto, 0, arrTexto.Length)).ToArray
                Return BitConverter.ToString(arrDatos.Concat(oMac.ComputeHash(arrDatos).Take(8)).ToArray).Replace("-", "")
            ElseIf pintModo = 2 Then
                Try
                    Dim arrDatos() As Byte = Enumerable.Range(0, Len(pstrTexto) \ 2).Select(Function(i) Convert.ToByte(pstrTexto.Substring(i * 2, 2), 16)).ToArray
                    If arrDatos.Length < 40 OrElse Not oMac.ComputeHash(arrDatos, 0, arrDatos.Length - 8).Take(8).SequenceEqual(arrDatos.Skip(arrDatos.Length - 8)) Then Return ""
                    oAes.IV = arrDatos.Take(16).ToArray
                    Return Text.Encoding.UTF8.GetString(oAes.CreateDecryptor().TransformFinalBlock(arrDatos, 16, arrDatos.Length - 24))
                Catch ex As Exception
                    Return ""
                End Try
            End If
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' True only when registration went through frmRegistro: a licence type in NoActivos, the
    ''' Registro setting on and Win_Sys.dll in the program folder.
    ''' </summary>
    Public Function verRegistro() As Boolean
        Select Case Mid(GetSetting(cstAplicacion, cstGeneral, "NoActivos", ""), 1, 5)
            Case "AF350", "AF600", "AFI1K", "AFI5K", "AF10K", "AF20K", "AF40K", "ACFIN"
                Return CBool(GetSetting(cstAplicacion, cstGeneral, "Registro", "False")) AndAlso IO.File.Exists(Application.StartupPath & "\Win_Sys.dll")
        End Select
        Return False
    End Function
#End Region

#Region "Rutas"
    ''' <summary>
    ''' The program's working folder: tmp under the data folder (setting RutaDatos), ending in "\".
    ''' </summary>
    Public Function lfRutaInventarios() As String
        Return GetSetting(cstAplicacion, cstGeneral, "RutaDatos", "@") & "\tmp\"
    End Function

    ''' <summary>
    ''' The folder where receipts are saved: Resguardos under the data folder, ending in "\".
    ''' </summary>
    Public Function lfRutaResguardos() As String
        Return GetSetting(cstAplicacion, cstGeneral, "RutaDatos", "@") & "\Resguardos\"
    End Function

    ''' <summary>
    ''' The folder of the readers' .wav sounds: Sonidos under the data folder, ending in "\".
    ''' </summary>
    Public Function lfRutaSonidos() As String
        Return GetSetting(cstAplicacion, cstGeneral, "RutaDatos", "@") & "\Sonidos\"
    End Function

    ''' <summary>
    ''' The handheld's database path, as set in the configuration (setting CarpetaHandHeld).
    ''' </summary>
    Public ReadOnly Property strRutahh() As String
        Get
            Return GetSetting(cstAplicacion, cstGeneral, "CarpetaHandHeld", "")
        End Get
    End Property

    ''' <summary>
    ''' The handheld folder that holds strRutahh; frmPrincipalEx sets it before synchronising.
    ''' </summary>
    Public strRutahh2 As String = ""

    ''' <summary>
    ''' Hands TORTEBEX.TXT from the program folder to the handheld folder (setting Ruta1).
    ''' </summary>
    Public Sub ClientCode()
        IO.File.Copy(Application.StartupPath & "\TORTEBEX.TXT", GetSetting(cstAplicacion, cstGeneral, "Ruta1", "") & "\TORTEBEX.TXT", True)
    End Sub

    ''' <summary>
    ''' Opens the document with the program the system associates with it; with no document, the
    ''' folder where the exit documents are written.
    ''' </summary>
    Public Sub exportardocumento(ByVal pstrDocumento As String)
        Process.Start(If(pstrDocumento = "", "C:\ControlActivos\Folios\", pstrDocumento))
    End Sub
#End Region

#Region "Correo"
    ''' <summary>
    ''' Sends an HTML mail through System.Net.Mail. Server, port, login and default sender are the
    ''' ones saved by frmConfiguraMail, read on each send; the program's .config
    ''' (system.net/mailSettings) gives those not saved. Addresses in pstrPara are separated by ","
    ''' or ";".
    ''' </summary>
    Private Sub lfEnviarCorreo(ByVal pstrAsunto As String, ByVal pstrPara As String, ByVal pstrCuerpo As String, ByVal pstrDe As String, ByVal pstrNombre As String)
        Using oCorreo As New Net.Mail.MailMessage, oSmtp As New Net.Mail.SmtpClient
            oSmtp.Host = GetSetting(cstAplicacion, cstGeneral, "SmtpServidor", oSmtp.Host)
            oSmtp.Port = CInt(GetSetting(cstAplicacion, cstGeneral, "SmtpPuerto", oSmtp.Port.ToString))
            oSmtp.EnableSsl = CBool(GetSetting(cstAplicacion, cstGeneral, "SmtpSSL", oSmtp.EnableSsl.ToString))
            If GetSetting(cstAplicacion, cstGeneral, "SmtpUsuario", "") <> "" Then oSmtp.Credentials = New Net.NetworkCredential(GetSetting(cstAplicacion, cstGeneral, "SmtpUsuario", ""), GetSetting(cstAplicacion, cstGeneral, "SmtpPass", ""))
            If pstrDe = "" Then pstrDe = GetSetting(cstAplicacion, cstGeneral, "SmtpRemitente", "")
            If pstrDe <> "" Then oCorreo.From = New Net.Mail.MailAddress(pstrDe, pstrNombre)
            For Each strPara As String In pstrPara.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                If strPara.Trim <> "" Then oCorreo.To.Add(strPara.Trim)
            Next
            oCorreo.Subject = pstrAsunto
            oCorreo.Body = pstrCuerpo
            oCorreo.IsBodyHtml = True
            oCorreo.SubjectEncoding = Text.Encoding.UTF8
            oCorreo.BodyEncoding = Text.Encoding.UTF8
            oSmtp.Send(oCorreo)
        End Using
    End Sub

    Private Function lfCuerpoCorreo(ByVal pstrSaludo As String, ByVal pstrMensaje As String, ByVal pstrTabla As String, ByVal pstrComentarios As String, ByVal pstrNombre As String, ByVal pstrPuesto As String) As String
        Return "<p>" & pstrSaludo & "</p><p>" & pstrMensaje & "</p>" & pstrTabla & "<p>" & pstrComentarios & "</p><p>" & pstrNombre & "<br>" & pstrPuesto & "</p>"
    End Function

    ''' <summary>
    ''' Keeps a copy of the mail in tblcorreos, from where frmReenviomail sends it again.
    ''' </summary>
    Private Sub lfGuardarCorreo(ByVal ParamArray pValores() As Object)
        lfTabla("INSERT INTO tblcorreos (asunto, paras, saludo, mensaje, de, nombre, puesto, tabla, comentarios, fecha) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, GETDATE())", pValores)
    End Sub

    ''' <summary>
    ''' Sends the mail and keeps it in tblcorreos. False when it could not be sent; the reason goes
    ''' to the error log.
    ''' </summary>
    Public Function enviacorreocodere(ByVal asunto As String, ByVal para As String, ByVal saludo As String, ByVal mensaje As String, ByVal de As String, ByVal nombre As String, ByVal puesto As String, ByVal tabla As String, ByVal comentarios As String) As Boolean
        Try
            enviacorreocodere2(asunto, para, saludo, mensaje, de, nombre, puesto, tabla, comentarios)
            lfGuardarCorreo(asunto, para, saludo, mensaje, de, nombre, puesto, tabla, comentarios)
            Return True
        Catch ex As Exception
            Call New AccesoBD().ErrorLog(ex.Message, "enviacorreocodere")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the mail as given, without keeping a copy (frmReenviomail resends kept mails with it).
    ''' Errors reach the caller.
    ''' </summary>
    Public Sub enviacorreocodere2(ByVal asunto As String, ByVal para As String, ByVal saludo As String, ByVal mensaje As String, ByVal de As String, ByVal nombre As String, ByVal puesto As String, ByVal tabla As String, ByVal comentarios As String)
        lfEnviarCorreo(asunto, para, lfCuerpoCorreo(saludo, mensaje, tabla, comentarios, nombre, puesto), de, nombre)
    End Sub

    Public Function enviacorreocodereact(ByVal asunto As String, ByVal para As String, ByVal saludo As String, ByVal mensaje As String, ByVal de As String, ByVal nombre As String, ByVal puesto As String, ByVal tabla As String, ByVal comentarios As String) As Boolean
        Return enviacorreocodere(asunto, para, saludo, mensaje, de, nombre, puesto, tabla, comentarios)
    End Function

    ''' <summary>
    ''' As enviacorreocodere with a header above the greeting and a footer below the table. Errors
    ''' reach the caller.
    ''' </summary>
    Public Sub enviacorreocoderesala(ByVal asunto As String, ByVal para As String, ByVal saludo As String, ByVal mensaje As String, ByVal de As String, ByVal nombre As String, ByVal puesto As String, ByVal tabla As String, ByVal encabezado As String, ByVal pie As String)
        enviacorreocodere2(asunto, para, encabezado & saludo, mensaje, de, nombre, puesto, tabla, pie)
        lfGuardarCorreo(asunto, para, encabezado & saludo, mensaje, de, nombre, puesto, tabla, pie)
    End Sub

    ''' <summary>
    ''' Reader alert: mails the message about the tag to the address in setting To. A failure goes
    ''' to the error log so the reading goes on.
    ''' </summary>
    Public Sub ConfigMailMessage(ByVal pstrMensaje As String, ByVal pstrTag As String)
        Try
            lfEnviarCorreo("Alerta de salida: " & pstrTag, GetSetting(cstAplicacion, cstGeneral, "To", ""), pstrMensaje, "", "")
        Catch ex As Exception
            Call New AccesoBD().ErrorLog(ex.Message, "ConfigMailMessage")
        End Try
    End Sub
#End Region

#Region "Lectores RFID"
    ''' <summary>
    ''' CRC of the reader frames over a hex string, two digits per byte (a last odd digit is a byte
    ''' of its own): register FFFF, polynomial 1021, most significant bit first, result inverted, as
    ''' four hex digits. A frame with its own CRC bytes passes when this gives "FFFF".
    ''' </summary>
    Public Function CRC_16(ByVal CRC_String As String) As String
        Dim lngCrc As Long = &HFFFF
        For i As Integer = 1 To Len(CRC_String) Step 2
            lngCrc = lngCrc Xor (CLng(Val("&H" & Mid(CRC_String, i, 2))) << 8)
            For j As Integer = 1 To 8
                lngCrc = If((lngCrc And &H8000) <> 0, (lngCrc << 1) Xor &H1021, lngCrc << 1) And &HFFFF
            Next
        Next
        Return Hex(lngCrc Xor &HFFFF).PadLeft(4, "0"c)
    End Function

    ''' <summary>
    ''' Rebuilds the data of a frame whose first character is its length and whose data, from offset
    ''' 3, sits one bit off: each byte shifted left once takes the top bit of the next. The last two
    ''' rebuilt bytes are left out.
    ''' </summary>
    Public Function ShiftData(ByVal pstrByte As String) As String
        ShiftData = ""
        If pstrByte = "" Then Exit Function
        For i As Integer = 3 To Asc(pstrByte(0)) - 4
            ShiftData &= Chr(((Asc(pstrByte(i)) * 2) And &HFF) + If(Asc(pstrByte(i + 1)) >= &H80, 1, 0))
        Next
    End Function

    ''' <summary>
    ''' Each pair of hex digits becomes one character, e.g. "4142" gives "AB".
    ''' </summary>
    Public Function gfHex2ASCII(ByVal pstrHex As String) As String
        gfHex2ASCII = ""
        For i As Integer = 1 To Len(pstrHex) Step 2
            gfHex2ASCII &= Chr(CInt("&H" & Mid(pstrHex, i, 2)))
        Next
    End Function

    ''' <summary>
    ''' Each character becomes two hex digits followed by pCharSep, e.g. "+" gives "2B".
    ''' </summary>
    Public Function gfASCII2Hex(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        gfASCII2Hex = ""
        For i As Integer = 1 To Len(pstrASCII)
            gfASCII2Hex &= Right("0" & Hex(Asc(Mid(pstrASCII, i, 1))), 2) & pCharSep
        Next
    End Function

    ''' <summary>
    ''' Two hex digits per byte, e.g. "0A1F" gives {&amp;H0A, &amp;H1F}.
    ''' </summary>
    Public Function gfHex2ByteArray(ByVal pstrHexString As String) As Byte()
        Dim arrBytes((Len(pstrHexString) + 1) \ 2 - 1) As Byte
        For i As Integer = 0 To arrBytes.Length - 1
            arrBytes(i) = CByte(CInt("&H" & Mid(pstrHexString, i * 2 + 1, 2)))
        Next
        Return arrBytes
    End Function
#End Region

    ''' <summary>The control's background image is taken off and disposed, so its file is no longer held.</summary>
    Public Sub lfLiberarImagen(ByVal pControl As Control)
        Dim img As System.Drawing.Image = pControl.BackgroundImage
        pControl.BackgroundImage = Nothing
        If img IsNot Nothing Then img.Dispose()
    End Sub

    ''' <summary>The text with [, ], * and % each put in brackets, so a LIKE filter of a DataView takes them as themselves.</summary>
    Public Function lfEscaparLike(ByVal pstrTexto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In pstrTexto
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

End Module
