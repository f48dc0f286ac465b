<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionEmpresa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionEmpresa))
        Me.lv = New System.Windows.Forms.ListView
        Me.lvcID = New System.Windows.Forms.ColumnHeader
        Me.lvcSERVIDOR = New System.Windows.Forms.ColumnHeader
        Me.lvcINSTANCIA = New System.Windows.Forms.ColumnHeader
        Me.lvcBASE_DATOS = New System.Windows.Forms.ColumnHeader
        Me.lvcCONTRASENIA = New System.Windows.Forms.ColumnHeader
        Me.lvcANIO = New System.Windows.Forms.ColumnHeader
        Me.lvcMES = New System.Windows.Forms.ColumnHeader
        Me.lvcLIQUIDACION = New System.Windows.Forms.ColumnHeader
        Me.lvcPATH_DEJOS = New System.Windows.Forms.ColumnHeader
        Me.lvcPATH_GANANCIAS = New System.Windows.Forms.ColumnHeader
        Me.lvcEMAIL = New System.Windows.Forms.ColumnHeader
        Me.lvcPATH_DOCUMENTOS = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.AgregarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AgregarBaseDeDatosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ModificarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lvcUSUARIO = New System.Windows.Forms.ColumnHeader
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lv
        '
        Me.lv.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcID, Me.lvcSERVIDOR, Me.lvcINSTANCIA, Me.lvcBASE_DATOS, Me.lvcUSUARIO, Me.lvcCONTRASENIA, Me.lvcANIO, Me.lvcMES, Me.lvcLIQUIDACION, Me.lvcPATH_DEJOS, Me.lvcPATH_GANANCIAS, Me.lvcEMAIL, Me.lvcPATH_DOCUMENTOS})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv.HideSelection = False
        Me.lv.LargeImageList = Me.ImageList1
        Me.lv.Location = New System.Drawing.Point(12, 38)
        Me.lv.Name = "lv"
        Me.lv.Scrollable = False
        Me.lv.Size = New System.Drawing.Size(370, 485)
        Me.lv.SmallImageList = Me.ImageList1
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvcID
        '
        Me.lvcID.Text = "NOMBRE EMPRESA"
        Me.lvcID.Width = 800
        '
        'lvcSERVIDOR
        '
        Me.lvcSERVIDOR.Text = "SERVIDOR"
        Me.lvcSERVIDOR.Width = 0
        '
        'lvcINSTANCIA
        '
        Me.lvcINSTANCIA.Text = "INSTANCIA"
        '
        'lvcBASE_DATOS
        '
        Me.lvcBASE_DATOS.Text = "BASE_SUELDOS"
        Me.lvcBASE_DATOS.Width = 0
        '
        'lvcCONTRASENIA
        '
        Me.lvcCONTRASENIA.Text = "CONTRASEÑA"
        Me.lvcCONTRASENIA.Width = 0
        '
        'lvcANIO
        '
        Me.lvcANIO.Text = "ANIO"
        Me.lvcANIO.Width = 0
        '
        'lvcMES
        '
        Me.lvcMES.Text = "MES"
        Me.lvcMES.Width = 0
        '
        'lvcLIQUIDACION
        '
        Me.lvcLIQUIDACION.Text = "LIQUIDACION"
        Me.lvcLIQUIDACION.Width = 0
        '
        'lvcPATH_DEJOS
        '
        Me.lvcPATH_DEJOS.Width = 0
        '
        'lvcPATH_GANANCIAS
        '
        Me.lvcPATH_GANANCIAS.Text = "PATH_GANANCIAS"
        '
        'lvcEMAIL
        '
        Me.lvcEMAIL.Text = "EMAIL"
        '
        'lvcPATH_DOCUMENTOS
        '
        Me.lvcPATH_DOCUMENTOS.Text = "PATH DOCUMENTOS"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "data.ico")
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(388, 38)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(94, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Abrir"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(388, 72)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarBaseDeDatosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(487, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AgregarBaseDeDatosToolStripMenuItem
        '
        Me.AgregarBaseDeDatosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarBaseDeDatosToolStripMenuItem1, Me.ModificarToolStripMenuItem1, Me.EliminarBaseDeDatosToolStripMenuItem})
        Me.AgregarBaseDeDatosToolStripMenuItem.Name = "AgregarBaseDeDatosToolStripMenuItem"
        Me.AgregarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.AgregarBaseDeDatosToolStripMenuItem.Text = "&Archivos"
        '
        'AgregarBaseDeDatosToolStripMenuItem1
        '
        Me.AgregarBaseDeDatosToolStripMenuItem1.Name = "AgregarBaseDeDatosToolStripMenuItem1"
        Me.AgregarBaseDeDatosToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.AgregarBaseDeDatosToolStripMenuItem1.Text = "&Agregar base de datos"
        '
        'ModificarToolStripMenuItem1
        '
        Me.ModificarToolStripMenuItem1.Name = "ModificarToolStripMenuItem1"
        Me.ModificarToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.ModificarToolStripMenuItem1.Text = "&Modificar base de datos"
        '
        'EliminarBaseDeDatosToolStripMenuItem
        '
        Me.EliminarBaseDeDatosToolStripMenuItem.Name = "EliminarBaseDeDatosToolStripMenuItem"
        Me.EliminarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EliminarBaseDeDatosToolStripMenuItem.Text = "&Eliminar base de datos"
        '
        'lvcUSUARIO
        '
        '
        'frmSeleccionEmpresa
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(487, 535)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionEmpresa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selección de Base de Datos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lvcID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcSERVIDOR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lvcINSTANCIA As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcANIO As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcMES As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLIQUIDACION As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AgregarBaseDeDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgregarBaseDeDatosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarBaseDeDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvcPATH_DEJOS As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcBASE_DATOS As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPATH_GANANCIAS As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCONTRASENIA As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModificarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvcEMAIL As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPATH_DOCUMENTOS As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcUSUARIO As System.Windows.Forms.ColumnHeader
End Class
