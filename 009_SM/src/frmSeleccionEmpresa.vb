' Lets the user pick one company database from those listed in the local XML configuration, and
' add, edit or delete those entries. CargarListView fills the list with one row per EMPRESA node,
' holding its settings in fixed columns. cmdAceptar copies the selected row back into the public p
' fields, clears Cancelado and hides the form so the caller can read them. The add, edit and
' delete handlers change the XML through helper routines, then rebuild the list and call
' configuration Init again. The p fields are shared scratch state that loading, editing and
' accepting all overwrite.
Imports GalveTor

Public Class frmSeleccionEmpresa

    ''' <summary>
    ''' Starts True so that leaving the form any way other than cmdAceptar reads as cancelled; only
    ''' cmdAceptar sets it False.
    ''' </summary>
    Public Cancelado As Boolean = True
    Public pID As String
    Public pSERVIDOR As String
    Public pINSTANCIA As String
    Public pBASE_SUELDOS As String
    Public pBASE_USUARIO As String
    Public pCONTRASENIA As String
    ''' <summary>
    ''' While loading, year, month and settlement use Int16.MinValue to mark a value that is absent
    ''' or not numeric; after cmdAceptar they hold 0 in that case.
    ''' </summary>
    Public pANIO As Int16
    Public pMES As Int16
    Public pLIQUIDACION As Int16
    Public pPATH_DEJOS As String
    Public pPATH_GANANCIAS As String
    Public pEMAIL As String
    Public pPATH_DOCUMENTOS As String

    Private Sub frmSeleccionEmpresa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarListView()
    End Sub

    ''' <summary>
    ''' Rebuilds every row from the XML, so it is called after each add, edit or delete to show the
    ''' change.
    ''' </summary>
    Private Sub CargarListView()
        lv.Items.Clear()
        Dim lvis As ListViewItem
        Dim listNodos As Xml.XmlNodeList

        oConfiguracionLocal.Init()

        ' The // path matches EMPRESA elements at any depth, so every company in the document
        ' becomes a row; when there are none the list stays empty.
        listNodos = oConfiguracionLocal.XmlConfiguracion.SelectNodes("//EMPRESA")

        ' The p fields serve as temporaries for each node, so after the loop they hold the last
        ' node's values, not a selection.
        For Each oNodo As Xml.XmlNode In listNodos
            ' The ?. operator yields Nothing instead of throwing when the attribute or child
            ' element is absent.
            pID = oNodo.Attributes("ID")?.Value
            pSERVIDOR = oNodo.SelectSingleNode("SERVIDOR")?.InnerText
            pINSTANCIA = oNodo.SelectSingleNode("INSTANCIA")?.InnerText
            pBASE_SUELDOS = oNodo.SelectSingleNode("BASE_SUELDOS")?.InnerText
            pBASE_USUARIO = oNodo.SelectSingleNode("USUARIO")?.InnerText
            pCONTRASENIA = oNodo.SelectSingleNode("CONTRASENIA")?.InnerText
            ' Example: with no ANIO element, InnerText is Nothing, TryParse fails and pANIO
            ' becomes -32768, which the block below turns into an empty cell.
            If Not Int16.TryParse(oNodo.SelectSingleNode("ANIO")?.InnerText, pANIO) Then pANIO = Int16.MinValue
            If Not Int16.TryParse(oNodo.SelectSingleNode("MES")?.InnerText, pMES) Then pMES = Int16.MinValue
            If Not Int16.TryParse(oNodo.SelectSingleNode("LIQUIDACION")?.InnerText, pLIQUIDACION) Then pLIQUIDACION = Int16.MinValue
            pPATH_DEJOS = oNodo.SelectSingleNode("DEJOS")?.InnerText
            pPATH_GANANCIAS = oNodo.SelectSingleNode("PATH_GANANCIAS")?.InnerText
            pEMAIL = oNodo.SelectSingleNode("EMAIL")?.InnerText
            pPATH_DOCUMENTOS = oNodo.SelectSingleNode("PATH_DOCUMENTOS")?.InnerText

            ' Subitems must be added in the same order as the lv columns, because cmdAceptar and
            ' the edit handler read them back by each column's Index.
            lvis = lv.Items.Add(pID)
            lvis.SubItems.Add(pSERVIDOR)
            lvis.SubItems.Add(pINSTANCIA)
            lvis.SubItems.Add(pBASE_SUELDOS)
            lvis.SubItems.Add(pBASE_USUARIO)
            lvis.SubItems.Add(pCONTRASENIA)
            If pANIO <> Int16.MinValue Then
                lvis.SubItems.Add(pANIO.ToString)
            Else
                lvis.SubItems.Add("")
            End If
            If pMES <> Int16.MinValue Then
                lvis.SubItems.Add(pMES.ToString)
            Else
                lvis.SubItems.Add("")
            End If
            If pLIQUIDACION <> Int16.MinValue Then
                lvis.SubItems.Add(pLIQUIDACION.ToString)
            Else
                ' A missing settlement shows "0" rather than a blank, so Int16.Parse on this cell
                ' in cmdAceptar succeeds whenever year and month are numeric.
                lvis.SubItems.Add("0")
            End If
            lvis.SubItems.Add(pPATH_DEJOS)
            lvis.SubItems.Add(pPATH_GANANCIAS)
            lvis.SubItems.Add(pEMAIL)
            lvis.SubItems.Add(pPATH_DOCUMENTOS)
        Next

        lv.Sort()
    End Sub

    ''' <summary>
    ''' Requires a selected row; otherwise it shows an error and leaves Cancelado unchanged. Each p
    ''' field is read from its cell by column Index.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("No ha seleccionado la base de datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.pID = Me.lv.SelectedItems(0).Text
        Me.pSERVIDOR = Me.lv.SelectedItems(0).SubItems(Me.lvcSERVIDOR.Index).Text
        Me.pINSTANCIA = Me.lv.SelectedItems(0).SubItems(Me.lvcINSTANCIA.Index).Text
        Me.pBASE_SUELDOS = Me.lv.SelectedItems(0).SubItems(Me.lvcBASE_DATOS.Index).Text
        Me.pBASE_USUARIO = Me.lv.SelectedItems(0).SubItems(Me.lvcUSUARIO.Index).Text
        If Me.lv.SelectedItems(0).SubItems(Me.lvcCONTRASENIA.Index).Text <> "" Then
            Me.pCONTRASENIA = Me.lv.SelectedItems(0).SubItems(Me.lvcCONTRASENIA.Index).Text
        Else
            Me.pCONTRASENIA = ""
        End If
        ' The year and month cells are tested. When either is not numeric, year, month and
        ' settlement all become 0.
        If IsNumeric(Me.lv.SelectedItems(0).SubItems(Me.lvcANIO.Index).Text) AndAlso IsNumeric(Me.lv.SelectedItems(0).SubItems(Me.lvcMES.Index).Text) Then
            Me.pANIO = Int16.Parse(Me.lv.SelectedItems(0).SubItems(Me.lvcANIO.Index).Text)
            Me.pMES = Int16.Parse(Me.lv.SelectedItems(0).SubItems(Me.lvcMES.Index).Text)
            Me.pLIQUIDACION = Int16.Parse(Me.lv.SelectedItems(0).SubItems(Me.lvcLIQUIDACION.Index).Text)
        Else
            Me.pANIO = 0
            Me.pMES = 0
            Me.pLIQUIDACION = 0
        End If
        Me.pPATH_DEJOS = Me.lv.SelectedItems(0).SubItems(Me.lvcPATH_DEJOS.Index).Text
        Me.pPATH_GANANCIAS = Me.lv.SelectedItems(0).SubItems(Me.lvcPATH_GANANCIAS.Index).Text
        Me.pEMAIL = Me.lv.SelectedItems(0).SubItems(Me.lvcEMAIL.Index).Text
        Me.pPATH_DOCUMENTOS = Me.lv.SelectedItems(0).SubItems(Me.lvcPATH_DOCUMENTOS.Index).Text

        ' Hide rather than Close keeps the instance, and with it the p fields, available to the
        ' caller.
        Cancelado = False
        Me.Hide()


    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' A name that already exists shows an error and returns before the list is reloaded;
    ''' otherwise, unless the dialog was cancelled, the new company is written to the XML.
    ''' </summary>
    Private Sub AgregarBaseDeDatosToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgregarBaseDeDatosToolStripMenuItem1.Click
        With frmSeleccionEmpresasNuevo
            .ShowDialog()
            If Not .CANCELADO Then
                If EXISTE_EMPRESAS_XML(.txtNombreEmpresa.Text) Then
                    MessageBox.Show("Ya existe una Empresa con ese nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Disposing the default form instance means the next use of
                    ' frmSeleccionEmpresasNuevo creates a fresh one.
                    .Dispose()
                    Exit Sub
                Else
                    AGREGAR_EMPRESAS_XML(.txtNombreEmpresa.Text, .txtServidor.Text, .txtInstancia.Text, .txtBaseSueldos.Text, .txtUsuario.Text, .txtContrasena.Text, .txtPathDejos.Text, .txtPathGanancias.Text, .txtPathDocumentos.Text)
                End If
            End If
            .Dispose()
        End With
        CargarListView()
        oConfiguracionLocal.Init()
    End Sub

    Private Sub EliminarBaseDeDatosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminarBaseDeDatosToolStripMenuItem.Click
        If Me.lv.SelectedItems.Count <> 0 Then
            ' Any answer other than No removes the company, identified by the row's ID text, and
            ' then rebuilds the list.
            If MessageBox.Show("Está seguro que desea eliminar la Empresa " & Me.lv.SelectedItems(0).Text, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                oConfiguracionLocal.QuitarEmpresa(Me.lv.SelectedItems(0).Text)
                CargarListView()
                oConfiguracionLocal.Init()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row into the p fields, opens the company dialog prefilled with them, and
    ''' on confirmation writes the edited values through MODIFICAR_EMPRESAS_XML.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModificarToolStripMenuItem1.Click
        If Me.lv.SelectedItems.Count = 0 Then Exit Sub
        Me.pID = Me.lv.SelectedItems(0).Text
        Me.pSERVIDOR = Me.lv.SelectedItems(0).SubItems(Me.lvcSERVIDOR.Index).Text
        Me.pINSTANCIA = Me.lv.SelectedItems(0).SubItems(Me.lvcINSTANCIA.Index).Text
        Me.pBASE_SUELDOS = Me.lv.SelectedItems(0).SubItems(Me.lvcBASE_DATOS.Index).Text
        Me.pBASE_USUARIO = Me.lv.SelectedItems(0).SubItems(Me.lvcUSUARIO.Index).Text
        If Me.lv.SelectedItems(0).SubItems(Me.lvcCONTRASENIA.Index).Text <> "" Then
            Me.pCONTRASENIA = Me.lv.SelectedItems(0).SubItems(Me.lvcCONTRASENIA.Index).Text
        Else
            Me.pCONTRASENIA = ""
        End If
        ' Only the year cell is tested here; the month and settlement cells are parsed directly
        ' when it is numeric.
        If IsNumeric(Me.lv.SelectedItems(0).SubItems(Me.lvcANIO.Index).Text) Then
            Me.pANIO = Int16.Parse(Me.lv.SelectedItems(0).SubItems(Me.lvcANIO.Index).Text)
            Me.pMES = Int16.Parse(Me.lv.SelectedItems(0).SubItems(Me.lvcMES.Index).Text)
            Me.pLIQUIDACION = Int16.Parse(Me.lv.SelectedItems(0).SubItems(Me.lvcLIQUIDACION.Index).Text)
        Else
            Me.pANIO = 0
            Me.pMES = 0
            Me.pLIQUIDACION = 0
        End If
        Me.pPATH_DEJOS = Me.lv.SelectedItems(0).SubItems(Me.lvcPATH_DEJOS.Index).Text
        Me.pPATH_GANANCIAS = Me.lv.SelectedItems(0).SubItems(Me.lvcPATH_GANANCIAS.Index).Text
        Me.pEMAIL = Me.lv.SelectedItems(0).SubItems(Me.lvcEMAIL.Index).Text
        Me.pPATH_DOCUMENTOS = Me.lv.SelectedItems(0).SubItems(Me.lvcPATH_DOCUMENTOS.Index).Text

        With frmSeleccionEmpresasNuevo
            ' The name field is disabled, so the ID passed to MODIFICAR_EMPRESAS_XML stays the one
            ' taken from the row.
            .txtNombreEmpresa.Enabled = False
            .txtNombreEmpresa.Text = Me.pID
            .txtServidor.Text = Me.pSERVIDOR
            .txtInstancia.Text = Me.pINSTANCIA
            .txtBaseSueldos.Text = Me.pBASE_SUELDOS
            .txtUsuario.Text = Me.pBASE_USUARIO
            ' The password cell holds the CONTRASENIA text as read from the XML; DesencriptaDES is
            ' called with KeyDES as both key arguments before the text is shown.
            .txtContrasena.Text = Sylania_Encripta_Lib.oEncripta.DesencriptaDES(Me.pCONTRASENIA, Sylania_Encripta_Lib.oEncripta.KeyDES, Sylania_Encripta_Lib.oEncripta.KeyDES)
            .txtPathDejos.Text = Me.pPATH_DEJOS
            .txtPathGanancias.Text = Me.pPATH_GANANCIAS
            .txtPathDocumentos.Text = Me.pPATH_DOCUMENTOS
            .ShowDialog()
            If Not .CANCELADO Then
                Me.pID = .txtNombreEmpresa.Text
                Me.pSERVIDOR = .txtServidor.Text
                Me.pINSTANCIA = .txtInstancia.Text
                Me.pBASE_SUELDOS = .txtBaseSueldos.Text
                Me.pBASE_USUARIO = .txtUsuario.Text
                ' The password is passed on exactly as it appears in the dialog's text box.
                Me.pCONTRASENIA = .txtContrasena.Text
                Me.pPATH_DEJOS = .txtPathDejos.Text
                Me.pPATH_GANANCIAS = .txtPathGanancias.Text
                Me.pPATH_DOCUMENTOS = .txtPathDocumentos.Text

                MODIFICAR_EMPRESAS_XML(Me.pID, Me.pSERVIDOR, Me.pINSTANCIA, Me.pBASE_SUELDOS, Me.pBASE_USUARIO, Me.pCONTRASENIA, Me.pPATH_DEJOS, Me.pPATH_GANANCIAS, Me.pPATH_DOCUMENTOS)
            End If
            .Dispose()
        End With
        ' The list is rebuilt whether or not the dialog was cancelled, which also replaces the p
        ' fields with the last row's values.
        CargarListView()
        oConfiguracionLocal.Init()
    End Sub
End Class
