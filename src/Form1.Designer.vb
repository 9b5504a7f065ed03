<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlHeader As Panel
    Friend WithEvents picAppIcon As PictureBox
    Friend WithEvents lblAppName As Label
    Friend WithEvents lblAppDesc As Label

    Friend WithEvents pnlDivider As Panel
    Friend WithEvents grpMain As GroupBox
    Friend WithEvents lvInfo As ListView
    Friend WithEvents colProperty As ColumnHeader
    Friend WithEvents colValue As ColumnHeader

    Friend WithEvents btnRefresh As Button
    Friend WithEvents btnCopy As Button
    Friend WithEvents btnAbout As Button
    Friend WithEvents statusStrip1 As StatusStrip
    Friend WithEvents lblStatusText As ToolStripStatusLabel
    Friend WithEvents lblVersionStrip As ToolStripStatusLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()

        ' === Form Properties ===
        Text = "Drive Serial Viewer"
        ClientSize = New Size(460, 380)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = True
        StartPosition = FormStartPosition.CenterScreen
        AutoScaleMode = AutoScaleMode.Font
        Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' === Header Panel ===
        pnlHeader = New Panel()
        pnlHeader.Location = New Point(0, 0)
        pnlHeader.Size = New Size(460, 60)
        pnlHeader.BackColor = Color.White

        picAppIcon = New PictureBox()
        picAppIcon.Location = New Point(12, 14)
        picAppIcon.Size = New Size(32, 32)
        picAppIcon.SizeMode = PictureBoxSizeMode.StretchImage

        lblAppName = New Label()
        lblAppName.Location = New Point(54, 10)
        lblAppName.Size = New Size(394, 20)
        lblAppName.AutoSize = False
        lblAppName.Font = New Drawing.Font("Segoe UI", 12, FontStyle.Bold)
        lblAppName.Text = "Drive Serial Viewer"

        lblAppDesc = New Label()
        lblAppDesc.Location = New Point(54, 32)
        lblAppDesc.Size = New Size(394, 20)
        lblAppDesc.AutoSize = False
        lblAppDesc.Font = New Drawing.Font("Segoe UI", 9)
        lblAppDesc.ForeColor = Color.DimGray
        lblAppDesc.Text = "Reads the manufacturer serial number burned into each..."

        pnlHeader.Controls.Add(picAppIcon)
        pnlHeader.Controls.Add(lblAppName)
        pnlHeader.Controls.Add(lblAppDesc)

        ' === Divider ===
        pnlDivider = New Panel()
        pnlDivider.Location = New Point(0, 60)
        pnlDivider.Size = New Size(460, 1)
        pnlDivider.BackColor = Color.Gainsboro

        ' === Main GroupBox ===
        grpMain = New GroupBox()
        grpMain.Text = "Drive Serial Details"
        grpMain.Location = New Point(12, 74)
        grpMain.Size = New Size(436, 235)

        ' === ListView ===
        lvInfo = New ListView()
        lvInfo.View = View.Details
        lvInfo.FullRowSelect = True
        lvInfo.GridLines = True
        lvInfo.Location = New Point(15, 25)
        lvInfo.Size = New Size(406, 155)
        lvInfo.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom

        colProperty = New ColumnHeader()
        colProperty.Text = "Property"
        colProperty.Width = 160

        colValue = New ColumnHeader()
        colValue.Text = "Value"
        colValue.Width = 226

        lvInfo.Columns.AddRange(New ColumnHeader() {colProperty, colValue})

        ' === Buttons inside GroupBox (bottom corners) ===
        btnRefresh = New Button()
        btnRefresh.Location = New Point(15, 188)
        btnRefresh.Size = New Size(100, 32)
        btnRefresh.Text = "Refresh"
        btnRefresh.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        btnCopy = New Button()
        btnCopy.Location = New Point(321, 188)
        btnCopy.Size = New Size(100, 32)
        btnCopy.Text = "Copy"
        btnCopy.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right

        grpMain.Controls.Add(lvInfo)
        grpMain.Controls.Add(btnRefresh)
        grpMain.Controls.Add(btnCopy)

        ' === Bottom right buttons ===
        btnAbout = New Button()
        btnAbout.Text = "About"
        btnAbout.Location = New Point(373, 317)
        btnAbout.Size = New Size(75, 28)

        ' Status Bar
        statusStrip1 = New StatusStrip()
        lblStatusText = New ToolStripStatusLabel() With {
            .Text = "Ready",
            .Spring = True,
            .TextAlign = ContentAlignment.MiddleLeft
        }
        lblVersionStrip = New ToolStripStatusLabel() With {.Text = "v2.0"}
        statusStrip1.Items.AddRange(New ToolStripItem() {lblStatusText, lblVersionStrip})

        ' === Add all to Form ===
        Controls.Add(btnAbout)
        Controls.Add(grpMain)
        Controls.Add(pnlDivider)
        Controls.Add(pnlHeader)
        Controls.Add(statusStrip1)
    End Sub
End Class
