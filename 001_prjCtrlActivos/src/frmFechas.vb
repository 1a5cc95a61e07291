''' <summary>
''' Saves a start and end date for the business unit whose id is held in idun. It updates that
''' unit's tbltermino row, or inserts a new row when the update reports nothing changed. Both Load
''' and the save button reject an id that is not positive.
''' </summary>
Public Class frmFechas
    ''' <summary>
    ''' Set by the caller before the form is shown; Val turns non-numeric text into 0, which both
    ''' handlers treat as no unit selected.
    ''' </summary>
    Public idun As String = ""
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Dim auxiliar As Integer = Val(idun)
        If auxiliar <= 0 Then
            MessageBox.Show("Seleccione nuevamente la Unidad de Negocio")
            Me.Close()
        End If
        Dim qry As String = ""
        ' Both picker values go through pfFechaSQL and are joined directly into the SQL text.
        Dim fi As String = pfFechaSQL(DateTimePicker1.Value)
        Dim ff As String = pfFechaSQL(DateTimePicker2.Value)
        qry += " UPDATE tbltermino SET fecha_inicio = " + fi + ", fecha_fin = " + ff + ""
        qry += " WHERE idUN = " + auxiliar.ToString
        Try
            qry = pfExecQuery(qry, Nothing)
            ' When the text returned by pfExecQuery contains "0", the update is taken to have
            ' matched no row, so the same dates are inserted as a new row for the unit.
            If qry.Contains("0") Then
                qry = " insert into tbltermino (idUN,fecha_inicio,fecha_fin) values (" + auxiliar.ToString + ", " + fi + "," + ff + ")"
                qry = pfExecQuery(qry, Nothing)
                If qry.Contains("0") Then
                    qry = " insert into tbltermino (idUN,fecha_inicio,fecha_fin) values (" + auxiliar.ToString + ", " + fi + "," + ff + ")"
                    MessageBox.Show("Datos no actualizados")
                Else
                    MessageBox.Show("Datos actualizados correctamente!")
                End If
            Else
                MessageBox.Show("Datos actualizados correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al actualizar: " + ex.Message.ToString)
        End Try
        ' Runs whatever the outcome, including after a caught exception, just before this form
        ' closes.
        frmTermino.cargar()
        Me.Close()
    End Sub

    Private Sub frmFechas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim auxiliar As Integer = Val(idun)
        If auxiliar <= 0 Then
            MessageBox.Show("Seleccione nuevamente la Unidad de Negocio")
            Me.Close()
        End If
    End Sub
End Class
