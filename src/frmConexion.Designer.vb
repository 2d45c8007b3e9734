<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConexion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConexion))
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblEscriba = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblContraseña = New System.Windows.Forms.Label()
        Me.txtContrasena = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.lblTipoConexion = New System.Windows.Forms.Label()
        Me.cmbTipoConexion = New System.Windows.Forms.ComboBox()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.txtCarpetaDatos = New System.Windows.Forms.TextBox()
        Me.lblCarpetaDatos = New System.Windows.Forms.Label()
        Me.btnProbar = New System.Windows.Forms.Button()
        Me.txtEmpresa = New System.Windows.Forms.TextBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(80, 12)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(265, 76)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'lblEscriba
        '
        Me.lblEscriba.AutoSize = True
        Me.lblEscriba.Location = New System.Drawing.Point(14, 97)
        Me.lblEscriba.Name = "lblEscriba"
        Me.lblEscriba.Size = New System.Drawing.Size(373, 17)
        Me.lblEscriba.TabIndex = 1
        Me.lblEscriba.Text = "Configure la conexión a la Administración del Portal:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(12, 258)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(67, 17)
        Me.lblUsuario.TabIndex = 2
        Me.lblUsuario.Text = "Usuario:"
        '
        'lblContraseña
        '
        Me.lblContraseña.AutoSize = True
        Me.lblContraseña.Location = New System.Drawing.Point(12, 288)
        Me.lblContraseña.Name = "lblContraseña"
        Me.lblContraseña.Size = New System.Drawing.Size(89, 17)
        Me.lblContraseña.TabIndex = 3
        Me.lblContraseña.Text = "Contaseña:"
        '
        'txtContrasena
        '
        Me.txtContrasena.Location = New System.Drawing.Point(112, 280)
        Me.txtContrasena.Name = "txtContrasena"
        Me.txtContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContrasena.Size = New System.Drawing.Size(181, 24)
        Me.txtContrasena.TabIndex = 5
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(112, 250)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.ReadOnly = True
        Me.txtUsuario.Size = New System.Drawing.Size(181, 24)
        Me.txtUsuario.TabIndex = 4
        Me.txtUsuario.Text = "SYSDBA"
        '
        'btnGuardar
        '
        Me.btnGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Location = New System.Drawing.Point(314, 154)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(87, 23)
        Me.btnGuardar.TabIndex = 7
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(314, 184)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(87, 23)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'lblTipoConexion
        '
        Me.lblTipoConexion.Location = New System.Drawing.Point(14, 128)
        Me.lblTipoConexion.Name = "lblTipoConexion"
        Me.lblTipoConexion.Size = New System.Drawing.Size(71, 34)
        Me.lblTipoConexion.TabIndex = 6
        Me.lblTipoConexion.Text = "Tipo de conexión:"
        '
        'cmbTipoConexion
        '
        Me.cmbTipoConexion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoConexion.FormattingEnabled = True
        Me.cmbTipoConexion.Location = New System.Drawing.Point(112, 130)
        Me.cmbTipoConexion.Name = "cmbTipoConexion"
        Me.cmbTipoConexion.Size = New System.Drawing.Size(181, 25)
        Me.cmbTipoConexion.TabIndex = 0
        '
        'txtServidor
        '
        Me.txtServidor.Location = New System.Drawing.Point(112, 160)
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Size = New System.Drawing.Size(181, 24)
        Me.txtServidor.TabIndex = 1
        '
        'lblServidor
        '
        Me.lblServidor.AutoSize = True
        Me.lblServidor.Location = New System.Drawing.Point(12, 167)
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.Size = New System.Drawing.Size(73, 17)
        Me.lblServidor.TabIndex = 8
        Me.lblServidor.Text = "Servidor:"
        '
        'txtCarpetaDatos
        '
        Me.txtCarpetaDatos.Location = New System.Drawing.Point(112, 190)
        Me.txtCarpetaDatos.Name = "txtCarpetaDatos"
        Me.txtCarpetaDatos.Size = New System.Drawing.Size(181, 24)
        Me.txtCarpetaDatos.TabIndex = 2
        '
        'lblCarpetaDatos
        '
        Me.lblCarpetaDatos.Location = New System.Drawing.Point(12, 193)
        Me.lblCarpetaDatos.Name = "lblCarpetaDatos"
        Me.lblCarpetaDatos.Size = New System.Drawing.Size(91, 21)
        Me.lblCarpetaDatos.TabIndex = 10
        Me.lblCarpetaDatos.Text = "Carpeta:"
        '
        'btnProbar
        '
        Me.btnProbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnProbar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnProbar.Location = New System.Drawing.Point(314, 128)
        Me.btnProbar.Name = "btnProbar"
        Me.btnProbar.Size = New System.Drawing.Size(87, 23)
        Me.btnProbar.TabIndex = 6
        Me.btnProbar.Text = "Probar"
        Me.btnProbar.UseVisualStyleBackColor = True
        '
        'txtEmpresa
        '
        Me.txtEmpresa.Location = New System.Drawing.Point(112, 220)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(181, 24)
        Me.txtEmpresa.TabIndex = 3
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Location = New System.Drawing.Point(14, 223)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(77, 21)
        Me.lblEmpresa.TabIndex = 12
        Me.lblEmpresa.Text = "Empresa:"
        '
        'frmConexion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(410, 312)
        Me.Controls.Add(Me.txtEmpresa)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.btnProbar)
        Me.Controls.Add(Me.txtCarpetaDatos)
        Me.Controls.Add(Me.lblCarpetaDatos)
        Me.Controls.Add(Me.txtServidor)
        Me.Controls.Add(Me.lblServidor)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.cmbTipoConexion)
        Me.Controls.Add(Me.lblTipoConexion)
        Me.Controls.Add(Me.txtContrasena)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lblContraseña)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.lblEscriba)
        Me.Controls.Add(Me.picLogo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConexion"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bienvenido"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents lblEscriba As Label
    Friend WithEvents lblUsuario As Label
    Friend WithEvents lblContraseña As Label
    Friend WithEvents txtContrasena As TextBox
    Friend WithEvents txtUsuario As TextBox
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents lblTipoConexion As Label
    Friend WithEvents cmbTipoConexion As ComboBox
    Friend WithEvents txtServidor As TextBox
    Friend WithEvents lblServidor As Label
    Friend WithEvents txtCarpetaDatos As TextBox
    Friend WithEvents lblCarpetaDatos As Label
    Friend WithEvents btnProbar As Button
    Friend WithEvents txtEmpresa As TextBox
    Friend WithEvents lblEmpresa As Label
End Class
