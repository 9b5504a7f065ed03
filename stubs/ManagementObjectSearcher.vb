' Stand-in for Windows Management Instrumentation (WMI): answers "SELECT ... FROM Win32_DiskDrive"
' from Linux's block device folder, /sys/block or the folder that SYS_BLOCK_DIR names.
Imports System.Text.RegularExpressions

Namespace System.Management
    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly queryText As String

        Public Sub New(query As String)
            queryText = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim match = Regex.Match(queryText, "^\s*SELECT\s+(.+?)\s+FROM\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not match.Success OrElse Not match.Groups(2).Value.Equals("Win32_DiskDrive", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Invalid query: " & queryText)
            End If
            Dim names = Array.ConvertAll(match.Groups(1).Value.Split(","c), Function(name) name.Trim())

            Dim blockDir = If(Environment.GetEnvironmentVariable("SYS_BLOCK_DIR"), "/sys/block")
            Dim entries = Directory.GetDirectories(blockDir)
            Array.Sort(entries, StringComparer.Ordinal)

            Dim disks As New ManagementObjectCollection
            For Each entry In entries
                If Not Directory.Exists(Path.Combine(entry, "device")) Then Continue For
                Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each name In names
                    Select Case name.ToLowerInvariant()
                        Case "model"
                            values(name) = If(ReadText(entry, "device/model"), "")
                        Case "serialnumber"
                            values(name) = If(ReadText(entry, "device/serial"), ReadText(entry, "serial"))
                        ' Only Model and SerialNumber are answered here, and any other selected
                        ' property throws ArgumentException, although WMI's Win32_DiskDrive offers
                        ' many more properties.
                        Case Else
                            Throw New ArgumentException("Invalid query: " & queryText)
                    End Select
                Next
                disks.Add(New ManagementObject(values))
            Next
            Return disks
        End Function

        Private Shared Function ReadText(entry As String, relativePath As String) As String
            Dim filePath = Path.Combine(entry, relativePath)
            Return If(File.Exists(filePath), File.ReadAllText(filePath), Nothing)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' The stand-in holds no native handles, so its Dispose methods have nothing to release.
    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Private ReadOnly values As Dictionary(Of String, Object)

        Friend Sub New(values As Dictionary(Of String, Object))
            Me.values = values
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                ' A property name that was not in the SELECT list throws KeyNotFoundException in
                ' this stub, whereas System.Management throws ManagementException.
                Return values(propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
