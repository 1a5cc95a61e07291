Imports System.IO

Namespace prjPDBxCSVConverter
    ''' <summary>
    ''' Writes a Palm database (.pdb): the 78-byte header, the record list and the records, all
    ''' numbers big-endian. The data holds the records one after another, each its fields closed by
    ''' a NUL and one more NUL after the last field; a record keeps its fields' NULs, in the Palm
    ''' character set (Windows-1252).
    ''' </summary>
    Public Class cConverter
        Public Property DBName As String = ""
        Public Property CreatorID As String = ""
        Public Property FileType As String = ""

        Public Function pfGuardarPDB(ByVal pstrArchivo As String, Optional ByVal pstrDatos As String = "") As Boolean
            Dim enc As Text.Encoding = Text.Encoding.GetEncoding(1252)
            Dim registros As New List(Of Byte())
            For Each strRegistro As String In Split(pstrDatos, vbNullChar & vbNullChar)
                If strRegistro <> "" Then registros.Add(enc.GetBytes(strRegistro & vbNullChar))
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
