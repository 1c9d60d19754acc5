' Stand-in for the WMI scripting moniker GetObject("winmgmts:") (SWbemServices, wbemdisp.dll)
' and for the classes ModuleBien's DoiDonVi.GetCPUID / GetHDD read through it:
' Win32_Processor.ProcessorId and Win32_PhysicalMedia.SerialNumber.
' Values come from this machine (/proc/cpuinfo, /sys/block/*/serial, /etc/machine-id) and are
' the same on every run.

' In the global namespace of a referenced assembly, this GetObject is found before
' Microsoft.VisualBasic.Interaction.GetObject. Other monikers go on to the VB function.
Public Module WmiMoniker
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.Trim().StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Return New WbemScripting.SWbemServices()
        End If
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module

Namespace WbemScripting
    Public Class SWbemServices
        ' The instances of a WMI class; an unknown class fails as WMI's "Invalid class".
        Public Function InstancesOf(ByVal strClass As String) As SWbemObjectSet
            Select Case If(strClass, "").Trim().ToLowerInvariant()
                Case "win32_processor"
                    Return New SWbemObjectSet(New Object() {New Win32_Processor(MachineValues.ProcessorId())})
                Case "win32_physicalmedia"
                    Dim l As New List(Of Object)
                    For Each s In MachineValues.DiskSerials()
                        l.Add(New Win32_PhysicalMedia(s))
                    Next
                    Return New SWbemObjectSet(l)
            End Select
            Throw New System.Runtime.InteropServices.COMException("Invalid class", &H80041010)
        End Function
    End Class

    Public Class SWbemObjectSet
        Implements IEnumerable
        Private ReadOnly items As List(Of Object)
        Friend Sub New(ByVal objs As IEnumerable(Of Object))
            items = New List(Of Object)(objs)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class Win32_Processor
        Friend Sub New(ByVal id As String)
            ProcessorId = id
        End Sub
        Public ReadOnly Property ProcessorId As String
    End Class

    Public Class Win32_PhysicalMedia
        Friend Sub New(ByVal serial As Object)
            SerialNumber = serial
        End Sub
        ' A string, or DBNull (WMI's Null) for a disk that reports no serial.
        Public ReadOnly Property SerialNumber As Object
    End Class

    Friend Module MachineValues
        ' CPUID leaf 1 EDX feature bits in order, by their /proc/cpuinfo names.
        Private ReadOnly EdxFlags() As String = ("fpu vme de pse tsc msr pae mce cx8 apic - sep mtrr pge mca cmov " &
            "pat pse36 pn clflush - dts acpi mmx fxsr sse sse2 ss ht tm ia64 pbe").Split(" "c)

        Private Function ReadText(ByVal path As String) As String
            Try
                If File.Exists(path) Then Return File.ReadAllText(path).Trim()
            Catch
            End Try
            Return ""
        End Function

        Private Function MachineId() As String
            Dim id = ReadText("/etc/machine-id")
            If id = "" Then id = ReadText("/var/lib/dbus/machine-id")
            If id = "" Then id = Environment.MachineName
            Return id
        End Function

        ' 16 upper-case hex digits derived from the machine id and a purpose.
        Private Function Derived(ByVal purpose As String) As String
            Using sha = System.Security.Cryptography.SHA256.Create()
                Dim h = sha.ComputeHash(Encoding.UTF8.GetBytes(MachineId() & "|" & purpose))
                Return BitConverter.ToString(h, 0, 8).Replace("-", "")
            End Using
        End Function

        ' As WMI gives it on x86: CPUID(1) EDX then EAX, in hex; from the first processor of
        ' /proc/cpuinfo. Other machines: derived from the machine id.
        Function ProcessorId() As String
            Dim f As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Try
                For Each line In File.ReadLines("/proc/cpuinfo")
                    If line.Trim() = "" Then
                        If f.Count > 0 Then Exit For
                        Continue For
                    End If
                    Dim i = line.IndexOf(":"c)
                    If i > 0 Then f(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
                Next
            Catch
            End Try
            Dim fam, model, stepping As Integer
            If Not (f.ContainsKey("cpu family") AndAlso Integer.TryParse(f("cpu family"), fam) AndAlso
                    f.ContainsKey("model") AndAlso Integer.TryParse(f("model"), model)) Then
                Return Derived("Win32_Processor")
            End If
            If f.ContainsKey("stepping") Then Integer.TryParse(f("stepping"), stepping)
            Dim famField = Math.Min(fam, 15), extFam = fam - famField
            Dim modField = model And &HF, extMod = (model >> 4) And &HF
            Dim eax As UInteger = CUInt((extFam << 20) Or (extMod << 16) Or (famField << 8) Or (modField << 4) Or (stepping And &HF))
            Dim edx As UInteger = 0
            Dim flags As New HashSet(Of String)(If(f.ContainsKey("flags"), f("flags"), "").Split(" "c))
            For b = 0 To 31
                If flags.Contains(EdxFlags(b)) Then edx = edx Or (1UI << b)
            Next
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function

        ' One entry per disk in /sys/block (loop, ram, zram left out): its serial, or DBNull.
        ' When no disk reports one, a single serial derived from the machine id.
        Function DiskSerials() As List(Of Object)
            Dim l As New List(Of Object)
            Dim found = False
            Try
                If Directory.Exists("/sys/block") Then
                    Dim disks = Directory.GetFileSystemEntries("/sys/block")
                    Array.Sort(disks, StringComparer.Ordinal)
                    For Each d In disks
                        Dim n = Path.GetFileName(d)
                        If n.StartsWith("loop") OrElse n.StartsWith("ram") OrElse n.StartsWith("zram") Then Continue For
                        Dim s = ReadText(Path.Combine(d, "serial"))
                        If s = "" Then s = ReadText(Path.Combine(d, "device", "serial"))
                        If s = "" Then
                            l.Add(DBNull.Value)
                        Else
                            l.Add(s) : found = True
                        End If
                    Next
                End If
            Catch
            End Try
            If Not found Then l.Add(Derived("Win32_PhysicalMedia"))
            Return l
        End Function
    End Module
End Namespace
