''' <summary>
''' Stand-in for WMI. Mono's GetObject hands a moniker to Marshal.BindToMoniker, which has no COM
''' here. Compiled into WebGoat64's root namespace, so Form1's GetObject call binds to this one:
''' a "winmgmts:" moniker gives a service that answers Win32_Processor from /proc/cpuinfo, and
''' every other call goes on to the run-time's GetObject.
''' </summary>
Public Module WmiMoniker

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then Return New WmiService
        Return Interaction.GetObject(PathName, [Class])
    End Function

End Module

Public Class WmiService

    ' CPUID leaf 1 EDX feature bits, lowest first, by their /proc/cpuinfo flag names.
    Private Shared ReadOnly EdxFlags As String() = Split("fpu vme de pse tsc msr pae mce cx8 apic - sep mtrr pge mca cmov pat pse36 pn clflush - dts acpi mmx fxsr sse sse2 ss ht tm ia64 pbe")

    ''' <summary>
    ''' "Select * from Win32_Processor": one processor for each physical id in /proc/cpuinfo.
    ''' </summary>
    Public Function ExecQuery(query As String) As List(Of Win32_Processor)
        If Not query.Equals("Select * from Win32_Processor", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException(query)
        Dim processors As New SortedDictionary(Of String, Win32_Processor)
        For Each block In IO.File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim fields As New Dictionary(Of String, String)
            For Each line In block.Split(CChar(vbLf))
                Dim colon = line.IndexOf(":"c)
                If colon > 0 Then fields(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next
            Dim physical As String = Nothing
            If Not fields.TryGetValue("physical id", physical) Then physical = "0"
            If Not processors.ContainsKey(physical) Then processors(physical) = New Win32_Processor With {.ProcessorId = ProcessorId(fields)}
        Next
        Return New List(Of Win32_Processor)(processors.Values)
    End Function

    ''' <summary>
    ''' x86: the CPUID leaf 1 EDX features and EAX signature, as 16 hex digits, as Windows gives it.
    ''' Arm: the main id register (MIDR) built from the implementer, variant, architecture, part
    ''' and revision.
    ''' </summary>
    Private Shared Function ProcessorId(fields As Dictionary(Of String, String)) As String
        If fields.ContainsKey("cpu family") Then
            Dim family = CInt(fields("cpu family")), model = CInt(fields("model"))
            Dim signature = CInt(fields("stepping")) Or (model And &HF) << 4 Or Math.Min(family, 15) << 8 Or (model >> 4) << 16 Or Math.Max(family - 15, 0) << 20
            Dim flags = Split(fields("flags"))
            Dim features As Long = 0
            For bit = 0 To 31
                If Array.IndexOf(flags, EdxFlags(bit)) >= 0 Then features = features Or (1L << bit)
            Next
            Return features.ToString("X8") & signature.ToString("X8")
        End If
        Dim midr = Convert.ToInt64(fields("CPU implementer"), 16) << 24 Or Convert.ToInt64(fields("CPU variant"), 16) << 20 Or &HFL << 16 Or Convert.ToInt64(fields("CPU part"), 16) << 4 Or CLng(fields("CPU revision"))
        Return midr.ToString("X8")
    End Function

End Class

Public Class Win32_Processor
    Public Property ProcessorId As String
End Class
