''' <summary>
''' A short example of the SoltaTix controls: one form hosts them and prints an envelope through
''' frmMyPrinterDialog.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmExample)
    End Sub
End Module
