' Starts the app by setting DPI, visual style and text rendering defaults, then running Form1
' until it closes.
Module Program
    <STAThread()>
    Sub Main(ByVal args As String())
        ' High DPI setup
#If NETCOREAPP Then
        Application.SetHighDpiMode(HighDpiMode.SystemAware)
#End If
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Application.Run(New Form1())
    End Sub

End Module
