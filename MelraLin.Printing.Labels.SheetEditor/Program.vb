''' <summary>
''' Runs the label sheet editor as the main window, with visual styles.
''' </summary>
Module Program
    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New FrmMain)
    End Sub
End Module
