''' <summary>
''' Starts the program by running the connection form as its main window.
''' </summary>
Module Principal
    Sub Main()
        Application.Run(New frmConexion())
    End Sub
End Module
