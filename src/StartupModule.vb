''' <summary>
''' Enables visual styles and runs MainForm's message loop on an STA thread.
''' </summary>
Module StartupModule

    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.DoEvents()

        Dim oMain As New MainForm()
        Application.Run(oMain)
    End Sub

End Module
