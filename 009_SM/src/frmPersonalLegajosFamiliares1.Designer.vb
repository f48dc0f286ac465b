<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosFamiliares1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdBorrarFamiliar = New System.Windows.Forms.Button()
        Me.cmdModificarFamiliar = New System.Windows.Forms.Button()
        Me.cmdNuevoFamiliar = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcApellido_casado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEdad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacionalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcParentesco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEstudio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAnio_lectivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_constancia_escolar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSalud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAlta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAdherente_os = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcAdherente_sf = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcGrupo_familiar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdBorrarFamiliar
        '
        Me.cmdBorrarFamiliar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarFamiliar.Location = New System.Drawing.Point(881, 70)
        Me.cmdBorrarFamiliar.Name = "cmdBorrarFamiliar"
        Me.cmdBorrarFamiliar.Size = New System.Drawing.Size(90, 28)
        Me.cmdBorrarFamiliar.TabIndex = 7
        Me.cmdBorrarFamiliar.Text = "&Eliminar"
        Me.cmdBorrarFamiliar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarFamiliar.UseVisualStyleBackColor = True
        '
        'cmdModificarFamiliar
        '
        Me.cmdModificarFamiliar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarFamiliar.Location = New System.Drawing.Point(881, 41)
        Me.cmdModificarFamiliar.Name = "cmdModificarFamiliar"
        Me.cmdModificarFamiliar.Size = New System.Drawing.Size(90, 28)
        Me.cmdModificarFamiliar.TabIndex = 6
        Me.cmdModificarFamiliar.Text = "&Modificar"
        Me.cmdModificarFamiliar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarFamiliar.UseVisualStyleBackColor = True
        '
        'cmdNuevoFamiliar
        '
        Me.cmdNuevoFamiliar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoFamiliar.Location = New System.Drawing.Point(881, 12)
        Me.cmdNuevoFamiliar.Name = "cmdNuevoFamiliar"
        Me.cmdNuevoFamiliar.Size = New System.Drawing.Size(90, 28)
        Me.cmdNuevoFamiliar.TabIndex = 5
        Me.cmdNuevoFamiliar.Text = "&Nuevo"
        Me.cmdNuevoFamiliar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoFamiliar.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcActivo, Me.dgcNombre, Me.dgcApellido_casado, Me.dgcTipo_documento, Me.dgcNumero_documento, Me.dgcNacimiento, Me.dgcEdad, Me.dgcSexo, Me.dgcNacionalidad, Me.dgcParentesco, Me.dgcEstudio, Me.dgcAnio_lectivo, Me.dgcTipo_constancia_escolar, Me.dgcSalud, Me.dgcAlta, Me.dgcAdherente_os, Me.dgcAdherente_sf, Me.dgcGrupo_familiar})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dg.Size = New System.Drawing.Size(860, 413)
        Me.dg.TabIndex = 4
        '
        'dgcActivo
        '
        Me.dgcActivo.DataPropertyName = "ACTIVO"
        Me.dgcActivo.HeaderText = "ACTIVO"
        Me.dgcActivo.Name = "dgcActivo"
        Me.dgcActivo.ReadOnly = True
        Me.dgcActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcActivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcActivo.Width = 50
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 180
        '
        'dgcApellido_casado
        '
        Me.dgcApellido_casado.DataPropertyName = "APELLIDO_CASADO"
        Me.dgcApellido_casado.HeaderText = "APELLIDO CASADO"
        Me.dgcApellido_casado.Name = "dgcApellido_casado"
        Me.dgcApellido_casado.ReadOnly = True
        Me.dgcApellido_casado.Visible = False
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "TIPO_DOCUMENTO"
        Me.dgcTipo_documento.HeaderText = "T.DOC."
        Me.dgcTipo_documento.Name = "dgcTipo_documento"
        Me.dgcTipo_documento.ReadOnly = True
        Me.dgcTipo_documento.Width = 80
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.HeaderText = "Nº DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 120
        '
        'dgcNacimiento
        '
        Me.dgcNacimiento.DataPropertyName = "NACIMIENTO"
        Me.dgcNacimiento.HeaderText = "NACIMIENTO"
        Me.dgcNacimiento.Name = "dgcNacimiento"
        Me.dgcNacimiento.ReadOnly = True
        '
        'dgcEdad
        '
        Me.dgcEdad.DataPropertyName = "EDAD"
        Me.dgcEdad.HeaderText = "EDAD"
        Me.dgcEdad.Name = "dgcEdad"
        Me.dgcEdad.ReadOnly = True
        Me.dgcEdad.Width = 80
        '
        'dgcSexo
        '
        Me.dgcSexo.DataPropertyName = "SEXO"
        Me.dgcSexo.HeaderText = "SEXO"
        Me.dgcSexo.Name = "dgcSexo"
        Me.dgcSexo.ReadOnly = True
        Me.dgcSexo.Width = 80
        '
        'dgcNacionalidad
        '
        Me.dgcNacionalidad.DataPropertyName = "NACIONALIDAD"
        Me.dgcNacionalidad.HeaderText = "NACIONALIDAD"
        Me.dgcNacionalidad.Name = "dgcNacionalidad"
        Me.dgcNacionalidad.ReadOnly = True
        Me.dgcNacionalidad.Width = 150
        '
        'dgcParentesco
        '
        Me.dgcParentesco.DataPropertyName = "PARENTESCO"
        Me.dgcParentesco.HeaderText = "PARENTESCO"
        Me.dgcParentesco.Name = "dgcParentesco"
        Me.dgcParentesco.ReadOnly = True
        '
        'dgcEstudio
        '
        Me.dgcEstudio.DataPropertyName = "ESTUDIO"
        Me.dgcEstudio.HeaderText = "ESCOLARIDAD"
        Me.dgcEstudio.Name = "dgcEstudio"
        Me.dgcEstudio.ReadOnly = True
        '
        'dgcAnio_lectivo
        '
        Me.dgcAnio_lectivo.DataPropertyName = "ANIO_LECTIVO"
        Me.dgcAnio_lectivo.HeaderText = "AÑO LECTIVO"
        Me.dgcAnio_lectivo.Name = "dgcAnio_lectivo"
        Me.dgcAnio_lectivo.ReadOnly = True
        Me.dgcAnio_lectivo.Width = 110
        '
        'dgcTipo_constancia_escolar
        '
        Me.dgcTipo_constancia_escolar.DataPropertyName = "DESCRIPCION_TIPO_CONSTANCIA_ESCOLAR"
        Me.dgcTipo_constancia_escolar.HeaderText = "CONSTANCIA ESCOLAR"
        Me.dgcTipo_constancia_escolar.Name = "dgcTipo_constancia_escolar"
        Me.dgcTipo_constancia_escolar.ReadOnly = True
        Me.dgcTipo_constancia_escolar.Width = 160
        '
        'dgcSalud
        '
        Me.dgcSalud.DataPropertyName = "SALUD"
        Me.dgcSalud.HeaderText = "SALUD"
        Me.dgcSalud.Name = "dgcSalud"
        Me.dgcSalud.ReadOnly = True
        '
        'dgcAlta
        '
        Me.dgcAlta.DataPropertyName = "ALTA"
        Me.dgcAlta.HeaderText = "ALTA"
        Me.dgcAlta.Name = "dgcAlta"
        Me.dgcAlta.ReadOnly = True
        '
        'dgcAdherente_os
        '
        Me.dgcAdherente_os.DataPropertyName = "ADHERENTE_OS"
        Me.dgcAdherente_os.HeaderText = "ADHERENTE OS"
        Me.dgcAdherente_os.Name = "dgcAdherente_os"
        Me.dgcAdherente_os.ReadOnly = True
        Me.dgcAdherente_os.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcAdherente_os.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcAdherente_os.Width = 120
        '
        'dgcAdherente_sf
        '
        Me.dgcAdherente_sf.DataPropertyName = "ADHERENTE_SF"
        Me.dgcAdherente_sf.HeaderText = "ADHERENTE SF"
        Me.dgcAdherente_sf.Name = "dgcAdherente_sf"
        Me.dgcAdherente_sf.ReadOnly = True
        Me.dgcAdherente_sf.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcAdherente_sf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcAdherente_sf.Width = 120
        '
        'dgcGrupo_familiar
        '
        Me.dgcGrupo_familiar.DataPropertyName = "GRUPO_FAMILIAR"
        Me.dgcGrupo_familiar.HeaderText = "G. FAMILIAR"
        Me.dgcGrupo_familiar.Name = "dgcGrupo_familiar"
        Me.dgcGrupo_familiar.ReadOnly = True
        Me.dgcGrupo_familiar.Width = 120
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(881, 397)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
        Me.cmdSalir.TabIndex = 8
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmPersonalLegajosFamiliares1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(986, 443)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrarFamiliar)
        Me.Controls.Add(Me.cmdModificarFamiliar)
        Me.Controls.Add(Me.cmdNuevoFamiliar)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmPersonalLegajosFamiliares1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grupo familiar"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdBorrarFamiliar As System.Windows.Forms.Button
    Friend WithEvents cmdModificarFamiliar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevoFamiliar As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dgcActivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcApellido_casado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEdad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSexo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacionalidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcParentesco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEstudio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAnio_lectivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_constancia_escolar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSalud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAlta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAdherente_os As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcAdherente_sf As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcGrupo_familiar As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
