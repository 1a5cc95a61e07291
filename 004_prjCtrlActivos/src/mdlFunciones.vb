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
                RS.Filter = "funActivo = 'TRUE'"
                If RS Is Nothing Then Exit Sub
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
        pfExecQuery = oCmd.ExecuteNonQuery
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

End Module
