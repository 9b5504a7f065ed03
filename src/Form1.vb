' Lists each physical disk as a model and serial row by querying WMI's Win32_DiskDrive class.
' Startup and Refresh both rebuild the list through LoadData, which adds every row through AddRow,
' so Copy can rely on a value column in each row.
Imports System.Management
Imports System.Text

Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        LoadData()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim sb As New StringBuilder()
        For Each item As ListViewItem In lvInfo.Items
            sb.AppendLine($"{item.Text}: {item.SubItems(1).Text}")
        Next

        If sb.Length > 0 Then
            Clipboard.SetText(sb.ToString())
        End If
    End Sub

    Private Sub AddRow(prop As String, val As String)
        Dim item As New ListViewItem(prop)
        item.SubItems.Add(val)
        lvInfo.Items.Add(item)
    End Sub

    Private Sub LoadData()
        ' Clearing first keeps a refresh from appending duplicates of earlier rows.
        lvInfo.Items.Clear()

        Try
            ' Query the OS for physical disk drives only
            Dim query = "SELECT Model, SerialNumber FROM Win32_DiskDrive"
            Using searcher As New ManagementObjectSearcher(query), disks = searcher.Get()
                For Each disk As ManagementObject In disks
                    Using disk
                        ' A null serial becomes N/A before trimming, and one that trims to empty is
                        ' mapped to N/A when the row is added.
                        Dim serial As String = CStr(If(disk("SerialNumber"), "N/A")).Trim()
                        Dim model As String = CStr(disk("Model")).Trim()

                        AddRow(model, If(serial = "", "N/A", serial))
                    End Using
                Next
            End Using
        Catch ex As Exception
            ' A failure partway through keeps the rows already added and appends this one.
            AddRow("Error", ex.Message)
        End Try
    End Sub

    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
        Using aboutForm As New AboutBox()
            aboutForm.ShowDialog(Me)
        End Using
    End Sub
End Class
