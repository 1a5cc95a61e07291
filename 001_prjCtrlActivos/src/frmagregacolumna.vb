' Fills a grid with asset rows, typed in or imported from the IMPORTAR sheet of an Excel file, and
' passes them to frmAsignarguiamov when Button1 is clicked. The click turns each row into two
' strings: an HTML table row from cargarow and an @-separated record from cargarowfil. Both read
' the same named grid columns. Set destino and guia_ before the click, because cargarow writes
' them into every HTML row. Importing adds rows after any that are already in the grid.
Imports System
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class frmagregacolumna
    Public destino As String = ""
    Public guia_ As String
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim conta As Integer = 0
        ' Leaves out the last grid row, the blank new-entry row when the grid lets users add rows.
        ' With 4 rows, max is 2 and rows 0 to 2 are read. With 1 row, max is -1, the loop never
        ' runs and both strings stay empty.
        Dim max As Integer = DataGridView1.RowCount - 2
        Dim addf As String = ""
        Dim addff As String = ""
        For conta = 0 To max
            Dim filatxt As String = cargarow(conta)
            addf = addf + filatxt
            ' Each record ends with "{", so two rows give "r0@…@{r1@…@{".
            addff = addff + cargarowfil(conta) + "{"
        Next
        ' Sets shared fields on the default instance of frmAsignarguiamov before this form closes.
        frmAsignarguiamov.masfilas = addf
        frmAsignarguiamov.addfilas = addff
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns eight fields, each followed by "@", in this order: Cantidad, Inventario,
    ''' Descripcion, Marca, Modelo, Serie, Motivo, and then Inventario again as itemguia. An empty
    ''' cell turns into Nothing and concatenates as an empty field.
    ''' </summary>
    Private Function cargarowfil(ByVal cual As Integer) As String
        Dim addrow As String = ""
        Dim cantidad As String = DataGridView1.Rows(cual).Cells("Cantidad").Value
        Dim inventario As String = DataGridView1.Rows(cual).Cells("Inventario").Value
        Dim descripcion As String = DataGridView1.Rows(cual).Cells("Descripcion").Value
        Dim marca As String = DataGridView1.Rows(cual).Cells("Marca").Value
        Dim modelo As String = DataGridView1.Rows(cual).Cells("Modelo").Value
        Dim serie As String = DataGridView1.Rows(cual).Cells("Serie").Value
        Dim motivo As String = DataGridView1.Rows(cual).Cells("Motivo").Value
        Dim guia As String = guia_
        Dim itemguia As String = ""
        ' If reading the cell throws, itemguia falls back to an empty string instead of stopping
        ' the whole export.
        Try
            itemguia = DataGridView1.Rows(cual).Cells("Inventario").Value
        Catch ex As Exception
            itemguia = ""
        End Try

        addrow = addrow & cantidad & "@" & inventario & "@" & descripcion & "@" & marca & "@" & modelo & "@" & serie & "@" & motivo & "@" & itemguia & "@"
        Return addrow
    End Function

    ''' <summary>
    ''' Builds one &lt;tr&gt; with ten cells in this order: Inventario, cantidad, descripcion,
    ''' marca, modelo, serie, the fixed "ALMACEN SISTEMAS" origin, destino, motivo and guia_.
    ''' </summary>
    Private Function cargarow(ByVal cual As Integer) As String
        Dim addf As String = ""
        Dim cantidad As String = DataGridView1.Rows(cual).Cells("Cantidad").Value
        Dim inventario As String = DataGridView1.Rows(cual).Cells("Inventario").Value
        Dim descripcion As String = DataGridView1.Rows(cual).Cells("Descripcion").Value
        Dim marca As String = DataGridView1.Rows(cual).Cells("Marca").Value
        Dim modelo As String = DataGridView1.Rows(cual).Cells("Modelo").Value
        Dim serie As String = DataGridView1.Rows(cual).Cells("Serie").Value
        Dim motivo As String = DataGridView1.Rows(cual).Cells("Motivo").Value
        Dim guia As String = guia_
        Dim itemguia As String = ""
        Try
            itemguia = DataGridView1.Rows(cual).Cells("Inventario").Value
        Catch ex As Exception
            itemguia = ""
        End Try

        addf = addf & "" & " <tr>" & " <td>" & itemguia & "</td>" & " <td>" & cantidad & "</td>" & " <td>" & descripcion & "</td>" & " <td>" & marca & "</td>" & " <td>" & modelo & "</td>" & " <td>" & serie & "</td>" & " <td>ALMACEN SISTEMAS</td>" & " <td>" & destino & "</td>" & " <td>" & motivo & "</td>" & " <td>" & guia & "</td>" & " </tr>"
        Return addf
    End Function
    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Asks for a workbook and loads it through catalogo. If the dialog is cancelled, it only shows
    ''' a message.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As System.Object, e As System.EventArgs) Handles tsbExportarListado.Click
        Application.DoEvents()
        Dim fname As String
        Dim openFD As New OpenFileDialog
        openFD.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFD.FilterIndex = 1
        openFD.Title = "Import data from Excel file"
        If openFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fname = openFD.FileName
            catalogo(fname)
        Else
            MessageBox.Show("Proceso cancelado")
        End If
    End Sub
    ''' <summary>
    ''' Opens the file with the ACE OLEDB provider and fills a DataSet with every row of sheet
    ''' IMPORTAR. Each row that has data is added to the grid as seven values taken by column name.
    ''' The values fill the first seven grid columns by position.
    ''' </summary>
    Private Sub catalogo(ByVal fname As String)
        Dim conx As OleDb.OleDbConnection
        Try
            Application.DoEvents()
            Dim csb As New OleDb.OleDbConnectionStringBuilder()
            csb.Provider = "Microsoft.ACE.OLEDB.12.0"
            csb.DataSource = fname
            csb("Extended Properties") = "Excel 8.0"
            conx = New OleDb.OleDbConnection(csb.ConnectionString)

            Dim sda As New OleDb.OleDbDataAdapter("select * from [IMPORTAR$]", conx)
            Dim dts As New DataSet
            sda.TableMappings.Add("Table", "Test")
            ' The first row of the sheet supplies the column names, such as CANTIDAD and OR, that
            ' are looked up further down.
            sda.Fill(dts)

            Dim cont As Integer = 0
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Application.DoEvents()

            Application.DoEvents()
            For Each rows As DataRow In dts.Tables(0).Rows
                cont = cont + 1
                ' Skips any row whose second column is blank after trimming, such as trailing
                ' empty rows in the sheet.
                If rows(1).ToString.Trim.ToUpper.Length > 0 Then

                    Application.DoEvents()
                    ' Errors are caught row by row. If a named column is missing, a message
                    ' appears for that row and the loop moves on to the next one.
                    Try
                        Dim scantidad As String = rows("CANTIDAD").ToString.Trim().ToUpper()
                        Dim sinventario As String = rows("INVENTARIO").ToString.Trim().ToUpper()
                        Dim sdescripcion As String = rows("DESCRIPCION").ToString.Trim().ToUpper()
                        Dim smarca As String = rows("MARCA").ToString.Trim().ToUpper()
                        Dim smodelo As String = rows("MODELO").ToString.Trim().ToUpper()
                        Dim sserie As String = rows("SERIE").ToString.Trim().ToUpper()
                        Dim sor As String = rows("OR").ToString.Trim().ToUpper()
                        Dim msj As String = ""
                        DataGridView1.Rows.Add(scantidad, sinventario, sdescripcion, smarca, smodelo, sserie, sor)

                        If msj.Contains("Err") Then
                            Exit Sub
                        End If

                    Catch ex As Exception
                        MessageBox.Show("Existe un error en el formato de importación " & ex.Message.ToString)
                    End Try


                End If
            Next
            Application.DoEvents()
            Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show("The file is not available, " & ex.Message.ToString)
            Exit Sub
        End Try
    End Sub

    Private Sub frmagregacolumna_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
