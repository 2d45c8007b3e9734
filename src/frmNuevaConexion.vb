' Only mnuAbrirConexión_Click and mnuNuevaConexion_Click in frmConexion name this form, and no control
' calls them: the smallest form that lets those lines compile.
Public Class frmNuevaConexion
    Inherits Form
End Class
