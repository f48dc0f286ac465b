Partial Class frmListadosDeclaracionesJuradasSICOSS41
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(6, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(334, 13)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "DIFERENCIA RUBRO III - REMUNERACION 9: Error por diferencias."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.txtError_por_legajos_invalidos)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 274)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(950, 50)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "VI - ERRORES"
        '
        'txtError_por_legajos_invalidos
        '
        Me.txtError_por_legajos_invalidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtError_por_legajos_invalidos.BackColor = System.Drawing.Color.White
        Me.txtError_por_legajos_invalidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtError_por_legajos_invalidos.ForeColor = System.Drawing.Color.Black
        Me.txtError_por_legajos_invalidos.Location = New System.Drawing.Point(812, 18)
        Me.txtError_por_legajos_invalidos.Multiline = True
        Me.txtError_por_legajos_invalidos.Name = "txtError_por_legajos_invalidos"
        Me.txtError_por_legajos_invalidos.Size = New System.Drawing.Size(132, 20)
        Me.txtError_por_legajos_invalidos.TabIndex = 38
        Me.txtError_por_legajos_invalidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtError_por_legajos_invalidos, "Ver la solapa de Errores.")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(249, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "TOTAL REMUN. 9 EN REGISTROS CON ERROR"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPagePadron
        '
        Me.TabPagePadron.Controls.Add(Me.Label14)
        Me.TabPagePadron.Controls.Add(Me.dgPadron)
        Me.TabPagePadron.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePadron.Name = "TabPagePadron"
        Me.TabPagePadron.Size = New System.Drawing.Size(965, 608)
        Me.TabPagePadron.TabIndex = 3
        Me.TabPagePadron.Text = "Padrón del mes"
        Me.TabPagePadron.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(445, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Incluye al conjunto de legajos cuyos contratos comprenden el período activo"
        '
        'dgPadron
        '
        Me.dgPadron.AllowUserToAddRows = False
        Me.dgPadron.AllowUserToDeleteRows = False
        Me.dgPadron.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPadron.BackgroundColor = System.Drawing.Color.White
        Me.dgPadron.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPadron.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgPadron.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPadron.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.Column18, Me.Column23, Me.DataGridViewTextBoxColumn14, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column31, Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column36, Me.Column37, Me.Column38, Me.Column39, Me.Column40, Me.Column41, Me.Column42, Me.Column43, Me.Column44, Me.Column45, Me.DataGridViewTextBoxColumn15, Me.Column46, Me.Column60, Me.Column48, Me.Column47, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.Column24, Me.DataGridViewTextBoxColumn27, Me.Column49, Me.Column50, Me.Column51, Me.Column52, Me.Column53, Me.Column54, Me.Column55, Me.Column56, Me.Column57, Me.Column58, Me.Column59})
        Me.dgPadron.Location = New System.Drawing.Point(4, 45)
        Me.dgPadron.Name = "dgPadron"
        Me.dgPadron.ReadOnly = True
        Me.dgPadron.Size = New System.Drawing.Size(958, 560)
        Me.dgPadron.TabIndex = 10
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn5.Frozen = True
        Me.DataGridViewTextBoxColumn5.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 250
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "CUIL"
        Me.DataGridViewTextBoxColumn6.Frozen = True
        Me.DataGridViewTextBoxColumn6.HeaderText = "CUIL"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "LOCALIDAD"
        Me.Column1.HeaderText = "LOCALIDAD"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "CONYUGE"
        Me.Column2.HeaderText = "CONYUGE"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "CANTIDAD_HIJOS"
        Me.Column3.HeaderText = "HIJOS"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "CODIGO_SITUACION"
        Me.Column4.HeaderText = "CODIGO SITUACION"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 140
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "CODIGO_CONDICION"
        Me.Column5.HeaderText = "CONDICION"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "CODIGO_ACTIVIDAD"
        Me.Column6.HeaderText = "ACTIVIDAD"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "CODIGO_SINIESTRADO"
        Me.Column7.HeaderText = "SINIESTRADO"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "CODIGO_ZONA"
        Me.Column8.HeaderText = "ZONA"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "PORCENTAJE_APORTE_ADICIONAL_SS"
        Me.Column9.HeaderText = "% AP. ADIC. SS"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "CODIGO_CONTRATACION"
        Me.Column10.HeaderText = "CDO. CONTRATACION"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 140
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "CODIGO_OBRA_SOCIAL"
        Me.Column11.HeaderText = "CODIGO OS"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "CORRESPONDE_REDUCCION"
        Me.Column12.HeaderText = "REDUCCION"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "TRABAJADOR_CONVENCIONADO"
        Me.Column13.HeaderText = "CONVENCIONADO"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column13.Width = 140
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "TIPO_EMPLEADOR"
        Me.Column14.HeaderText = "TIPO EMPLEADOR"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 140
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "ADHERENTES_OS"
        Me.Column15.HeaderText = "ADH. OBRA SOCIAL"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 140
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "CODIGO_SITUACION_REVISTA1"
        Me.Column16.HeaderText = "SIT. DE REV. 1"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 120
        '
        'Column17
        '
        Me.Column17.DataPropertyName = "DIA_SITUACION_REVISTA1"
        Me.Column17.HeaderText = "DIAS SR1"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 120
        '
        'Column19
        '
        Me.Column19.DataPropertyName = "CODIGO_SITUACION_REVISTA2"
        Me.Column19.HeaderText = "SIT. DE REV. 2"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 120
        '
        'Column20
        '
        Me.Column20.DataPropertyName = "DIA_SITUACION_REVISTA2"
        Me.Column20.HeaderText = "DIAS SR2"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 120
        '
        'Column21
        '
        Me.Column21.DataPropertyName = "CODIGO_SITUACION_REVISTA3"
        Me.Column21.HeaderText = "SIT. DE REV. 3"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Width = 120
        '
        'Column22
        '
        Me.Column22.DataPropertyName = "DIA_SITUACION_REVISTA3"
        Me.Column22.HeaderText = "DIAS SR3"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 120
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "DIAS_TRABAJADOS_MES"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "0.00"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn12.HeaderText = "DIAS TRAB."
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 120
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "HORAS_TRABAJADAS_MES"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0.00"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn13.HeaderText = "HORAS TRAB."
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 120
        '
        'Column18
        '
        Me.Column18.DataPropertyName = "CANTIDAD_HORAS_EXTRAS"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column18.HeaderText = "HS. EXTRAS"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 120
        '
        'Column23
        '
        Me.Column23.DataPropertyName = "PORCENTAJE_TAREA_DIFERENCIAL"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column23.HeaderText = "% TAREA DIF."
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 120
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "REMUNERACION_TOTAL"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn14.HeaderText = "REMUNERACION TOTAL"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 150
        '
        'Column25
        '
        Me.Column25.DataPropertyName = "REMUNERACION_TIPO1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column25.HeaderText = "REMUNERACION T1"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 150
        '
        'Column26
        '
        Me.Column26.DataPropertyName = "REMUNERACION_TIPO2"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "###,###,##0.00"
        Me.Column26.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column26.HeaderText = "REMUNERACION T2"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        Me.Column26.Width = 150
        '
        'Column27
        '
        Me.Column27.DataPropertyName = "REMUNERACION_TIPO3"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "###,###,##0.00"
        Me.Column27.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column27.HeaderText = "REMUNERACION T3"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.Width = 150
        '
        'Column28
        '
        Me.Column28.DataPropertyName = "REMUNERACION_TIPO4"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "###,###,##0.00"
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column28.HeaderText = "REMUNERACION T4"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.Width = 150
        '
        'Column29
        '
        Me.Column29.DataPropertyName = "REMUNERACION_TIPO5"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "###,###,##0.00"
        Me.Column29.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column29.HeaderText = "REMUNERACION T5"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        Me.Column29.Width = 150
        '
        'Column30
        '
        Me.Column30.DataPropertyName = "REMUNERACION_TIPO6"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "###,###,##0.00"
        Me.Column30.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column30.HeaderText = "REMUNERACION T6"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        Me.Column30.Width = 150
        '
        'Column31
        '
        Me.Column31.DataPropertyName = "REMUNERACION_TIPO7"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "###,###,##0.00"
        Me.Column31.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column31.HeaderText = "REMUNERACION T7"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        Me.Column31.Width = 150
        '
        'Column32
        '
        Me.Column32.DataPropertyName = "REMUNERACION_TIPO8"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "###,###,##0.00"
        Me.Column32.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column32.HeaderText = "REMUNERACION T8"
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        Me.Column32.Width = 150
        '
        'Column33
        '
        Me.Column33.DataPropertyName = "REMUNERACION_TIPO9"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "###,###,##0.00"
        Me.Column33.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column33.HeaderText = "REMUNERACION T9"
        Me.Column33.Name = "Column33"
        Me.Column33.ReadOnly = True
        Me.Column33.Width = 150
        '
        'Column34
        '
        Me.Column34.DataPropertyName = "REMUNERACION_TIPO10"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "###,###,##0.00"
        Me.Column34.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column34.HeaderText = "REMUNERACION T10"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        Me.Column34.Width = 150
        '
        'Column35
        '
        Me.Column35.DataPropertyName = "REMUNERACION_TIPO11"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "###,###,##0.00"
        Me.Column35.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column35.HeaderText = "REMUNERACION T11"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        Me.Column35.Width = 150
        '
        'Column36
        '
        Me.Column36.DataPropertyName = "REMUNERACION_TIPO12"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "###,###,##0.00"
        Me.Column36.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column36.HeaderText = "REMUNERACION T12"
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        Me.Column36.Width = 150
        '
        'Column37
        '
        Me.Column37.DataPropertyName = "REMUNERACION_TIPO13"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "###,###,##0.00"
        Me.Column37.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column37.HeaderText = "REMUNERACION T13"
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        '
        'Column38
        '
        Me.Column38.DataPropertyName = "REMUNERACION_TIPO14"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "###,###,##0.00"
        Me.Column38.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column38.HeaderText = "REMUNERACION T14"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        Me.Column38.Width = 150
        '
        'Column39
        '
        Me.Column39.DataPropertyName = "REMUNERACION_TIPO15"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "###,###,##0.00"
        Me.Column39.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column39.HeaderText = "REMUNERACION T15"
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        Me.Column39.Width = 150
        '
        'Column40
        '
        Me.Column40.DataPropertyName = "REMUNERACION_TIPO16"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "###,###,##0.00"
        Me.Column40.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column40.HeaderText = "REMUNERACION T16"
        Me.Column40.Name = "Column40"
        Me.Column40.ReadOnly = True
        Me.Column40.Width = 150
        '
        'Column41
        '
        Me.Column41.DataPropertyName = "REMUNERACION_TIPO17"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "###,###,##0.00"
        Me.Column41.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column41.HeaderText = "REMUNERACION T17"
        Me.Column41.Name = "Column41"
        Me.Column41.ReadOnly = True
        Me.Column41.Width = 150
        '
        'Column42
        '
        Me.Column42.DataPropertyName = "REMUNERACION_TIPO18"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "###,###,##0.00"
        Me.Column42.DefaultCellStyle = DataGridViewCellStyle24
        Me.Column42.HeaderText = "REMUNERACION T18"
        Me.Column42.Name = "Column42"
        Me.Column42.ReadOnly = True
        Me.Column42.Width = 150
        '
        'Column43
        '
        Me.Column43.DataPropertyName = "REMUNERACION_TIPO19"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "###,###,##0.00"
        Me.Column43.DefaultCellStyle = DataGridViewCellStyle25
        Me.Column43.HeaderText = "REMUNERACION T19"
        Me.Column43.Name = "Column43"
        Me.Column43.ReadOnly = True
        Me.Column43.Width = 150
        '
        'Column44
        '
        Me.Column44.DataPropertyName = "REMUNERACION_TIPO20"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "###,###,##0.00"
        Me.Column44.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column44.HeaderText = "REMUNERACION T20"
        Me.Column44.Name = "Column44"
        Me.Column44.ReadOnly = True
        Me.Column44.Width = 150
        '
        'Column45
        '
        Me.Column45.DataPropertyName = "REMUNERACION_TIPO21"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "###,###,##0.00"
        Me.Column45.DefaultCellStyle = DataGridViewCellStyle27
        Me.Column45.HeaderText = "REMUNERACION T21"
        Me.Column45.Name = "Column45"
        Me.Column45.ReadOnly = True
        Me.Column45.Width = 150
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "REMUNERACION_TIPO22"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "###,###,##0.00"
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn15.HeaderText = "REMUNERACION T22"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 150
        '
        'Column46
        '
        Me.Column46.DataPropertyName = "REMUNERACION_TIPO23"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "###,###,##0.00"
        Me.Column46.DefaultCellStyle = DataGridViewCellStyle29
        Me.Column46.HeaderText = "REMUNERACION T23"
        Me.Column46.Name = "Column46"
        Me.Column46.ReadOnly = True
        Me.Column46.Width = 150
        '
        'Column60
        '
        Me.Column60.DataPropertyName = "REMUNERACION_TIPO24"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "###,###,##0.00"
        Me.Column60.DefaultCellStyle = DataGridViewCellStyle30
        Me.Column60.HeaderText = "REMUNERACION T24"
        Me.Column60.Name = "Column60"
        Me.Column60.ReadOnly = True
        '
        'Column48
        '
        Me.Column48.DataPropertyName = "REMUNERACION_TOTAL"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.Format = "###,###,##0.00"
        Me.Column48.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column48.HeaderText = "REMUN. TOTAL"
        Me.Column48.Name = "Column48"
        Me.Column48.ReadOnly = True
        Me.Column48.Width = 150
        '
        'Column47
        '
        Me.Column47.DataPropertyName = "REMUNERACION1"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "###,###,##0.00"
        Me.Column47.DefaultCellStyle = DataGridViewCellStyle32
        Me.Column47.HeaderText = "REMUNERACION 1"
        Me.Column47.Name = "Column47"
        Me.Column47.ReadOnly = True
        Me.Column47.Width = 150
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "REMUNERACION2"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn16.HeaderText = "REMUNERACION 2"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 150
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "REMUNERACION3"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn17.HeaderText = "REMUNERACION 3"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 150
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "REMUNERACION4"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn18.HeaderText = "REMUNERACION 4"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 150
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "REMUNERACION5"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn19.HeaderText = "REMUNERACION 5"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 150
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "REMUNERACION6"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn20.HeaderText = "REMUNERACION 6"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 150
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "REMUNERACION7"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn21.HeaderText = "REMUNERACION 7"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 150
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "REMUNERACION8"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn22.HeaderText = "REMUNERACION 8"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 150
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "REMUNERACION9"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn23.HeaderText = "REMUNERACION 9"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 150
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "LRT_FIJO_PAGADO"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "#,###,##0.00##"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn24.HeaderText = "LRT-FIJO"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "LRT_VARIABLE_PAGADO"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "#,###,##0.00##"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn25.HeaderText = "LRT - VARIABLE"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 150
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "LRT_TOTAL_PAGADO"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "#,###,##0.00##"
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn26.HeaderText = "LRT-TOTAL"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 150
        '
        'Column24
        '
        Me.Column24.DataPropertyName = "SCVO"
        Me.Column24.HeaderText = "SCVO"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "SCVO_PAGADO"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "#,###,##0.00##"
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn27.HeaderText = "IMPORTE SCVO"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 140
        '
        'Column49
        '
        Me.Column49.DataPropertyName = "OMITIR931"
        Me.Column49.HeaderText = "OMITIR 931"
        Me.Column49.Name = "Column49"
        Me.Column49.ReadOnly = True
        Me.Column49.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column49.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column49.Width = 120
        '
        'Column50
        '
        Me.Column50.DataPropertyName = "VALIDO"
        Me.Column50.HeaderText = "VALIDO"
        Me.Column50.Name = "Column50"
        Me.Column50.ReadOnly = True
        Me.Column50.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column50.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column51
        '
        Me.Column51.DataPropertyName = "DESCRIPCION_ERROR"
        Me.Column51.HeaderText = "DESCRIPCION ERROR"
        Me.Column51.Name = "Column51"
        Me.Column51.ReadOnly = True
        Me.Column51.Width = 500
        '
        'Column52
        '
        Me.Column52.DataPropertyName = "REMUNERATIVOS"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "#,###,##0.00##"
        Me.Column52.DefaultCellStyle = DataGridViewCellStyle45
        Me.Column52.HeaderText = "REMUNERATIVOS"
        Me.Column52.Name = "Column52"
        Me.Column52.ReadOnly = True
        '
        'Column53
        '
        Me.Column53.DataPropertyName = "DESCUENTOS"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "#,###,##0.00##"
        Me.Column53.DefaultCellStyle = DataGridViewCellStyle46
        Me.Column53.HeaderText = "DESCUENTOS"
        Me.Column53.Name = "Column53"
        Me.Column53.ReadOnly = True
        Me.Column53.Width = 150
        '
        'Column54
        '
        Me.Column54.DataPropertyName = "SAC"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "#,###,##0.00##"
        Me.Column54.DefaultCellStyle = DataGridViewCellStyle47
        Me.Column54.HeaderText = "SAC"
        Me.Column54.Name = "Column54"
        Me.Column54.ReadOnly = True
        '
        'Column55
        '
        Me.Column55.DataPropertyName = "NO_REMUNERATIVOS"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "#,###,##0.00##"
        Me.Column55.DefaultCellStyle = DataGridViewCellStyle48
        Me.Column55.HeaderText = "NO REMUNERATIVOS"
        Me.Column55.Name = "Column55"
        Me.Column55.ReadOnly = True
        Me.Column55.Width = 150
        '
        'Column56
        '
        Me.Column56.DataPropertyName = "REDONDEO"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.Format = "#,###,##0.00##"
        Me.Column56.DefaultCellStyle = DataGridViewCellStyle49
        Me.Column56.HeaderText = "REDONDEO"
        Me.Column56.Name = "Column56"
        Me.Column56.ReadOnly = True
        Me.Column56.Width = 150
        '
        'Column57
        '
        Me.Column57.DataPropertyName = "NO_IMPONIBLE_INDEMNIZACIONES"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "#,###,##0.00##"
        Me.Column57.DefaultCellStyle = DataGridViewCellStyle50
        Me.Column57.HeaderText = "INDEMNIZACIONES"
        Me.Column57.Name = "Column57"
        Me.Column57.ReadOnly = True
        Me.Column57.Width = 150
        '
        'Column58
        '
        Me.Column58.DataPropertyName = "TIPO_SICOSS_OTROS_NO_IMPONIBLES"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.Format = "#,###,##0.00##"
        Me.Column58.DefaultCellStyle = DataGridViewCellStyle51
        Me.Column58.HeaderText = "OTROS NO IMPONIBLES SICOSS"
        Me.Column58.Name = "Column58"
        Me.Column58.ReadOnly = True
        Me.Column58.Width = 150
        '
        'Column59
        '
        Me.Column59.DataPropertyName = "REMUNERACION_ESPERADA_9"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.Format = "#,###,##0.00##"
        Me.Column59.DefaultCellStyle = DataGridViewCellStyle52
        Me.Column59.HeaderText = "REMUNERACION ESPERADA_9"
        Me.Column59.Name = "Column59"
        Me.Column59.ReadOnly = True
        Me.Column59.Width = 150
        '
        'TabPageOmitir931
        '
        Me.TabPageOmitir931.Controls.Add(Me.Label17)
        Me.TabPageOmitir931.Controls.Add(Me.dgOmitidos)
        Me.TabPageOmitir931.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOmitir931.Name = "TabPageOmitir931"
        Me.TabPageOmitir931.Size = New System.Drawing.Size(965, 608)
        Me.TabPageOmitir931.TabIndex = 6
        Me.TabPageOmitir931.Text = "Omitidos por el usuario"
        Me.TabPageOmitir931.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(182, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Legajos omitidos por el usuario"
        '
        'dgOmitidos
        '
        Me.dgOmitidos.AllowUserToAddRows = False
        Me.dgOmitidos.AllowUserToDeleteRows = False
        Me.dgOmitidos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgOmitidos.BackgroundColor = System.Drawing.Color.White
        Me.dgOmitidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgOmitidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.dgOmitidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOmitidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn58, Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60, Me.DataGridViewTextBoxColumn61, Me.DataGridViewTextBoxColumn62, Me.DataGridViewTextBoxColumn63, Me.DataGridViewTextBoxColumn64, Me.DataGridViewTextBoxColumn65, Me.DataGridViewTextBoxColumn66, Me.DataGridViewTextBoxColumn67, Me.DataGridViewTextBoxColumn68, Me.DataGridViewTextBoxColumn69, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn71, Me.DataGridViewTextBoxColumn72, Me.DataGridViewTextBoxColumn73, Me.DataGridViewTextBoxColumn74, Me.DataGridViewTextBoxColumn75, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn77, Me.DataGridViewTextBoxColumn78, Me.DataGridViewTextBoxColumn79, Me.DataGridViewTextBoxColumn80, Me.DataGridViewTextBoxColumn81, Me.DataGridViewTextBoxColumn82, Me.DataGridViewTextBoxColumn83, Me.DataGridViewTextBoxColumn84, Me.DataGridViewTextBoxColumn85, Me.DataGridViewTextBoxColumn86, Me.DataGridViewTextBoxColumn87, Me.DataGridViewTextBoxColumn88, Me.DataGridViewTextBoxColumn89, Me.DataGridViewTextBoxColumn90, Me.DataGridViewTextBoxColumn91, Me.DataGridViewTextBoxColumn92, Me.DataGridViewTextBoxColumn93, Me.DataGridViewTextBoxColumn94, Me.DataGridViewTextBoxColumn95, Me.DataGridViewTextBoxColumn96, Me.DataGridViewTextBoxColumn97, Me.DataGridViewTextBoxColumn98, Me.DataGridViewTextBoxColumn99, Me.DataGridViewTextBoxColumn100, Me.DataGridViewCheckBoxColumn4, Me.DataGridViewTextBoxColumn101, Me.DataGridViewCheckBoxColumn5, Me.DataGridViewCheckBoxColumn6, Me.DataGridViewTextBoxColumn102})
        Me.dgOmitidos.Location = New System.Drawing.Point(3, 44)
        Me.dgOmitidos.Name = "dgOmitidos"
        Me.dgOmitidos.ReadOnly = True
        Me.dgOmitidos.Size = New System.Drawing.Size(959, 561)
        Me.dgOmitidos.TabIndex = 11
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn7.Frozen = True
        Me.DataGridViewTextBoxColumn7.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn8.Frozen = True
        Me.DataGridViewTextBoxColumn8.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 250
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "CUIL"
        Me.DataGridViewTextBoxColumn9.Frozen = True
        Me.DataGridViewTextBoxColumn9.HeaderText = "CUIL"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "LOCALIDAD"
        Me.DataGridViewTextBoxColumn10.HeaderText = "LOCALIDAD"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "CONYUGE"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "CONYUGE"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "CANTIDAD_HIJOS"
        Me.DataGridViewTextBoxColumn11.HeaderText = "HIJOS"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "CODIGO_SITUACION"
        Me.DataGridViewTextBoxColumn28.HeaderText = "CODIGO SITUACION"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 140
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "CODIGO_CONDICION"
        Me.DataGridViewTextBoxColumn29.HeaderText = "CONDICION"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "CODIGO_ACTIVIDAD"
        Me.DataGridViewTextBoxColumn30.HeaderText = "ACTIVIDAD"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "CODIGO_SINIESTRADO"
        Me.DataGridViewTextBoxColumn31.HeaderText = "SINIESTRADO"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "CODIGO_ZONA"
        Me.DataGridViewTextBoxColumn32.HeaderText = "ZONA"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "PORCENTAJE_APORTE_ADICIONAL_SS"
        Me.DataGridViewTextBoxColumn33.HeaderText = "% AP. ADIC. SS"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "CODIGO_CONTRATACION"
        Me.DataGridViewTextBoxColumn34.HeaderText = "CDO. CONTRATACION"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 140
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "CODIGO_OBRA_SOCIAL"
        Me.DataGridViewTextBoxColumn35.HeaderText = "CODIGO OS"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "CORRESPONDE_REDUCCION"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "REDUCCION"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "TRABAJADOR_CONVENCIONADO"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "CONVENCIONADO"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn3.Width = 140
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "TIPO_EMPLEADOR"
        Me.DataGridViewTextBoxColumn36.HeaderText = "TIPO EMPLEADOR"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Width = 140
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "ADHERENTES_OS"
        Me.DataGridViewTextBoxColumn37.HeaderText = "ADH. OBRA SOCIAL"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Width = 140
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "CODIGO_SITUACION_REVISTA1"
        Me.DataGridViewTextBoxColumn38.HeaderText = "SIT. DE REV. 1"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Width = 120
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "DIA_SITUACION_REVISTA1"
        Me.DataGridViewTextBoxColumn39.HeaderText = "DIAS SR1"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Width = 120
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "CODIGO_SITUACION_REVISTA2"
        Me.DataGridViewTextBoxColumn40.HeaderText = "SIT. DE REV. 2"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Width = 120
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.DataPropertyName = "DIA_SITUACION_REVISTA2"
        Me.DataGridViewTextBoxColumn41.HeaderText = "DIAS SR2"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Width = 120
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.DataPropertyName = "CODIGO_SITUACION_REVISTA3"
        Me.DataGridViewTextBoxColumn58.HeaderText = "SIT. DE REV. 3"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.ReadOnly = True
        Me.DataGridViewTextBoxColumn58.Width = 120
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.DataPropertyName = "DIA_SITUACION_REVISTA3"
        Me.DataGridViewTextBoxColumn59.HeaderText = "DIAS SR3"
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.ReadOnly = True
        Me.DataGridViewTextBoxColumn59.Width = 120
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.DataPropertyName = "DIAS_TRABAJADOS_MES"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "0.00"
        DataGridViewCellStyle54.NullValue = Nothing
        Me.DataGridViewTextBoxColumn60.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn60.HeaderText = "DIAS TRAB."
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.ReadOnly = True
        Me.DataGridViewTextBoxColumn60.Width = 120
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.DataPropertyName = "HORAS_TRABAJADAS_MES"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Format = "0.00"
        Me.DataGridViewTextBoxColumn61.DefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridViewTextBoxColumn61.HeaderText = "HORAS TRAB."
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.ReadOnly = True
        Me.DataGridViewTextBoxColumn61.Width = 120
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.DataPropertyName = "CANTIDAD_HORAS_EXTRAS"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewTextBoxColumn62.HeaderText = "HS. EXTRAS"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.ReadOnly = True
        Me.DataGridViewTextBoxColumn62.Width = 120
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.DataPropertyName = "PORCENTAJE_TAREA_DIFERENCIAL"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle57
        Me.DataGridViewTextBoxColumn63.HeaderText = "% TAREA DIF."
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.ReadOnly = True
        Me.DataGridViewTextBoxColumn63.Width = 120
        '
        'DataGridViewTextBoxColumn64
        '
        Me.DataGridViewTextBoxColumn64.DataPropertyName = "REMUNERACION_TOTAL"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewTextBoxColumn64.HeaderText = "REMUNERACION TOTAL"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.ReadOnly = True
        Me.DataGridViewTextBoxColumn64.Width = 150
        '
        'DataGridViewTextBoxColumn65
        '
        Me.DataGridViewTextBoxColumn65.DataPropertyName = "REMUNERACION_TIPO1"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle59
        Me.DataGridViewTextBoxColumn65.HeaderText = "REMUNERACION T1"
        Me.DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        Me.DataGridViewTextBoxColumn65.ReadOnly = True
        Me.DataGridViewTextBoxColumn65.Width = 150
        '
        'DataGridViewTextBoxColumn66
        '
        Me.DataGridViewTextBoxColumn66.DataPropertyName = "REMUNERACION_TIPO2"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Format = "###,###,##0.00"
        Me.DataGridViewTextBoxColumn66.DefaultCellStyle = DataGridViewCellStyle60
        Me.DataGridViewTextBoxColumn66.HeaderText = "REMUNERACION T2"
        Me.DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        Me.DataGridViewTextBoxColumn66.ReadOnly = True
        Me.DataGridViewTextBoxColumn66.Width = 150
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.DataPropertyName = "REMUNERACION_TIPO3"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.Format = "###,###,##0.00"
        Me.DataGridViewTextBoxColumn67.DefaultCellStyle = DataGridViewCellStyle61
        Me.DataGridViewTextBoxColumn67.HeaderText = "REMUNERACION T3"
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.ReadOnly = True
        Me.DataGridViewTextBoxColumn67.Width = 150
        '
        'DataGridViewTextBoxColumn68
        '
        Me.DataGridViewTextBoxColumn68.DataPropertyName = "REMUNERACION_TIPO4"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.Format = "###,###,##0.00"
        Me.DataGridViewTextBoxColumn68.DefaultCellStyle = DataGridViewCellStyle62
        Me.DataGridViewTextBoxColumn68.HeaderText = "REMUNERACION T4"
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.ReadOnly = True
        Me.DataGridViewTextBoxColumn68.Width = 150
        '
        'DataGridViewTextBoxColumn69
        '
        Me.DataGridViewTextBoxColumn69.DataPropertyName = "REMUNERACION_TIPO5"
    End Sub

End Class
