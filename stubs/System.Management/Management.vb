' Stand-in for the .NET Framework assembly System.Management.
' WMI is a Windows service and Mono's System.Management is empty, so this gives
' only what 003_WindowsApplication1 calls:
'     New ManagementClass("win32_processor").GetInstances, For Each over it,
'     and mo.Properties("processorID").Value.
' Class and property names are not case-sensitive, as in WMI. Only Win32_Processor
' is served, with ProcessorId worked out from /proc/cpuinfo.

Imports System.Collections.ObjectModel
Imports System.IO

Namespace System.Management

    Public Class ManagementClass
        Private ReadOnly className As String

        Public Sub New(path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            ' Any other class, or a path that also names a namespace, throws NotSupportedException
            ' here. The real ManagementClass asks the WMI service for it.
            If Not String.Equals(className, "Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("Only the WMI class Win32_Processor is served, not " & className)
            End If
            Return New ManagementObjectCollection(Processors())
        End Function

        ' One instance per distinct "physical id" in /proc/cpuinfo; one in all where it names none.
        Private Shared Function Processors() As List(Of ManagementObject)
            Dim result As New List(Of ManagementObject)
            Dim seen As New HashSet(Of String)
            Dim section As New Dictionary(Of String, String)
            Dim whole As New Dictionary(Of String, String)  ' first value of each key in the whole file
            ' Instances are built from /proc/cpuinfo rather than from WMI, so on a system without
            ' that file the call throws.
            For Each line In File.ReadAllLines("/proc/cpuinfo").Concat({""})
                Dim colon = line.IndexOf(":"c)
                If colon > 0 Then
                    Dim key = line.Substring(0, colon).Trim()
                    Dim value = line.Substring(colon + 1).Trim()
                    If Not section.ContainsKey(key) Then section(key) = value
                    If Not whole.ContainsKey(key) Then whole(key) = value
                ElseIf line.Trim() = "" Then
                    Dim id As String = Nothing
                    If section.TryGetValue("physical id", id) AndAlso seen.Add(id) Then
                        result.Add(New ManagementObject(ProcessorId(section)))
                    End If
                    section = New Dictionary(Of String, String)
                End If
            Next
            If result.Count = 0 Then result.Add(New ManagementObject(ProcessorId(whole)))
            Return result
        End Function

        ' The 16 hex digits Windows shows: on x86 CPUID leaf 1 EDX then EAX, on Arm the MIDR.
        Private Shared Function ProcessorId(cpu As Dictionary(Of String, String)) As String
            Dim num = Function(key As String) As Long
                          Dim s As String = Nothing
                          If Not cpu.TryGetValue(key, s) Then Return 0
                          If s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then Return Convert.ToInt64(s, 16)
                          Return CLng(Val(s))
                      End Function

            If cpu.ContainsKey("CPU implementer") Then
                Dim arch = num("CPU architecture")
                If arch >= 7 Then arch = &HF
                Dim midr = (num("CPU implementer") << 24) Or (num("CPU variant") << 20) Or (arch << 16) Or
                           (num("CPU part") << 4) Or num("CPU revision")
                Return midr.ToString("X16")
            End If

            Dim edxBits = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce",
                           "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
                           "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx",
                           "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
            Dim flags As String = Nothing
            cpu.TryGetValue("flags", flags)
            Dim present As New HashSet(Of String)((If(flags, "")).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries))
            Dim edx As Long = 0
            For bit = 0 To 31
                If present.Contains(edxBits(bit)) Then edx = edx Or (1L << bit)
            Next

            Dim family = num("cpu family"), model = num("model"), stepping = num("stepping")
            Dim eax = (stepping And &HF) Or ((model And &HF) << 4) Or (Math.Min(family, &HF) << 8) Or
                      (((model >> 4) And &HF) << 16)
            If family > 15 Then eax = eax Or ((family - 15) << 20)
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ReadOnlyCollection(Of ManagementObject)

        Friend Sub New(items As IList(Of ManagementObject))
            MyBase.New(items)
        End Sub
    End Class

    Public Class ManagementObject
        ''' <summary>
        ''' Only ProcessorId is filled in, whereas a real Win32_Processor instance carries many more
        ''' properties. The real Properties is a PropertyDataCollection, not a Dictionary.
        ''' </summary>
        Public ReadOnly Property Properties As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(processorId As String)
            Properties("ProcessorId") = New PropertyData(processorId)
        End Sub
    End Class

    Public Class PropertyData
        Public ReadOnly Property Value As Object

        Friend Sub New(propertyValue As Object)
            Value = propertyValue
        End Sub
    End Class

End Namespace
