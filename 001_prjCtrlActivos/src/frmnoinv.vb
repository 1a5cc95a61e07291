' Fills a grid with equipment rows read from an Excel sheet, then passes the grid's contents on to
' frmbajaconfirmar. tsbExportarListado lets the user pick a workbook and calls catalogo, which
' reads the IMPORTAR sheet and adds one grid row for each sheet row whose second column is not
' blank. Button1 then walks the grid rows. For each row, cargarow builds an HTML table row and
' cargarowfil builds an '@'-separated record. The public fields destino and guia_ are set by the
' caller and are written into the HTML rows.
Imports System.Data.OleDb

Public Class frmnoinv
    Public destino As String = ""
    ''' <summary>
    ''' Never assigned here, so it stays Nothing until a caller sets it, and concatenation then
    ''' treats it as an empty string.
    ''' </summary>
    Public guia_ As String
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim checador As Integer = 0
        ' The upper bound excludes the grid's last row: with 5 rows, indices 0 to 3 are read. With
        ' one row or none, limit is below zero and the loop does not run.
        Dim limit As Integer = Me.DataGridView1.RowCount - 2
        Dim masfilas As String = ""
        Dim addfilas As String = ""
        For checador = 0 To limit
            Dim fila As String = cargarow(checador)
            masfilas = masfilas & fila
            ' Each record is closed with "{", so two rows give "r1@…@{r2@…@{".
            addfilas = addfilas & cargarowfil(checador) & "{"
        Next
        ' Both strings are written to frmbajaconfirmar's default instance before this form closes.
        frmbajaconfirmar.masfilas = masfilas
        frmbajaconfirmar.addfilas = addfilas
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads seven cells by column name and returns eight '@'-terminated fields, the last repeating
    ''' Inventario. A missing column name throws here, outside any Try.
    ''' </summary>
    Private Function cargarowfil(ByVal cual As Integer) As String

        Dim Cantidad As String = Me.DataGridView1.Rows(cual).Cells("Cantidad").Value
        Dim Inventario As String = Me.DataGridView1.Rows(cual).Cells("Inventario").Value
        Dim Descripcion As String = Me.DataGridView1.Rows(cual).Cells("Descripcion").Value
        Dim Marca As String = Me.DataGridView1.Rows(cual).Cells("Marca").Value
        Dim Modelo As String = Me.DataGridView1.Rows(cual).Cells("Modelo").Value
        Dim Serie As String = Me.DataGridView1.Rows(cual).Cells("Serie").Value
        Dim Motivo As String = Me.DataGridView1.Rows(cual).Cells("Motivo").Value
        Dim guia As String = guia_
        Dim ID_inventario As String = ""
        Try
            ID_inventario = Me.DataGridView1.Rows(cual).Cells("Inventario").Value

        Catch ex As Exception
            ID_inventario = ""
        End Try

        ' Example: Cantidad 2, Inventario A1, Descripcion SILLA, Marca X, Modelo Y, Serie S1,
        ' Motivo BAJA gives "2@A1@SILLA@X@Y@S1@BAJA@A1@".
        Dim fila As String = ""
        fila += Cantidad & "@"
        fila += Inventario & "@"
        fila += Descripcion & "@"
        fila += Marca & "@"
        fila += Modelo & "@"
        fila += Serie & "@"
        fila += Motivo & "@"
        fila += ID_inventario & "@"
        Return fila

    End Function
    ''' <summary>
    ''' Returns one row of ten cells in this order: inventory, quantity, description, brand, model,
    ''' serial, the fixed text ALMACEN SISTEMAS, destino, Motivo and guia.
    ''' </summary>
    Private Function cargarow(ByVal cual As Integer) As String

        Dim Cantidad As String = Me.DataGridView1.Rows(cual).Cells("Cantidad").Value
        Dim Inventario As String = Me.DataGridView1.Rows(cual).Cells("Inventario").Value
        Dim Descripcion As String = Me.DataGridView1.Rows(cual).Cells("Descripcion").Value
        Dim Marca As String = Me.DataGridView1.Rows(cual).Cells("Marca").Value
        Dim Modelo As String = Me.DataGridView1.Rows(cual).Cells("Modelo").Value
        Dim Serie As String = Me.DataGridView1.Rows(cual).Cells("Serie").Value
        Dim Motivo As String = Me.DataGridView1.Rows(cual).Cells("Motivo").Value
        Dim guia As String = guia_

        Dim ID_inventario As String = ""
        Try
            ID_inventario = Me.DataGridView1.Rows(cual).Cells("Inventario").Value

        Catch ex As Exception
            ID_inventario = ""
        End Try

        Return "" & _
                     " <tr>" & _
                         " <td>" & ID_inventario & "</td>" & _
                         " <td>" & Cantidad & "</td>" & _
                         " <td>" & Descripcion & "</td>" & _
                         " <td>" & Marca & "</td>" & _
                         " <td>" & Modelo & "</td>" & _
                         " <td>" & Serie & "</td>" & _
                         " <td>" & "ALMACEN SISTEMAS" & "</td>" & _
                         " <td>" & destino & "</td>" & _
                         " <td>" & Motivo & "</td>" & _
                         " <td>" & guia & "</td>" & _
                     " </tr>"
    End Function

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbExportarListado_Click(sender As System.Object, e As System.EventArgs) Handles tsbExportarListado.Click
        Application.DoEvents()
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String

        fd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        fd.FilterIndex = 1
        fd.Title = "Import data from Excel file"

        ' Cancelling the dialog only shows a message and leaves the grid unchanged.
        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strFileName = fd.FileName

            ' Se abre el archivo excel
            catalogo(strFileName)
        Else
            MessageBox.Show("Proceso cancelado")
        End If
    End Sub

    Private Sub catalogo(ByVal fname As String)

        Dim MyConnection As OleDbConnection
        Dim DtSet As DataSet

        Try
            Application.DoEvents()
            ' The chosen path is placed inside single quotes as the Data Source of the ACE OLE DB
            ' connection string.
            MyConnection = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & "'; Extended Properties=Excel 8.0;")

            ' Selects every column of the IMPORTAR worksheet. If the sheet or file can't be read,
            ' Fill throws, and the Catch shows the error and leaves before any grid row is added.
            Dim MyCommand As New OleDbDataAdapter("select * from [IMPORTAR$]", MyConnection)

            MyCommand.TableMappings.Add("Table", "Test")
            DtSet = New DataSet
            MyCommand.Fill(DtSet)
        Catch ex As Exception
            MessageBox.Show("The file is not available, " & ex.Message.ToString())
            Exit Sub
        End Try
        Dim cont As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Application.DoEvents()
        For Each fila As DataRow In DtSet.Tables(0).Rows
            cont = cont + 1
            ' Skips rows whose column index 1 is blank after trimming, so a row with only spaces
            ' there adds nothing.
            If fila.Item(1).ToString.Trim.ToUpper.Length > 0 Then

                Dim cp As String = Date.Now.ToString("yyyy-MM-dd hh:mm:ss")
                Application.DoEvents()

                Dim SQLCAD As String = ""
                SQLCAD = SQLCAD & "" & "IF (NOT EXISTS()) " & " " & "  BEGIN"

                Try
                    ' Each value is trimmed and upper-cased. A missing header such as OR throws;
                    ' the Catch shows a message for that row and the loop goes on to the next one.
                    Dim Cantidad As String = fila.Item("CANTIDAD").ToString.Trim.ToUpper
                    Dim Inventario_ As String = fila.Item("INVENTARIO").ToString.Trim.ToUpper
                    Dim Descripcion As String = fila.Item("DESCRIPCION").ToString.Trim.ToUpper
                    Dim Marca As String = fila.Item("MARCA").ToString.Trim.ToUpper
                    Dim Modelo As String = fila.Item("MODELO").ToString.Trim.ToUpper
                    Dim Serie As String = fila.Item("SERIE").ToString.Trim.ToUpper
                    Dim OR_ As String = fila.Item("OR").ToString.Trim.ToUpper

                    Dim ins As String = ""

                    ' Rows.Add fills cells by position, so the OR value goes into the grid's
                    ' seventh column.
                    DataGridView1.Rows.Add(Cantidad, Inventario_, Descripcion, Marca, Modelo, Serie, OR_)
                    If ins.Contains("Err") Then
                        Exit Sub
                    End If
                Catch ex As Exception
                    MessageBox.Show("Existe un error en el formato de importación " & ex.Message.ToString())
                End Try

            End If
        Next
        Application.DoEvents()
        ' Restores the normal cursor after every row has been processed.
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub frmnoinv_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub
End Class
