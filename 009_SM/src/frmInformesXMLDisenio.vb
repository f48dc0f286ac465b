Imports GarvoTia

''' <summary>
''' Listados > Diseño de reportes a medida: edits the report templates that Imprimir reportes a
''' medida (frmInformesXMLImprimir) prints. A template is a cInformeXML kept as its XML in
''' PLANTILLAS_REPORTE (mPlantillasReportes); its title, columns, parameters and breaks are edited
''' here, one grid per tab, the columns added from the catalogue (frmInformesXMLDisenio_ColumnasCampos),
''' parameters and breaks as blank rows to fill in. The order of the rows is the order of the
''' columns, of the parameters and of the breaks (outermost first).
''' </summary>
Public Class frmInformesXMLDisenio

    ''' <summary>
    ''' Name under which the template is stored, empty for a new one.
    ''' </summary>
    Private nombre_plantilla As String = ""
    Private dtColumnas, dtParametros, dtCortes As DataTable

    Private Sub frmInformesXMLDisenio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        For Each dg As DataGridView In {dgColumnas, dgParametros, dgCortes}
            For Each c As DataGridViewColumn In dg.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Next
        MostrarPlantilla(New cInformeXML, "")
    End Sub

    ''' <summary>
    ''' Shows the template in the grids (one table each, bound) under the name it is stored with.
    ''' </summary>
    Private Sub MostrarPlantilla(informe As cInformeXML, nombre As String)
        nombre_plantilla = nombre
        txtTitulo.Text = informe.Titulo
        dtColumnas = Tabla(dgColumnas, "", "", "", "", 10, "", TipoAlineado.Izquierda.ToString, False)
        For Each c As cColumnaInformeXML In informe.ColumnasInformeXML
            dtColumnas.Rows.Add(c.Formula, c.Titulo1, c.Titulo2, c.Titulo3, c.Longitud, c.Formato, c.Alin.ToString, c.Totaliza)
        Next
        dtParametros = Tabla(dgParametros, "", "", "", False)
        For Each p As cParametroInformeXML In informe.Parametros
            dtParametros.Rows.Add(p.Nombre_campo, p.Leyenda, p.Tipo, p.Obligatorio)
        Next
        dtCortes = Tabla(dgCortes, "", "", False)
        For Each c As cCampoCorteXML In informe.Cortes
            dtCortes.Rows.Add(c.campo, c.leyenda, c.Imprimir_titulo)
        Next
        PlantillaToolStripStatusLabel.Text = If(nombre = "", "Plantilla nueva", "Plantilla: " & nombre)
    End Sub

    ''' <summary>
    ''' A table with one column per grid column (its DataPropertyName), of the type and default of
    ''' the value given for it, bound to the grid.
    ''' </summary>
    Private Shared Function Tabla(dg As DataGridView, ParamArray valores() As Object) As DataTable
        Dim dt As New DataTable
        For i As Integer = 0 To dg.Columns.Count - 1
            dt.Columns.Add(dg.Columns(i).DataPropertyName, valores(i).GetType).DefaultValue = valores(i)
        Next
        dg.AutoGenerateColumns = False
        dg.DataSource = dt
        Return dt
    End Function

    ''' <summary>
    ''' The template as shown: title and the rows of the grids, in their order.
    ''' </summary>
    Private Function Informe() As cInformeXML
        For Each dg As DataGridView In {dgColumnas, dgParametros, dgCortes}
            dg.EndEdit()
            dg.BindingContext(dg.DataSource).EndCurrentEdit()
        Next
        Dim i As New cInformeXML With {.Titulo = txtTitulo.Text}
        For Each r As DataRow In dtColumnas.Rows
            i.ColumnasInformeXML.Add(New cColumnaInformeXML(r("FORMULA").ToString, r("TITULO1").ToString, r("TITULO2").ToString, r("TITULO3").ToString, CInt(r("LONGITUD")),
                                                            r("FORMATO").ToString, CType([Enum].Parse(GetType(TipoAlineado), r("ALIN").ToString), TipoAlineado), CBool(r("TOTALIZA"))))
        Next
        For Each r As DataRow In dtParametros.Rows
            i.Parametros.Add(New cParametroInformeXML With {.Nombre_campo = r("NOMBRE_CAMPO").ToString, .Leyenda = r("LEYENDA").ToString, .Tipo = r("TIPO").ToString, .Obligatorio = CBool(r("OBLIGATORIO"))}, r("LEYENDA").ToString)
        Next
        For Each r As DataRow In dtCortes.Rows
            i.Cortes.Add(New cCampoCorteXML With {.campo = r("CAMPO").ToString, .leyenda = r("LEYENDA").ToString, .Imprimir_titulo = CBool(r("IMPRIMIR_TITULO"))}, r("CAMPO").ToString)
        Next
        Return i
    End Function

    Private Sub NuevaToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevaToolStripButton.Click
        MostrarPlantilla(New cInformeXML, "")
    End Sub

    Private Sub AbrirToolStripButton_Click(sender As Object, e As EventArgs) Handles AbrirToolStripButton.Click
        Dim nombre As String = ""
        With frmInformesXMLDisenio_Abrir
            .ShowDialog()
            If Not .cancelado Then nombre = .lv.SelectedItems(0).Text
            .Dispose()
        End With
        If nombre = "" Then Exit Sub
        Dim informe As New cInformeXML
        Try
            informe.LoadCadenaXML(SELECT_PLANTILLAS_REPORTES(nombre))
        Catch ex As Exception
            MessageBox.Show("La plantilla " & nombre & " no se puede leer: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        MostrarPlantilla(informe, nombre)
    End Sub

    ''' <summary>
    ''' Stores the template under the name given (the one it has, by default): a new name is
    ''' inserted, an existing one replaced (another template's only once confirmed).
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(sender As Object, e As EventArgs) Handles GuardarToolStripButton.Click
        Dim xml As String
        Try
            xml = Informe().CadenaXML
        Catch ex As Exception
            MessageBox.Show("La plantilla no se puede guardar: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim nombre As String = ""
        With frmInformesXMLDisenio_Nombre
            .txtNombre.Text = nombre_plantilla
            .ShowDialog()
            If Not .cancelado Then nombre = .txtNombre.Text
            .Dispose()
        End With
        If nombre = "" Then Exit Sub
        If EXISTE_PLANTILLAS_REPORTES(nombre) Then
            If nombre <> nombre_plantilla AndAlso MessageBox.Show("Ya existe una plantilla con ese nombre. ¿Desea reemplazarla?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            UPDATE_PLANTILLAS_REPORTES(nombre, xml)
        Else
            INSERT_PLANTILLAS_REPORTES(nombre, xml)
        End If
        nombre_plantilla = nombre
        PlantillaToolStripStatusLabel.Text = "Plantilla: " & nombre
    End Sub

    Private Sub EliminarToolStripButton_Click(sender As Object, e As EventArgs) Handles EliminarToolStripButton.Click
        If nombre_plantilla = "" Then Exit Sub
        If MessageBox.Show("¿Elimina la plantilla " & nombre_plantilla & "?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        DELETE_PLANTILLAS_REPORTES(nombre_plantilla)
        MostrarPlantilla(New cInformeXML, "")
    End Sub

    ''' <summary>
    ''' The grid of the tab shown.
    ''' </summary>
    Private Function Grilla() As DataGridView
        Return CType(tc.SelectedTab.Controls(0), DataGridView)
    End Function

    ''' <summary>
    ''' On Columnas, the columns checked in the catalogue (their subitems in its header order); on
    ''' the other tabs a blank row to fill in.
    ''' </summary>
    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If Grilla() IsNot dgColumnas Then
            CType(Grilla().DataSource, DataTable).Rows.Add()
            Grilla().CurrentCell = Grilla().Rows(Grilla().Rows.Count - 1).Cells(0)
            Exit Sub
        End If
        With frmInformesXMLDisenio_ColumnasCampos
            .ShowDialog()
            If Not .cancelado Then
                For Each lvi As ListViewItem In .lv.CheckedItems
                    dtColumnas.Rows.Add(lvi.SubItems(1).Text, lvi.SubItems(2).Text, lvi.SubItems(3).Text, lvi.SubItems(4).Text, CInt(lvi.SubItems(5).Text),
                                        lvi.SubItems(6).Text, lvi.SubItems(7).Text, lvi.SubItems(8).Text <> "")
                Next
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdQuitar_Click(sender As Object, e As EventArgs) Handles cmdQuitar.Click
        If Grilla().CurrentRow Is Nothing Then Exit Sub
        CType(Grilla().DataSource, DataTable).Rows.RemoveAt(Grilla().CurrentRow.Index)
    End Sub

    Private Sub cmdSubir_Click(sender As Object, e As EventArgs) Handles cmdSubir.Click
        MoverColumna(Grilla(), CType(Grilla().DataSource, DataTable), -1)
    End Sub

    Private Sub cmdBajar_Click(sender As Object, e As EventArgs) Handles cmdBajar.Click
        MoverColumna(Grilla(), CType(Grilla().DataSource, DataTable), 1)
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
