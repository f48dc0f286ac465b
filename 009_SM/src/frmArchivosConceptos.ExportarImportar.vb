' Checks every stored concept's formulas by compiling them, moves the concept shown on the form to
' and from an XML file, copies a concept under a new code, and opens two helper windows.
' Validation reads the CONCEPTOS table and runs oCompiladorLiquidacion through a fixed cycle for
' each row: start, generate the concept class, generate the functions, compile, end. It stops at
' the first failure. Exporta writes the form's controls as child elements of one CONCEPTO element
' in a fixed order, and Importa reads those children back by position, so the two methods must
' keep the same order. Import and copy set Me.Codigo to the code when that concept already exists,
' or to 0 otherwise, and leave the saving to the user.
Imports System.Xml
Imports System.Data.SqlClient
Imports BrimeLin

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are compiled one at a time, and each row goes through the whole Inicia, Genera,
    ''' Generar, Compilar, Termina cycle in that order, so the compile result checked below covers
    ''' only that row's formulas.
    ''' </summary>
    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()

            ' Ordering by CODIGO means that when several concepts fail, the one reported is the
            ' lowest code; the others stay unchecked until it compiles.
            Dim cm As New SqlClient.SqlCommand("SELECT * FROM CONCEPTOS ORDER BY CODIGO", cn)
            Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
            While dr.Read
                Me.Cursor = Cursors.WaitCursor
                oCompiladorLiquidacion.IniciaCompilador()

                ' Every formula and flag comes from the current row. The validation message comes
                ' from the form's txtMensaje_valido instead, together with the literal arguments
                ' True, 0 and False.
                oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(dr("codigo").ToString), dr("descripcion").ToString, dr("tipo"), dr("tipo_dejos"), dr("codigo_cuenta"), dr("print_porcentaje").ToString, dr("print_precio").ToString, dr("print_cantidad").ToString, dr("formula_monto").ToString(), dr("formula_incluir").ToString(), dr("formula_valido").ToString(), dr("formula_importe").ToString(), dr("formula_porcentaje").ToString(), dr("formula_precio").ToString(), dr("formula_cantidad").ToString(), dr("sac").ToString, True, dr("tipo_sicoss"), txtMensaje_valido.Text, 0, False)
                oCompiladorLiquidacion.GenerarFuncionesDinamicas()

                Me.Cursor = Cursors.Default

                ' On failure the compiler's error text is shown with the concept code, and the
                ' user is pointed to fuente.vb in Mis Documentos. Exit Sub then leaves the loop,
                ' the Using block closes the connection, and the success message is not shown.
                If oCompiladorLiquidacion.CompilarCodigoDinamico() = False Then
                    MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "en las fórmulas de código " & dr("codigo").ToString & vbCrLf & vbCrLf, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                oCompiladorLiquidacion.TerminaCompilador()
            End While
        End Using

        ' This is reached only when every row compiled. An empty CONCEPTOS table also reaches it,
        ' because the loop then never runs.
        MessageBox.Show("Todas las fórmulas están OK.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub txtFormula_monto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_monto.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Builds a document whose single root is CONCEPTO, with the code as an attribute and 34
    ''' fixed-order children followed by the two list elements. Importa reads children 0 to 33 by
    ''' index, so adding, removing or reordering an element here must be matched there.
    ''' </summary>
    Private Sub Exporta(ByVal PathXML As String)
        Dim xml_doc As New XmlDocument

        Dim xml_concepto As XmlElement
        Dim xml_campo As XmlElement
        Dim xml_texto As XmlText

        xml_concepto = xml_doc.CreateElement("CONCEPTO")
        ' The code is an attribute rather than a child, so it does not take up an index:
        ' DESCRIPCION is child 0 when the file is imported.
        xml_concepto.SetAttribute("CODIGO", txtCodigo.Text)

        xml_campo = xml_doc.CreateElement("DESCRIPCION")
        xml_texto = xml_doc.CreateTextNode(txtDescripcion.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)


        xml_campo = xml_doc.CreateElement("FORMULA_MONTO")
        xml_texto = xml_doc.CreateTextNode(txtFormula_monto.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("FORMULA_INCLUIR")
        xml_texto = xml_doc.CreateTextNode(txtFormula_incluir.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("FORMULA_VALIDO")
        xml_texto = xml_doc.CreateTextNode(txtFormula_valido.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("MENSAJE_VALIDO")
        xml_texto = xml_doc.CreateTextNode(txtMensaje_valido.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("FORMULA_IMPORTE")
        xml_texto = xml_doc.CreateTextNode(txtFormula_importe.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("FORMULA_PORCENTAJE")
        xml_texto = xml_doc.CreateTextNode(txtFormula_porcentaje.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("FORMULA_PRECIO")
        xml_texto = xml_doc.CreateTextNode(txtFormula_precio.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("FORMULA_CANTIDAD")
        xml_texto = xml_doc.CreateTextNode(txtFormula_cantidad.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        ' SelectedValue is written with ToString. Importa turns this text back into a Byte with
        ' CByte, so only values from 0 to 255 survive the round trip.
        xml_campo = xml_doc.CreateElement("TIPO")
        xml_texto = xml_doc.CreateTextNode(txtTipo.SelectedValue.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SAC")
        ' Boolean.ToString writes "True" or "False", which Boolean.Parse accepts when the file is
        ' imported.
        xml_texto = xml_doc.CreateTextNode(chkSAC.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("REDONDEAR_MONTO")
        xml_texto = xml_doc.CreateTextNode(chkRedondear_monto.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("CODIGO_CUENTA")
        ' When the empty account entry is selected its value is DBNull.Value, whose ToString gives
        ' "". Importa treats an empty CODIGO_CUENTA as that same empty entry.
        xml_texto = xml_doc.CreateTextNode(txtCuenta.SelectedValue.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("DESDE")
        xml_texto = xml_doc.CreateTextNode(txtDesde.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("HASTA")
        xml_texto = xml_doc.CreateTextNode(txtHasta.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("PRINT_CANTIDAD")
        xml_texto = xml_doc.CreateTextNode(chkPrint_cantidad.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("PRINT_PORCENTAJE")
        xml_texto = xml_doc.CreateTextNode(chkPrint_porcentaje.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("PRINT_PRECIO")
        xml_texto = xml_doc.CreateTextNode(chkPrint_precio.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("RESOLUCION")
        xml_texto = xml_doc.CreateTextNode(txtResolucion.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("COMENTARIOS")
        xml_texto = xml_doc.CreateTextNode(txtComentario.Text)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("TIPO_DEJOS")
        xml_texto = xml_doc.CreateTextNode(txtTipo_dejos.SelectedValue.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("TIPO_SICOSS")
        xml_texto = xml_doc.CreateTextNode(txtTipo_sicoss.SelectedValue.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORET")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_tiporemt.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE1")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem1.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE2")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem2.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE3")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem3.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE4")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem4.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE5")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem5.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE6")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem6.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE7")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem7.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE8")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem8.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE9")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem9.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        ' No SICOSS_TIPORE10 element is written, so SICOSS_TIPORE11 directly follows
        ' SICOSS_TIPORE9 and is child 32 when imported.
        xml_campo = xml_doc.CreateElement("SICOSS_TIPORE11")
        xml_texto = xml_doc.CreateTextNode(chkSICOSS_Tiporem11.Checked.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        xml_campo = xml_doc.CreateElement("GANANCIAS_TIPO")
        xml_texto = xml_doc.CreateTextNode(txtTipo_ganancias.SelectedValue.ToString)
        xml_campo.AppendChild(xml_texto)
        xml_concepto.AppendChild(xml_campo)

        ' Each checked liquidation type becomes a TIPO_LIQUIDACION element holding the item's full
        ' text, because Importa matches these by exact text. No checked items gives an empty
        ' TIPOS_LIQUIDACION element.
        xml_campo = xml_doc.CreateElement("TIPOS_LIQUIDACION")
        For Each Tipo_liquidacion As String In lbxTipos_liquidacion.CheckedItems
            Dim xml_campo_auxiliar As XmlElement
            xml_campo_auxiliar = xml_doc.CreateElement("TIPO_LIQUIDACION")
            Dim xml_texto_auxiliar As XmlText
            xml_texto_auxiliar = xml_doc.CreateTextNode(Tipo_liquidacion)
            xml_campo_auxiliar.AppendChild(xml_texto_auxiliar)
            xml_campo.AppendChild(xml_campo_auxiliar)
        Next
        xml_concepto.AppendChild(xml_campo)


        xml_campo = xml_doc.CreateElement("CONVENIOS")
        For Each Convenio As String In lbxConvenios.CheckedItems
            Dim xml_campo_auxiliar As XmlElement
            xml_campo_auxiliar = xml_doc.CreateElement("CONVENIO")
            Dim xml_texto_auxiliar As XmlText
            ' Only the first four characters of each checked agreement are kept, with trailing
            ' spaces removed. For example, the item "12  ABC" is written as "12", and Importa
            ' compares it numerically with the first four characters of each list item.
            xml_texto_auxiliar = xml_doc.CreateTextNode(RTrim(Strings.Left(Convenio, 4)))
            xml_campo_auxiliar.AppendChild(xml_texto_auxiliar)
            xml_campo.AppendChild(xml_campo_auxiliar)
        Next
        xml_concepto.AppendChild(xml_campo)


        xml_doc.AppendChild(xml_concepto)
        ' Save writes to PathXML and overwrites any file already there.
        xml_doc.Save(PathXML)

    End Sub

    Private Sub cmdExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportar.Click
        ' The suggested name joins the code and description, for example "CONCEPTO 15_Sueldo", and
        ' the dialog adds the .XML extension when the user types none.
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        SaveFileDialog1.DefaultExt = "XML"
        SaveFileDialog1.FileName = "CONCEPTO " & txtCodigo.Text & "_" & txtDescripcion.Text
        If SaveFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Exporta(SaveFileDialog1.FileName)
    End Sub

    Private Sub Importa(ByVal PathXML As String)
        Dim xml_doc As New XmlDocument
        ' Without a resolver the loader does not fetch external resources, such as a DTD
        ' referenced by the file.
        xml_doc.XmlResolver = Nothing

        xml_doc.Load(PathXML)

        Dim xml_concepto As XmlNode
        ' The root must be named CONCEPTO. With any other root name Item(0) is Nothing, and the
        ' next line throws before any control has been changed.
        xml_concepto = xml_doc.SelectNodes("CONCEPTO").Item(0)

        ' A missing or non-numeric CODIGO attribute throws here, which is still before the form is
        ' touched.
        Dim Codigo As Integer = Integer.Parse(xml_concepto.Attributes.GetNamedItem("CODIGO").Value)
        If oCONCEPTOS.EXISTE(Codigo) Then
            ' No is the default button. Answering No leaves the form exactly as it was.
            Dim Resp As DialogResult = MessageBox.Show("El código de concepto ya existe." & vbCrLf & vbCrLf & "Desea reemplazarlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Resp = Windows.Forms.DialogResult.No Then Exit Sub
            Me.Codigo = Codigo
        Else
            Me.Codigo = 0
        End If

        txtCodigo.Text = Codigo.ToString
        ' Children are read by position in Exporta's order. An extra node in the file, such as an
        ' XML comment between elements, would shift every later index. Whitespace between elements
        ' is dropped by Load by default, so it does not shift them.
        txtDescripcion.Text = xml_concepto.ChildNodes.Item(0).InnerText
        txtFormula_monto.Text = xml_concepto.ChildNodes.Item(1).InnerText
        txtFormula_incluir.Text = xml_concepto.ChildNodes.Item(2).InnerText
        txtFormula_valido.Text = xml_concepto.ChildNodes.Item(3).InnerText
        txtMensaje_valido.Text = xml_concepto.ChildNodes.Item(4).InnerText
        txtFormula_importe.Text = xml_concepto.ChildNodes.Item(5).InnerText
        txtFormula_porcentaje.Text = xml_concepto.ChildNodes.Item(6).InnerText
        txtFormula_precio.Text = xml_concepto.ChildNodes.Item(7).InnerText
        txtFormula_cantidad.Text = xml_concepto.ChildNodes.Item(8).InnerText
        ' SelectedValue finds the item only by a value of the list's own type (Byte codes, Integer
        ' accounts): Mono's list controls compare with Equals, without converting.
        txtTipo.SelectedValue = CByte(xml_concepto.ChildNodes.Item(9).InnerText)
        ' Boolean.Parse accepts "True" or "False" in any case. Any other text throws, leaving the
        ' fields already assigned above filled from the file.
        chkSAC.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(10).InnerText)
        chkRedondear_monto.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(11).InnerText)

        Dim CuentaFijo As String = xml_concepto.ChildNodes.Item(12).InnerText
        ' An empty or unknown account code selects the empty account entry (as Mostrar does), so
        ' the concept saves without an account instead of failing the import.
        If CuentaFijo <> "" Then
            ' A non-numeric account code throws here. A numeric code not found by oCUENTAS.EXISTE
            ' falls through to the empty entry.
            If oCUENTAS.EXISTE(Integer.Parse(CuentaFijo)) = True Then
                txtCuenta.SelectedValue = Integer.Parse(CuentaFijo)
            Else
                txtCuenta.SelectedValue = DBNull.Value
            End If
        Else
            txtCuenta.SelectedValue = DBNull.Value
        End If
        ' The DESDE and HASTA texts are copied as they are, with no format check at this point.
        txtDesde.Text = xml_concepto.ChildNodes.Item(13).InnerText
        txtHasta.Text = xml_concepto.ChildNodes.Item(14).InnerText
        chkPrint_cantidad.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(15).InnerText)
        chkPrint_porcentaje.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(16).InnerText)
        chkPrint_precio.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(17).InnerText)
        txtResolucion.Text = xml_concepto.ChildNodes.Item(18).InnerText
        txtComentario.Text = xml_concepto.ChildNodes.Item(19).InnerText
        txtTipo_dejos.SelectedValue = CByte(xml_concepto.ChildNodes.Item(20).InnerText)

        ' The value is read as a Short and then narrowed to a Byte so that it matches the list's
        ' own value type. A value such as 300 passes Short.Parse but makes CByte throw an
        ' OverflowException.
        Dim tipo_sicoss_codigo As Short = Short.Parse(xml_concepto.ChildNodes.Item(21).InnerText)

        txtTipo_sicoss.SelectedValue = CByte(tipo_sicoss_codigo)

        chkSICOSS_tiporemt.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(22).InnerText)
        chkSICOSS_Tiporem1.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(23).InnerText)
        chkSICOSS_Tiporem2.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(24).InnerText)
        chkSICOSS_Tiporem3.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(25).InnerText)
        chkSICOSS_Tiporem4.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(26).InnerText)
        chkSICOSS_Tiporem5.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(27).InnerText)
        chkSICOSS_Tiporem6.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(28).InnerText)
        chkSICOSS_Tiporem7.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(29).InnerText)
        chkSICOSS_Tiporem8.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(30).InnerText)
        chkSICOSS_Tiporem9.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(31).InnerText)
        chkSICOSS_Tiporem11.Checked = Boolean.Parse(xml_concepto.ChildNodes.Item(32).InnerText)

        Dim Tipo_ganancias As Integer = Integer.Parse(xml_concepto.ChildNodes.Item(33).InnerText)
        ' The same narrowing applies here: an Integer outside 0 to 255 raises an OverflowException
        ' instead of selecting an entry.
        txtTipo_ganancias.SelectedValue = CByte(Tipo_ganancias)

        Dim xml_lista As XmlNodeList

        ' All checks are cleared first, so only the types listed in the file end up checked, and
        ' none are checked when the file's list is empty.
        For f As Integer = 0 To lbxTipos_liquidacion.Items.Count - 1
            lbxTipos_liquidacion.SetItemChecked(f, False)
        Next
        xml_lista = xml_doc.SelectNodes("CONCEPTO/TIPOS_LIQUIDACION")
        ' Each listed type is compared with the full text of every list item. The first exact
        ' match is checked, and names with no matching item are ignored.
        For f As Integer = 0 To xml_lista.Item(0).ChildNodes.Count - 1
            Dim xml_nodo As XmlNode
            xml_nodo = xml_lista.Item(0).ChildNodes.Item(f)
            For l As Integer = 0 To lbxTipos_liquidacion.Items.Count - 1
                If lbxTipos_liquidacion.Items(l).ToString = xml_nodo.ChildNodes(0).InnerText Then
                    lbxTipos_liquidacion.SetItemChecked(l, True)
                    Exit For
                End If
            Next
        Next


        ' The agreements are cleared the same way before the file's entries are applied.
        For f As Integer = 0 To lbxConvenios.Items.Count - 1
            lbxConvenios.SetItemChecked(f, False)
        Next
        xml_lista = xml_doc.SelectNodes("CONCEPTO/CONVENIOS")
        For f As Integer = 0 To xml_lista.Item(0).ChildNodes.Count - 1
            Dim xml_nodo As XmlNode
            xml_nodo = xml_lista.Item(0).ChildNodes.Item(f)
            For c As Integer = 0 To lbxConvenios.Items.Count - 1
                ' Both sides are compared as integers, so the file text "12" matches the item "12
                ' ABC": Left gives "12  ", and Integer.Parse accepts the trailing spaces. An item
                ' whose first four characters are not numeric throws.
                If Integer.Parse(Strings.Left(lbxConvenios.Items(c).ToString, 4)) = Integer.Parse(xml_nodo.ChildNodes(0).InnerText) Then
                    lbxConvenios.SetItemChecked(c, True)
                    Exit For
                End If
            Next
        Next

        ' The code box is disabled after Hablilitacion(True), so the code read from the file stays
        ' the one Me.Codigo was set from.
        Hablilitacion(True)
        txtCodigo.Enabled = False

        ' Nothing is written to the database here; the imported data stays on the form until the
        ' user clicks Grabar.
        MessageBox.Show("Controle los datos y luego haga click en Grabar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdImportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImportar.Click
        OpenFileDialog1.DefaultExt = ".XML"
        OpenFileDialog1.Filter = "Archivo XML (*.XML)|*.XML"
        OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Clearing FileName stops the dialog from proposing the last file that was opened.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Importa(OpenFileDialog1.FileName)
    End Sub

    Private Sub cmdCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopiar.Click
        ' A Codigo of 0 means no stored concept is loaded, so there is no source to copy from.
        If Codigo = 0 Then
            MessageBox.Show("Debe seleccionar un concepto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The copy dialog receives the source code through codigo_desde. After it closes, its own
        ' txtCodigo and txtDescripcion hold the target code and description, which are read while
        ' the instance is still alive.
        With frmArchivosConceptosCopiar
            .codigo_desde = Codigo
            .ShowDialog()

            If .cancelado = False Then
                ' A non-numeric target code throws here. An existing target sets Me.Codigo to that
                ' code, and a new one sets it to 0, following the same rule as Importa.
                If Not oCONCEPTOS.EXISTE(Integer.Parse(.txtCodigo.Text)) Then
                    Me.Codigo = 0
                Else
                    Me.Codigo = Integer.Parse(.txtCodigo.Text)
                End If

                txtCodigo.Text = .txtCodigo.Text
                txtDescripcion.Text = .txtDescripcion.Text

                MessageBox.Show("Para terminar el copiado deberá grabar el concepto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Hablilitacion(True)

                txtCodigo.Focus()
            End If

            ' Closing and disposing the default instance means the next use of
            ' frmArchivosConceptosCopiar gets a fresh form with no values left from this copy.
            .Close()
            .Dispose()
        End With

    End Sub

    Private Sub txtCuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuenta.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub FuncionesToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FuncionesToolStripButton.Click
        ' The functions window is shown modally and disposed once it closes, so each click opens a
        ' new instance.
        With frmArchivosConceptos_funciones
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodigoFuenteToolStripButton.Click
        With frmArchivosConceptos_VisualizarCodigo
            ' The window shows whatever source text the compiler object holds when the button is
            ' clicked, for example what was generated during the last run of cmdValidar_Click.
            .codigo = oCompiladorLiquidacion.sbCodigoDinamico
            .ShowDialog()
            .Dispose()
        End With
    End Sub


End Class
