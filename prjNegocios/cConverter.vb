Imports System.IO

Namespace prjPDBxCSVConverter
    ''' <summary>
    ''' Writes a Palm database (.pdb): the 78-byte header, the record list and the records, all
    ''' numbers big-endian. Each line of the CSV text becomes one record, its fields stored as
    ''' NUL-terminated strings in the Palm character set (Windows-1252).
    ''' </summary>
    Public Class cConverter
        Public Property DBName As String = ""
        Public Property CreatorID As String = ""
        Public Property FileType As String = ""

        Public Function pfGuardarPDB(ByVal pstrArchivo As String, Optional ByVal pstrCSV As String = "") As Boolean
            Dim enc As Text.Encoding = Text.Encoding.GetEncoding(1252)
            Dim registros As New List(Of Byte())
            For Each strLinea As String In Split(Replace(pstrCSV, vbCrLf, vbLf), vbLf)
                If strLinea = "" Then Continue For
                Dim ms As New MemoryStream
                For Each strCampo As String In lfCampos(strLinea)
                    Dim b() As Byte = enc.GetBytes(strCampo)
                    ms.Write(b, 0, b.Length)
                    ms.WriteByte(0)
                Next
                registros.Add(ms.ToArray())
            Next

            Dim lngFecha As UInteger = CUInt((Now - New Date(1904, 1, 1)).TotalSeconds)
            Using bw As New BinaryWriter(File.Create(pstrArchivo))
                bw.Write(lfTexto(enc, DBName, 32))
                lfEntero(bw, 0, 2)                          ' attributes
                lfEntero(bw, 1, 2)                          ' version
                lfEntero(bw, lngFecha, 4)                   ' creation date
                lfEntero(bw, lngFecha, 4)                   ' modification date
                lfEntero(bw, 0, 4)                          ' last backup date
                lfEntero(bw, 0, 4)                          ' modification number
                lfEntero(bw, 0, 4)                          ' appInfo offset
                lfEntero(bw, 0, 4)                          ' sortInfo offset
                bw.Write(lfTexto(enc, FileType, 4))
                bw.Write(lfTexto(enc, CreatorID, 4))
                lfEntero(bw, registros.Count, 4)            ' unique id seed
                lfEntero(bw, 0, 4)                          ' next record list
                lfEntero(bw, registros.Count, 2)
                ' Records follow the list and the two padding bytes after it.
                Dim lngOffset As Long = 78 + 8 * registros.Count + 2
                For i As Integer = 0 To registros.Count - 1
                    lfEntero(bw, lngOffset, 4)
                    lfEntero(bw, i + 1, 4)                  ' attributes byte 0, then the 3-byte unique id
                    lngOffset += registros(i).Length
                Next
                lfEntero(bw, 0, 2)
                For Each b() As Byte In registros
                    bw.Write(b)
                Next
            End Using
            Return True
        End Function

        ''' <summary>The fields of one CSV line; a field in double quotes may hold commas and doubled quotes.</summary>
        Private Shared Function lfCampos(ByVal pstrLinea As String) As List(Of String)
            Dim campos As New List(Of String), sb As New Text.StringBuilder, blnComillas As Boolean
            For i As Integer = 0 To pstrLinea.Length - 1
                Dim c As Char = pstrLinea(i)
                If c = """"c AndAlso blnComillas AndAlso i + 1 < pstrLinea.Length AndAlso pstrLinea(i + 1) = """"c Then
                    sb.Append(c)
                    i += 1
                ElseIf c = """"c Then
                    blnComillas = Not blnComillas
                ElseIf c = ","c AndAlso Not blnComillas Then
                    campos.Add(sb.ToString())
                    sb.Clear()
                Else
                    sb.Append(c)
                End If
            Next
            campos.Add(sb.ToString())
            Return campos
        End Function

        ''' <summary>pstrTexto in exactly pintLargo bytes, cut or padded with NULs (a name keeps its closing NUL).</summary>
        Private Shared Function lfTexto(ByVal enc As Text.Encoding, ByVal pstrTexto As String, ByVal pintLargo As Integer) As Byte()
            Dim b(pintLargo - 1) As Byte, src() As Byte = enc.GetBytes(If(pstrTexto, ""))
            Array.Copy(src, b, Math.Min(src.Length, IIf(pintLargo = 32, 31, pintLargo)))
            Return b
        End Function

        Private Shared Sub lfEntero(ByVal bw As BinaryWriter, ByVal plngValor As Long, ByVal pintBytes As Integer)
            For i As Integer = pintBytes - 1 To 0 Step -1
                bw.Write(CByte((plngValor >> (8 * i)) And &HFF))
            Next
        End Sub
    End Class
End Namespace
