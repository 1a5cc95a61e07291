' Loads the pending custody records into a grid when the form opens, one row per record, and joins
' each record to its official, department and area. On load the columns and headers are set up
' first. The loader then reads four recordsets from business classes and walks the custody
' records. For each record it narrows the other three recordsets with ADO filters, following a
' chain from official to department to area. Hidden zero-width columns hold the ids next to the
' visible descriptions, the last column holds a marker cell in a symbol font, and the cancel
' button only closes the form.
Option Strict Off
Option Explicit On


Friend Class frmResguardosPorRecibir
    Inherits System.Windows.Forms.Form

    Private Sub frmResguardosPorRecibir_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Order matters here: the loader only resets Rows and relies on the nine columns and the
        ' header row set up by this call.
        plDimensionarGrid()
        plCargarGrid()
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'SUBRUTINA QUE DIMENSIONA EL GRID
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub plDimensionarGrid()
        'DIMENSIONA EL GRID
        grdGrid.Cols = 9
        ' Row 0 stays as the fixed header row, and data rows are appended after it.
        grdGrid.Rows = 1
        'FIJAR COLUMNA
        grdGrid.FixedCols = 0

        'ENCABEZADO DE COLUMNAS
        grdGrid.set_TextMatrix(0, 0, "Id Area")
        grdGrid.set_TextMatrix(0, 1, "Area")
        grdGrid.set_TextMatrix(0, 2, "Id Departamento")
        grdGrid.set_TextMatrix(0, 3, "Departamento")
        grdGrid.set_TextMatrix(0, 4, "Id Funcionario")
        grdGrid.set_TextMatrix(0, 5, "Funcionario")
        grdGrid.set_TextMatrix(0, 6, "Id Resguardo")
        grdGrid.set_TextMatrix(0, 7, "Resguardo")
        grdGrid.set_TextMatrix(0, 8, "")

        'ANCHO DE COLUMNAS
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 1500)
        grdGrid.set_ColWidth(2, 0)
        grdGrid.set_ColWidth(3, 1500)
        grdGrid.set_ColWidth(4, 0)
        grdGrid.set_ColWidth(5, 4000)
        grdGrid.set_ColWidth(6, 0)
        grdGrid.set_ColWidth(7, 1500)
        'PALOMITA POR RECIBIR
        grdGrid.set_ColWidth(8, 795)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'SUBRUTINA, CARGA EN GRID LOS RESGUARDOS POR RECIBIR
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub plCargarGrid()
        Dim rs As ADODB.Recordset
        Dim rsDepto As ADODB.Recordset
        Dim rsArea As ADODB.Recordset
        Dim rsFuncionarios As ADODB.Recordset
        Dim clsBuscaResguardos As New prjNegocios.cResguardos
        Dim clsBuscaFuncionario As New prjNegocios.cFuncionarios
        Dim clsBuscaDepto As New prjNegocios.cDepartamentos
        Dim clsBuscaArea As New prjNegocios.cArea
        Dim iRow As Integer
        Dim ex As System.Exception

        'Borrar filas del grid
        With grdGrid
            ' Clearing back to the header row means a reload replaces the rows instead of adding
            ' to them, and an early exit below leaves an empty grid.
            .Rows = 1
        End With

        '*******************************
        'TRAER RESGUARDOS ACTIVOS
        rs = clsBuscaResguardos.pcfBuscarRS(0, False)
        'TRAER DEPTOS ACTIVOS
        rsDepto = clsBuscaDepto.pcfBuscarRS(0)
        'TRAER AREAS ACTIVAS
        rsArea = clsBuscaArea.pcfBuscarRS(0)
        'TRAER FUNCIONARIOS ACTIVOS
        rsFuncionarios = clsBuscaFuncionario.pcfBuscarRS(0)

        'Si no existe Resguardos, nada
        If rs Is Nothing Then Exit Sub
        'Si no existe deptos, nada
        If rsDepto Is Nothing Then Exit Sub
        ' If any recordset is missing, the load stops with only the header shown.
        If rsArea Is Nothing Then Exit Sub
        If rsFuncionarios Is Nothing Then Exit Sub

        ' Data starts at row 1 because row 0 is the header. Rows is grown before each write so
        ' that the row exists: for the first record, Rows goes from 1 to 2 and row 1 is filled.
        iRow = 1

        Do While Not rs.EOF
            'Agregar fila
            grdGrid.Rows = grdGrid.Rows + 1

            'Buscar Nombre del Funcionario con este id
            Try
                ' Each filter is first set to id 0, so if a later step throws and the error is
                ' swallowed, the recordsets do not keep the previous row's match.
                rsFuncionarios.Filter = "funIdFuncionario = 0"
                rsDepto.Filter = "depIdDepto = 0"
                rsArea.Filter = "areIdArea = 0"
                'FILTRAR FUNCIONARIOS
                rsFuncionarios.Filter = "funIdFuncionario = " & pfCampo(rs, "resIdFuncionario") & ""
                'FILTRAR DEPTOS
                rsDepto.Filter = "depIdDepto = " & pfCampo(rsFuncionarios, "funIdDepto") & ""
                rsArea.Filter = "areIdArea = " & pfCampo(rsDepto, "depIdArea") & ""
            Catch ex
            End Try

            'RELLENAR FILAS DEL GRID


            'COMPLETAR VALORES DEL RECORDSET
            'ID ÁREA
            grdGrid.set_TextMatrix(iRow, 0, Val(pfCampo(rsArea, "areIdArea")))
            'ÁREA
            grdGrid.set_TextMatrix(iRow, 1, pfCampo(rsArea, "areDesc"))
            'ID DEPARTAMENTO
            grdGrid.set_TextMatrix(iRow, 2, Val(pfCampo(rsDepto, "depIdDepto")))
            'DEPARTAMENTO
            grdGrid.set_TextMatrix(iRow, 3, pfCampo(rsDepto, "depDescDepto"))
            'ID FUNCIONARIO
            grdGrid.set_TextMatrix(iRow, 4, Val(pfCampo(rsFuncionarios, "funIdFuncionario")))
            'FUNCIONARIO
            grdGrid.set_TextMatrix(iRow, 5, pfCampo(rsFuncionarios, "funNombre") & " " & pfCampo(rsFuncionarios, "funApePat") & " " & pfCampo(rsFuncionarios, "funApeMat"))
            'ID RESGUARDO
            grdGrid.set_TextMatrix(iRow, 6, Val(pfCampo(rs, "resIdResguardo")))
            'RESGUARDO
            grdGrid.set_TextMatrix(iRow, 7, pfCampo(rs, "resDescripcion"))
            'PALOMITA OK DIFERENTE 168
            grdGrid.set_TextMatrix(iRow, 8, Chr(168))
            ' The cell font and alignment properties act on the current cell, so Row and Col are
            ' moved to the marker cell first.
            grdGrid.Row = iRow
            grdGrid.Col = 8
            grdGrid.CellFontName = "Wingdings"
            grdGrid.CellFontSize = 14
            grdGrid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            iRow = iRow + 1
            ' Moving to the next record is what lets the loop reach EOF, and iRow advances with it
            ' so that each record fills its own row.
            rs.MoveNext()
        Loop

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

End Class
