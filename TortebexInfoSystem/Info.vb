Imports System.IO

''' <summary>
''' This machine's processor id and board model, as the registration screens ask for them. Main
''' reads them; getIdProcesadorP and getModeloP return the entry at an index ("" past the end).
''' </summary>
Public Class Info
    ' Names the kernel gives the CPUID leaf 1 EDX bits, in bit order; "" marks a reserved bit.
    Private Shared ReadOnly marrBitsEdx() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
        "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
    Private mcolProcesadores As New List(Of String)
    Private mcolModelos As New List(Of String)

    ''' <summary>
    ''' Reads /proc/cpuinfo: one id per physical processor, written as Windows reports
    ''' ProcessorId, the CPUID leaf 1 EDX feature bits then the EAX signature (16 hex digits).
    ''' The board model comes from DMI (board_name, else product_name).
    ''' </summary>
    Public Sub Main()
        mcolProcesadores.Clear()
        mcolModelos.Clear()
        If File.Exists("/proc/cpuinfo") Then
            For Each strBloque As String In File.ReadAllText("/proc/cpuinfo").Split(New String() {vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim colCampos As New Dictionary(Of String, String)
                For Each strLinea As String In strBloque.Split(CChar(vbLf))
                    If strLinea.Contains(":") Then colCampos(strLinea.Substring(0, strLinea.IndexOf(":")).Trim) = strLinea.Substring(strLinea.IndexOf(":") + 1).Trim
                Next
                If Not colCampos.ContainsKey("cpu family") Then Continue For
                Dim intFamilia As Integer = CInt(colCampos("cpu family")), intModelo As Integer = CInt(colCampos("model"))
                Dim lngEax As Long = CInt(colCampos("stepping")) Or (intModelo And &HF) << 4 Or Math.Min(intFamilia, 15) << 8 Or Math.Max(intFamilia - 15, 0) << 20
                If intFamilia = 6 OrElse intFamilia >= 15 Then lngEax = lngEax Or (intModelo >> 4) << 16
                Dim lngEdx As Long = 0
                Dim arrFlags() As String = colCampos("flags").Split(" "c)
                For i As Integer = 0 To 31
                    If marrBitsEdx(i) <> "" AndAlso Array.IndexOf(arrFlags, marrBitsEdx(i)) >= 0 Then lngEdx = lngEdx Or (1L << i)
                Next
                Dim strId As String = Hex(lngEdx).PadLeft(8, "0"c) & Hex(lngEax).PadLeft(8, "0"c)
                Dim strFisico As String = If(colCampos.ContainsKey("physical id"), colCampos("physical id"), "0")
                If mcolProcesadores.Count <= CInt(strFisico) Then mcolProcesadores.Add(strId)
            Next
        End If
        For Each strArchivo As String In {"/sys/class/dmi/id/board_name", "/sys/class/dmi/id/product_name"}
            If File.Exists(strArchivo) AndAlso File.ReadAllText(strArchivo).Trim <> "" Then
                mcolModelos.Add(File.ReadAllText(strArchivo).Trim)
                Exit For
            End If
        Next
    End Sub

    Public Function getIdProcesadorP(ByVal pintIndice As Integer) As String
        Return If(pintIndice >= 0 AndAlso pintIndice < mcolProcesadores.Count, mcolProcesadores(pintIndice), "")
    End Function

    Public Function getModeloP(ByVal pintIndice As Integer) As String
        Return If(pintIndice >= 0 AndAlso pintIndice < mcolModelos.Count, mcolModelos(pintIndice), "")
    End Function
End Class
