<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCrearNodos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCrearNodos))
        Me.txtNomNodo = New System.Windows.Forms.TextBox()
        Me.txtPosicion = New System.Windows.Forms.TextBox()
        Me.Lb = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.cmdEliminarProveedor = New System.Windows.Forms.Button()
        Me.chkRaiz = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbPrograma = New System.Windows.Forms.ComboBox()
        Me.cbTipoPrograma = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtNomNodo
        '
        Me.txtNomNodo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtNomNodo.Location = New System.Drawing.Point(325, 84)
        Me.txtNomNodo.MaxLength = 100
        Me.txtNomNodo.Multiline = True
        Me.txtNomNodo.Name = "txtNomNodo"
        Me.txtNomNodo.Size = New System.Drawing.Size(322, 48)
        Me.txtNomNodo.TabIndex = 0
        '
        'txtPosicion
        '
        Me.txtPosicion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtPosicion.Location = New System.Drawing.Point(506, 175)
        Me.txtPosicion.Name = "txtPosicion"
        Me.txtPosicion.Size = New System.Drawing.Size(27, 24)
        Me.txtPosicion.TabIndex = 26
        Me.txtPosicion.Visible = False
        '
        'Lb
        '
        Me.Lb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Lb.ForeColor = System.Drawing.Color.Black
        Me.Lb.Location = New System.Drawing.Point(325, 137)
        Me.Lb.Name = "Lb"
        Me.Lb.Size = New System.Drawing.Size(97, 27)
        Me.Lb.TabIndex = 25
        Me.Lb.Text = "Respuesta"
        Me.Lb.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Lb.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(325, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 21)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Nombre Nodo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.Location = New System.Drawing.Point(502, 345)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(93, 32)
        Me.cmdCancelar.TabIndex = 23
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.Location = New System.Drawing.Point(332, 345)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(138, 32)
        Me.cmdAceptar.TabIndex = 22
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitulo.Location = New System.Drawing.Point(10, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(639, 28)
        Me.lblTitulo.TabIndex = 19
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdEliminarProveedor
        '
        Me.cmdEliminarProveedor.BackColor = System.Drawing.Color.White
        Me.cmdEliminarProveedor.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminarProveedor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdEliminarProveedor.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminarProveedor.Image = CType(resources.GetObject("cmdEliminarProveedor.Image"), System.Drawing.Image)
        Me.cmdEliminarProveedor.Location = New System.Drawing.Point(17, 3)
        Me.cmdEliminarProveedor.Name = "cmdEliminarProveedor"
        Me.cmdEliminarProveedor.Size = New System.Drawing.Size(138, 28)
        Me.cmdEliminarProveedor.TabIndex = 78
        Me.cmdEliminarProveedor.Text = "BORRAR"
        Me.cmdEliminarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEliminarProveedor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEliminarProveedor.UseVisualStyleBackColor = True
        '
        'chkRaiz
        '
        Me.chkRaiz.AutoSize = True
        Me.chkRaiz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.chkRaiz.Location = New System.Drawing.Point(325, 229)
        Me.chkRaiz.Name = "chkRaiz"
        Me.chkRaiz.Size = New System.Drawing.Size(90, 20)
        Me.chkRaiz.TabIndex = 86
        Me.chkRaiz.Text = "Nuevo Nodo"
        Me.chkRaiz.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(117, 345)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 32)
        Me.Button1.TabIndex = 93
        Me.Button1.Text = "INFORMACION"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbPrograma
        '
        Me.cbPrograma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbPrograma.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cbPrograma.FormattingEnabled = True
        Me.cbPrograma.Location = New System.Drawing.Point(94, 138)
        Me.cbPrograma.Name = "cbPrograma"
        Me.cbPrograma.Size = New System.Drawing.Size(203, 24)
        Me.cbPrograma.TabIndex = 121
        '
        'cbTipoPrograma
        '
        Me.cbTipoPrograma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTipoPrograma.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cbTipoPrograma.FormattingEnabled = True
        Me.cbTipoPrograma.Location = New System.Drawing.Point(94, 170)
        Me.cbTipoPrograma.Name = "cbTipoPrograma"
        Me.cbTipoPrograma.Size = New System.Drawing.Size(203, 24)
        Me.cbTipoPrograma.TabIndex = 120
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(26, 169)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 27)
        Me.Label21.TabIndex = 119
        Me.Label21.Text = "Tipo"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(25, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 27)
        Me.Label2.TabIndex = 118
        Me.Label2.Text = "Programa"
        '
        'FrmCrearNodos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 387)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cbTipoPrograma)
        Me.Controls.Add(Me.cbPrograma)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkRaiz)
        Me.Controls.Add(Me.cmdEliminarProveedor)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.txtNomNodo)
        Me.Controls.Add(Me.txtPosicion)
        Me.Controls.Add(Me.Lb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmCrearNodos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmCrearNodos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtNomNodo As TextBox
    Friend WithEvents txtPosicion As TextBox
    Friend WithEvents Lb As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents cmdEliminarProveedor As Button
    Friend WithEvents chkRaiz As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents cbPrograma As ComboBox
    Friend WithEvents cbTipoPrograma As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label2 As Label
End Class
