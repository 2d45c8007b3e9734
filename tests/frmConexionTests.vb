Imports FirebirdSql.Data.FirebirdClient

' The tests drive frmConexion as the program shows it; config.ini lies beside the test assembly, and
' the company database is made on the Firebird server with SYSDBA's password from ISC_PASSWORD.
Public Class frmConexionTests
    Private ReadOnly archivoIni As String = AppDomain.CurrentDomain.BaseDirectory & "config.ini"
    Private Shared ReadOnly contrasena As String = Environment.GetEnvironmentVariable("ISC_PASSWORD")
    ''' <summary>
    ''' A shared field is initialised once for the class, so the company database is created once,
    ''' before the first test that needs the folder.
    ''' </summary>
    Private Shared ReadOnly carpetaDatos As String = CrearEmpresa()

    Private Shared Function CrearEmpresa() As String
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "ConfiguraConexionPortal.Tests")
        IO.Directory.CreateDirectory(carpeta)
        ' overwrite:=True replaces a database left over from an earlier run.
        FbConnection.CreateDatabase(New FbConnectionStringBuilder With {.DataSource = "localhost",
            .Database = IO.Path.Combine(carpeta, "EMPRESA1.FDB"), .UserID = "SYSDBA", .Password = contrasena}.ToString(),
            overwrite:=True)
        Return carpeta
    End Function

    ''' <summary>
    ''' The ini file is deleted first so no test sees another test's settings; calling it with no
    ''' lines means the form starts with no config file at all, and Show raises Load.
    ''' </summary>
    Private Function Abrir(ParamArray lineasIni() As String) As frmConexion
        IO.File.Delete(archivoIni)
        If lineasIni.Length > 0 Then IO.File.WriteAllLines(archivoIni, lineasIni)
        Dim form As New frmConexion()
        form.Show()
        Return form
    End Function

    ' Runs the action and closes the message box that it shows; returns the message, Nothing if none.
    ' Mono's message box form keeps its text in the non-public property UIAMessage.
    Private Function Mensaje(accion As Action) As String
        Dim texto As String = Nothing
        ' A forms timer ticks on the UI thread, and a modal message box keeps dispatching
        ' messages, so every 100 ms the tick can read and close the box, letting accion return; if
        ' several boxes appear, the last text wins.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   ' ToList takes a snapshot because closing a form changes
                                   ' Application.OpenForms during the loop.
                                   For Each caja As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                       texto = caja.GetType().GetProperty("UIAMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(caja)
                                       caja.Close()
                                   Next
                               End Sub
        reloj.Start()
        accion()
        ' Disposing stops the timer, so it cannot close a dialog from a later step.
        reloj.Dispose()
        Return texto
    End Function

    ''' <summary>
    ''' Index 0 is Local and 1 is Remota, the order the first test asserts; Remota points at
    ''' localhost, so both kinds reach the same test server.
    ''' </summary>
    Private Sub Llenar(form As frmConexion, tipo As String, clave As String)
        form.cmbTipoConexion.SelectedIndex = If(tipo = "Local", 0, 1)
        form.txtServidor.Text = If(tipo = "Local", "", "localhost")
        form.txtCarpetaDatos.Text = carpetaDatos
        form.txtEmpresa.Text = "EMPRESA1"
        form.txtContrasena.Text = clave
    End Sub

    ''' <summary>
    ''' Covers a missing file (no lines) and a file whose TipoConexion is not in the list; both are
    ''' expected to fall back to Local.
    ''' </summary>
    <Theory>
    <InlineData()>
    <InlineData("[ConexionAdminPortal]", "TipoConexion=Otra")>
    Public Sub Inicio_SinConfiguracionValida_MuestraLocalYSysdba(ParamArray lineasIni() As String)
        Dim form = Abrir(lineasIni)
        Assert.Equal({"Local", "Remota"}, form.cmbTipoConexion.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        Assert.Equal("Local", form.cmbTipoConexion.Text)
        Assert.False(form.txtServidor.Enabled)
        Assert.Equal("SYSDBA", form.txtUsuario.Text)
        Assert.Equal("", form.txtContrasena.Text)
        Assert.True(form.btnProbar.Enabled)
        Assert.False(form.btnGuardar.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Inicio_ConConfiguracionRemota_MuestraLosValoresGuardados()
        ' There is no Usuario line, so the default SYSDBA is expected to remain.
        Dim form = Abrir("[ConexionAdminPortal]", "TipoConexion=Remota", "Servidor=servidor1", "Carpeta=C:\Datos",
                         "Contrasena=clave", "Empresa=EMPRESA1")
        Assert.Equal("Remota", form.cmbTipoConexion.Text)
        Assert.True(form.txtServidor.Enabled)
        Assert.Equal({"servidor1", "C:\Datos", "SYSDBA", "clave", "EMPRESA1"},
                     {form.txtServidor.Text, form.txtCarpetaDatos.Text, form.txtUsuario.Text, form.txtContrasena.Text, form.txtEmpresa.Text})
        Assert.False(form.btnGuardar.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub TipoConexion_LocalLimpiaYDeshabilitaServidor_RemotaLoHabilita()
        ' There is no section header; GetInfoConexionCap ignores headers either way.
        Dim form = Abrir("TipoConexion=Remota", "Servidor=servidor1")
        form.cmbTipoConexion.SelectedIndex = 0
        Assert.Equal("", form.txtServidor.Text)
        Assert.False(form.txtServidor.Enabled)
        form.cmbTipoConexion.SelectedIndex = 1
        Assert.True(form.txtServidor.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Contrasena_HabilitaGuardarYVaciaLoDeshabilita()
        Dim form = Abrir()
        form.txtContrasena.Text = "clave"
        Assert.True(form.btnGuardar.Enabled)
        form.txtContrasena.Text = ""
        Assert.False(form.btnGuardar.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Cancelar_CierraLaVentana()
        Dim form = Abrir()
        form.btnCancelar.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Probar_ConexionRemotaCorrecta_BloqueaLosCamposYHabilitaGuardar()
        Dim form = Abrir()
        Llenar(form, "Remota", contrasena)
        Assert.Equal("La conexión a la administración del webservice se realizó correctamente.",
                     Mensaje(AddressOf form.btnProbar.PerformClick))
        Assert.False(form.cmbTipoConexion.Enabled Or form.txtServidor.Enabled Or form.txtCarpetaDatos.Enabled Or
                     form.txtEmpresa.Enabled Or form.txtContrasena.Enabled Or form.btnProbar.Enabled)
        Assert.True(form.btnGuardar.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Probar_ContrasenaIncorrecta_MuestraElErrorYNoBloqueaNada()
        Dim form = Abrir()
        Llenar(form, "Remota", "incorrecta")
        ' The Firebird error for a wrong password mentions "password"; Guardar is still expected
        ' to be enabled because the password box is not empty.
        Assert.Contains("password", Mensaje(AddressOf form.btnProbar.PerformClick))
        Assert.True(form.cmbTipoConexion.Enabled And form.txtServidor.Enabled And form.txtContrasena.Enabled And form.btnProbar.Enabled)
        Assert.True(form.btnGuardar.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Guardar_TrasProbar_EscribeConfigIniYElSiguienteInicioLoMuestra()
        Dim form = Abrir()
        Llenar(form, "Local", contrasena)
        ' Probing first is what records the connection values that Guardar writes; the message
        ' itself is discarded.
        Mensaje(AddressOf form.btnProbar.PerformClick)
        Assert.Equal("La conexión a la administración del Webservice fue guardada correctamente.",
                     Mensaje(AddressOf form.btnGuardar.PerformClick))
        Assert.True(form.IsDisposed)
        Dim lineasIni = IO.File.ReadAllLines(archivoIni)
        Assert.Contains("Carpeta=" & carpetaDatos, lineasIni)
        Assert.Contains("Contrasena=" & contrasena, lineasIni)
        ' A fresh form reads the file that was just written, proving a full round trip.
        Dim siguiente As New frmConexion()
        siguiente.Show()
        Assert.Equal({"Local", "", carpetaDatos, "EMPRESA1", "SYSDBA", contrasena},
                     {siguiente.cmbTipoConexion.Text, siguiente.txtServidor.Text, siguiente.txtCarpetaDatos.Text,
                      siguiente.txtEmpresa.Text, siguiente.txtUsuario.Text, siguiente.txtContrasena.Text})
        siguiente.Dispose()
    End Sub

    <Fact>
    Public Sub Guardar_ConOtroUsuario_RechazaYNoEscribe()
        ' With Usuario=OTRO and no probe, saving is expected to refuse, leave the file byte for
        ' byte unchanged and keep the form open.
        Dim form = Abrir("[ConexionAdminPortal]", "Usuario=OTRO", "Empresa=EMPRESA1")
        Dim antes = IO.File.ReadAllText(archivoIni)
        form.txtContrasena.Text = "clave"
        Assert.Equal("El usuario no tiene permiso para configurar esta aplicación.", Mensaje(AddressOf form.btnGuardar.PerformClick))
        Assert.Equal(antes, IO.File.ReadAllText(archivoIni))
        Assert.False(form.IsDisposed)
        form.Dispose()
    End Sub
End Class
