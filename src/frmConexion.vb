''' <summary>
''' Shows the stored connection settings and lets the user test them, then save them. Saving waits
''' for a successful test: on success, the test locks every field, enables Guardar and disables
''' Probar. Only the user SYSDBA can save, and a successful save closes the form.
''' </summary>
Public Class frmConexion
    Private Sub frmConexion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim infoConexion() As String

        ' The shared path is assigned before the stored values are fetched just below.
        Path_archivo_ini = App_Path() + "config.ini"

        cmbTipoConexion.Items.Add(New ItemData("Local", 0))
        cmbTipoConexion.Items.Add(New ItemData("Remota", 1))
        cmbTipoConexion.SelectedIndex = 0

        ' GetInfoConexionCap returns seven entries; index 4 is not used.
        infoConexion = GetInfoConexionCap()
        SeleccionarCmbByNombre(cmbTipoConexion, infoConexion(0))
        txtServidor.Text = infoConexion(1)
        txtCarpetaDatos.Text = infoConexion(2)
        txtUsuario.Text = infoConexion(3)
        txtContrasena.Text = infoConexion(5)
        txtEmpresa.Text = infoConexion(6)
        btnProbar.Enabled = True
        ' Assigning the password above raises TextChanged, which enables Guardar when both user
        ' and password are filled. This line disables it again, so saving still waits for a test.
        btnGuardar.Enabled = False
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtContrasena_TextChanged(sender As Object, e As EventArgs) Handles txtContrasena.TextChanged
        ' For example, user "SYSDBA" with an empty password leaves Guardar disabled.
        If txtContrasena.Text = "" Or txtUsuario.Text = "" Then
            btnGuardar.Enabled = False
        Else
            btnGuardar.Enabled = True
        End If
    End Sub

    Private Sub mnuAbrirConexión_Click(sender As Object, e As EventArgs)

        nueva_con = False
        frmNuevaConexion.ShowDialog()

    End Sub

    Private Sub mnuNuevaConexion_Click(sender As Object, e As EventArgs)

        nueva_con = True
        frmNuevaConexion.ShowDialog()

    End Sub

    Private Sub cmbTipoConexion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoConexion.SelectedIndexChanged
        If cmbTipoConexion.Text = "Local" Then
            ' A local connection is tested with an empty server value.
            txtServidor.Text = ""
            txtServidor.Enabled = False
        Else
            txtServidor.Enabled = True
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Any other user, even one that passed the test, gets a refusal and the form stays open.
        If txtUsuario.Text = "SYSDBA" Then
            GuardarConexionAdminPortalConfig()
            MsgBox("La conexión a la administración del Webservice fue guardada correctamente.",
                    MsgBoxStyle.Information)
            Me.Close()
        Else
            MsgBox("El usuario no tiene permiso para configurar esta aplicación.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnProbar_Click(sender As Object, e As EventArgs) Handles btnProbar.Click
        ConectarEmpresa(cmbTipoConexion.Text, txtServidor.Text, txtUsuario.Text, txtContrasena.Text, txtCarpetaDatos.Text, txtEmpresa.Text)
        ' The fields are locked only on success, so the saved values are the ones just tested. On
        ' failure, everything stays editable for another attempt.
        If HayConexionEmpresa() Then
            cmbTipoConexion.Enabled = False
            txtServidor.Enabled = False
            txtCarpetaDatos.Enabled = False
            txtUsuario.Enabled = False
            txtEmpresa.Enabled = False
            txtContrasena.Enabled = False
            btnGuardar.Enabled = True
            btnProbar.Enabled = False
            MsgBox("La conexión a la administración del webservice se realizó correctamente.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub frmConexion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
End Class
