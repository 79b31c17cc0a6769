' Entry point that shows frmFSW and runs its message loop.
Imports System.Windows.Forms

Public Module modMain
    Public Sub Main()
        ' Run blocks until this form closes, which then ends the program.
        Application.Run(New frmFSW)
    End Sub
End Module
