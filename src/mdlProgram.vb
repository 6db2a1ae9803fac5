''' <summary>
''' Enables visual styles and GDI text rendering, then runs frmMain until that window closes.
''' </summary>
Module mdlProgram
    ''' <summary>
    ''' 應用程式的主進入點。
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New frmMain)
    End Sub
End Module
