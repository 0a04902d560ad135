<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCba_ConCli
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_ConCli))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCli = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Clave = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.NomCli = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.NombCom = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsCancelar = New System.Windows.Forms.ToolStripButton
        Me.tsInsertar = New System.Windows.Forms.ToolStripButton
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReg = New System.Windows.Forms.Label
        Me.grdCli2 = New System.Windows.Forms.DataGridView
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Grupo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NomCom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Rfc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Copia = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCli2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(12, 624)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(92, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 68
        Me.PicLogo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(755, 608)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 48)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(214, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(214, 20)
        Me.txtNombre.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 576)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        '
        'grdCli
        '
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionText = "Clientes"
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(19, 19)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(958, 551)
        Me.grdCli.TabIndex = 1
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Clave, Me.NomCli, Me.NombCom})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tblCli"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Clave
        '
        Me.Clave.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Clave.Format = ""
        Me.Clave.FormatInfo = Nothing
        Me.Clave.HeaderText = "Clave"
        Me.Clave.MappingName = "aCve"
        Me.Clave.NullText = ""
        Me.Clave.ReadOnly = True
        Me.Clave.Width = 40
        '
        'NomCli
        '
        Me.NomCli.Format = ""
        Me.NomCli.FormatInfo = Nothing
        Me.NomCli.HeaderText = "   Nombre del cliente"
        Me.NomCli.MappingName = "aNom"
        Me.NomCli.NullText = ""
        Me.NomCli.ReadOnly = True
        Me.NomCli.Width = 468
        '
        'NombCom
        '
        Me.NombCom.Format = ""
        Me.NombCom.FormatInfo = Nothing
        Me.NombCom.HeaderText = "Nombre comercial"
        Me.NombCom.MappingName = "aNomCom"
        Me.NombCom.NullText = ""
        Me.NombCom.ReadOnly = True
        Me.NombCom.Width = 400
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCancelar, Me.tsInsertar, Me.tsImprimir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 70
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsCancelar
        '
        Me.tsCancelar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCancelar.Image = CType(resources.GetObject("tsCancelar.Image"), System.Drawing.Image)
        Me.tsCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCancelar.Name = "tsCancelar"
        Me.tsCancelar.Size = New System.Drawing.Size(23, 22)
        Me.tsCancelar.ToolTipText = "Exhibe Todo"
        '
        'tsInsertar
        '
        Me.tsInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInsertar.Image = CType(resources.GetObject("tsInsertar.Image"), System.Drawing.Image)
        Me.tsInsertar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInsertar.Name = "tsInsertar"
        Me.tsInsertar.Size = New System.Drawing.Size(23, 22)
        Me.tsInsertar.ToolTipText = "Insertar"
        '
        'tsImprimir
        '
        Me.tsImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsImprimir.Image = CType(resources.GetObject("tsImprimir.Image"), System.Drawing.Image)
        Me.tsImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImprimir.Name = "tsImprimir"
        Me.tsImprimir.Size = New System.Drawing.Size(23, 22)
        Me.tsImprimir.ToolTipText = "Imprimir"
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'lblReg
        '
        Me.lblReg.AutoSize = True
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(716, 616)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(33, 15)
        Me.lblReg.TabIndex = 72
        Me.lblReg.Text = "9999"
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de clientes")
        '
        'grdCli2
        '
        Me.grdCli2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdCli2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCli2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Numero, Me.Grupo, Me.Nombre, Me.NomCom, Me.Rfc, Me.Email, Me.Copia})
        Me.grdCli2.DataMember = "tblCli"
        Me.grdCli2.Location = New System.Drawing.Point(148, 620)
        Me.grdCli2.Name = "grdCli2"
        Me.grdCli2.ReadOnly = True
        Me.grdCli2.Size = New System.Drawing.Size(113, 36)
        Me.grdCli2.TabIndex = 71
        Me.grdCli2.Visible = False
        '
        'Numero
        '
        Me.Numero.DataPropertyName = "aCve"
        Me.Numero.HeaderText = "Clave"
        Me.Numero.MaxInputLength = 5
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Width = 40
        '
        'Grupo
        '
        Me.Grupo.DataPropertyName = "aGpo"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Grupo.DefaultCellStyle = DataGridViewCellStyle1
        Me.Grupo.HeaderText = "Gpo"
        Me.Grupo.MaxInputLength = 3
        Me.Grupo.Name = "Grupo"
        Me.Grupo.ReadOnly = True
        Me.Grupo.Width = 35
        '
        'Nombre
        '
        Me.Nombre.DataPropertyName = "aNom"
        Me.Nombre.HeaderText = "       Nombre del cliente"
        Me.Nombre.MaxInputLength = 80
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 230
        '
        'NomCom
        '
        Me.NomCom.DataPropertyName = "aNomCom"
        Me.NomCom.HeaderText = "        Nombre Comercial"
        Me.NomCom.MaxInputLength = 80
        Me.NomCom.Name = "NomCom"
        Me.NomCom.ReadOnly = True
        Me.NomCom.Width = 190
        '
        'Rfc
        '
        Me.Rfc.DataPropertyName = "aRfc"
        Me.Rfc.HeaderText = "       Rfc"
        Me.Rfc.MaxInputLength = 20
        Me.Rfc.Name = "Rfc"
        Me.Rfc.ReadOnly = True
        Me.Rfc.Width = 95
        '
        'Email
        '
        Me.Email.DataPropertyName = "aEma"
        Me.Email.HeaderText = "Correo electrónico"
        Me.Email.MaxInputLength = 40
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        Me.Email.Width = 160
        '
        'Copia
        '
        Me.Copia.DataPropertyName = "aCC"
        Me.Copia.HeaderText = "Con Copia"
        Me.Copia.MaxInputLength = 40
        Me.Copia.Name = "Copia"
        Me.Copia.ReadOnly = True
        Me.Copia.Width = 160
        '
        'frmCba_ConCli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 668)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.grdCli2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCba_ConCli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - Consultar Clientes"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCli2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomCli As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombCom As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdCli2 As System.Windows.Forms.DataGridView
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rfc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Copia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblReg As System.Windows.Forms.Label
End Class
