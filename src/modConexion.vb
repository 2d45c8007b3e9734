Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Holds the state the connection form relies on: the config.ini path, at most one open company
''' connection and the values it was opened with.
''' </summary>
Module modConexion
    ''' <summary>
    ''' Reading and writing config.ini both use this path, and this module never assigns it, so it
    ''' must be set before either is called.
    ''' </summary>
    Public Path_archivo_ini As String
    Public nueva_con As Boolean

    ' Keys of config.ini, in the order of GetInfoConexionCap; index 4 is not used.
    Private ReadOnly ClavesConexion() As String = {"TipoConexion", "Servidor", "Carpeta", "Usuario", Nothing, "Contrasena", "Empresa"}
    Private conexionEmpresa As FbConnection
    ''' <summary>
    ''' Seven slots in the same order as ClavesConexion; until a connection succeeds they are
    ''' Nothing, which the &amp; in GuardarConexionAdminPortalConfig writes as empty values.
    ''' </summary>
    Private infoConexionEmpresa(6) As String

    ''' <summary>
    ''' A combo box shows an item through ToString, so this item's visible text is just the name
    ''' given.
    ''' </summary>
    Public Class ItemData
        Private ReadOnly nombre As String

        Public Sub New(nombre As String, valor As Integer)
            Me.nombre = nombre
        End Sub

        Public Overrides Function ToString() As String
            Return nombre
        End Function
    End Class

    Public Function App_Path() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Matches the visible text exactly and selects the first match; if nothing matches, the
    ''' current selection is left as it was.
    ''' </summary>
    Public Sub SeleccionarCmbByNombre(cmb As ComboBox, nombre As String)
        For i = 0 To cmb.Items.Count - 1
            If cmb.Items(i).ToString() = nombre Then
                cmb.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts from the defaults Local and SYSDBA and overwrites a slot for each line whose key is
    ''' known; headers, lines without '=' and unknown keys are skipped, and a repeated key keeps its
    ''' last value.
    ''' </summary>
    Public Function GetInfoConexionCap() As String()
        Dim infoConexion() As String = {"Local", "", "", "SYSDBA", "", "", ""}
        If IO.File.Exists(Path_archivo_ini) Then
            For Each linea In IO.File.ReadAllLines(Path_archivo_ini)
                ' The split stops at the first '=', so values may contain it: "Servidor=a=b" gives
                ' the key "Servidor" and the value "a=b".
                Dim partes = linea.Split(New Char() {"="c}, 2)
                Dim indice = Array.IndexOf(ClavesConexion, partes(0).Trim())
                If partes.Length = 2 AndAlso indice >= 0 Then infoConexion(indice) = partes(1).Trim()
            Next
        End If
        Return infoConexion
    End Function

    ''' <summary>
    ''' Rewrites the whole file with the header and every named key, taking values from the last
    ''' successful ConectarEmpresa; the unnamed index 4 is skipped.
    ''' </summary>
    Public Sub GuardarConexionAdminPortalConfig()
        Dim lineas As New List(Of String) From {"[ConexionAdminPortal]"}
        For i = 0 To ClavesConexion.Length - 1
            If ClavesConexion(i) IsNot Nothing Then lineas.Add(ClavesConexion(i) & "=" & infoConexionEmpresa(i))
        Next
        IO.File.WriteAllLines(Path_archivo_ini, lineas)
    End Sub

    ''' <summary>
    ''' Any earlier connection is disposed first, so a failed attempt leaves no connection at all;
    ''' for example "C:\Datos" and "EMPRESA1" open C:\Datos\EMPRESA1.FDB, and Local always uses
    ''' localhost.
    ''' </summary>
    Public Sub ConectarEmpresa(tipoConexion As String, servidor As String, usuario As String, contrasena As String, carpetaDatos As String, empresa As String)
        If conexionEmpresa IsNot Nothing Then conexionEmpresa.Dispose()
        conexionEmpresa = Nothing
        Dim cadena As New FbConnectionStringBuilder With {
            .DataSource = If(tipoConexion = "Local", "localhost", servidor),
            .Database = IO.Path.Combine(carpetaDatos, empresa & ".FDB"),
            .UserID = usuario,
            .Password = contrasena}
        Dim conexion As New FbConnection(cadena.ToString())
        Try
            conexion.Open()
            conexionEmpresa = conexion
            ' Recorded only after Open succeeds, so a later save writes exactly the values that
            ' connected, including the server text even for Local.
            infoConexionEmpresa = {tipoConexion, servidor, carpetaDatos, usuario, "", contrasena, empresa}
        Catch ex As Exception
            conexion.Dispose()
            ' The error is shown but not rethrown; callers learn the outcome from
            ' HayConexionEmpresa.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' True only after a successful connect, and only while that connection is still open.
    ''' </summary>
    Public Function HayConexionEmpresa() As Boolean
        Return conexionEmpresa IsNot Nothing AndAlso conexionEmpresa.State = ConnectionState.Open
    End Function
End Module
