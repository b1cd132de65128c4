' Stand-in for WMI (System.Management) on Linux, where Mono's System.Management throws
' NotImplementedException. Only what HardwareFingerprint (src/clsABCNumeric.vb) calls.
' Each WMI class it names answers with one instance whose properties are read from this
' machine where Linux shows them plainly; any other property is an empty string.
' A class it does not know answers with no instances.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace System.Management

    Public Class ManagementClass
        Private ReadOnly className As String

        Public Sub New(ByVal path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim props As Dictionary(Of String, Object) = LinuxMachine.Properties(className)
            Dim items As New List(Of ManagementObject)
            If props IsNot Nothing Then items.Add(New ManagementObject(props))
            Return New ManagementObjectCollection(items)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)

        Private ReadOnly items As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            Me.items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly props As Dictionary(Of String, Object)

        Friend Sub New(ByVal props As Dictionary(Of String, Object))
            Me.props = props
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim v As Object = Nothing
                If props.TryGetValue(propertyName, v) Then Return v
                Return ""
            End Get
        End Property
    End Class

    ' Reads the few facts the classes above report from this machine's /proc, /sys and /etc.
    Friend Module LinuxMachine

        Function Properties(ByVal className As String) As Dictionary(Of String, Object)
            Dim p As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Select Case className.ToLowerInvariant()
                Case "win32_processor"
                    p("Name") = CpuInfo("model name")
                    p("Manufacturer") = CpuInfo("vendor_id")
                Case "win32_bios"
                    p("Manufacturer") = ReadText("/sys/class/dmi/id/bios_vendor")
                    p("SMBIOSBIOSVersion") = ReadText("/sys/class/dmi/id/bios_version")
                    p("ReleaseDate") = ReadText("/sys/class/dmi/id/bios_date")
                    p("SerialNumber") = ReadText("/sys/class/dmi/id/product_serial")
                Case "win32_baseboard"
                    p("Manufacturer") = ReadText("/sys/class/dmi/id/board_vendor")
                    p("Model") = ReadText("/sys/class/dmi/id/board_name")
                    ' The board serial is readable by root only; the machine id stands for it.
                    Dim serial As String = ReadText("/sys/class/dmi/id/board_serial")
                    If serial = "" Then serial = ReadText("/etc/machine-id")
                    p("SerialNumber") = serial
                Case "win32_diskdrive"
                    Dim disk As String = FirstDisk()
                    If disk <> "" Then
                        p("Model") = ReadText(disk & "/device/model")
                        p("Manufacturer") = ReadText(disk & "/device/vendor")
                    End If
                Case "win32_videocontroller"
                    ' Nothing plain to read here; all properties are empty.
                Case "win32_networkadapterconfiguration"
                    p("MACAddress") = FirstMac()
                    p("IPEnabled") = True
                Case Else
                    Return Nothing
            End Select
            Return p
        End Function

        Private Function ReadText(ByVal path As String) As String
            Try
                Return File.ReadAllText(path).Trim()
            Catch
                Return ""
            End Try
        End Function

        Private Function CpuInfo(ByVal key As String) As String
            For Each line As String In ReadText("/proc/cpuinfo").Split(ControlChars.Lf)
                Dim i As Integer = line.IndexOf(":"c)
                If i > 0 AndAlso line.Substring(0, i).Trim() = key Then Return line.Substring(i + 1).Trim()
            Next
            Return ""
        End Function

        ' The first block device backed by a real device (skips loop, ram and zram devices).
        Private Function FirstDisk() As String
            Try
                For Each d As String In Directory.GetDirectories("/sys/block").OrderBy(Function(x) x, StringComparer.Ordinal)
                    If Directory.Exists(d & "/device") Then Return d
                Next
            Catch
            End Try
            Return ""
        End Function

        ' The MAC of the first network interface other than loopback, preferring one that is up.
        Private Function FirstMac() As String
            Dim found As String = ""
            Try
                For Each n As String In Directory.GetDirectories("/sys/class/net").OrderBy(Function(x) x, StringComparer.Ordinal)
                    Dim mac As String = ReadText(n & "/address").ToUpperInvariant()
                    If mac = "" OrElse mac = "00:00:00:00:00:00" Then Continue For
                    If ReadText(n & "/operstate") = "up" Then Return mac
                    If found = "" Then found = mac
                Next
            Catch
            End Try
            Return found
        End Function
    End Module

End Namespace
