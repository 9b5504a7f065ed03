<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutBox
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

    Friend WithEvents lblAppName As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblAppDesc As Label
    Friend WithEvents btnOK As Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()

        ' === Form Properties ===
        Text = "About Drive Serial Viewer"
        ClientSize = New Size(360, 150)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        AutoScaleMode = AutoScaleMode.Font

        ' === Labels ===
        lblAppName = New Label()
        lblAppName.Location = New Point(12, 12)
        lblAppName.Size = New Size(336, 22)
        lblAppName.AutoSize = False
        lblAppName.Font = New Drawing.Font("Segoe UI", 12, FontStyle.Bold)
        lblAppName.Text = "Drive Serial Viewer"

        lblVersion = New Label()
        lblVersion.Location = New Point(12, 38)
        lblVersion.Size = New Size(336, 20)
        lblVersion.AutoSize = False
        lblVersion.Font = New Drawing.Font("Segoe UI", 9)
        lblVersion.Text = "v2.0"

        lblAppDesc = New Label()
        lblAppDesc.Location = New Point(12, 60)
        lblAppDesc.Size = New Size(336, 40)
        lblAppDesc.AutoSize = False
        lblAppDesc.Font = New Drawing.Font("Segoe UI", 9)
        lblAppDesc.ForeColor = Color.DimGray
        lblAppDesc.Text = "Reads the manufacturer serial number burned into each..."

        ' === OK Button ===
        btnOK = New Button()
        btnOK.Text = "OK"
        btnOK.Location = New Point(273, 110)
        btnOK.Size = New Size(75, 28)
        AcceptButton = btnOK

        ' === Add all to Form ===
        Controls.Add(lblAppName)
        Controls.Add(lblVersion)
        Controls.Add(lblAppDesc)
        Controls.Add(btnOK)
    End Sub
End Class
