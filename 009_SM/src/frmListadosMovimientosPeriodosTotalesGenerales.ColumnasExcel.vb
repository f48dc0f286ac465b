' Sets up how each totals column should appear when exported to a spreadsheet, and lets the user
' clear the checkboxes of the list on the active tab. The constructor fills the public
' dtColumnasXLSX table with one row per output field: field name, header caption, alignment
' keyword and number format. The toolbar handler picks which ListView to clear from the caption of
' the selected tab page.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmListadosMovimientosPeriodosTotalesGenerales
    Inherits System.Windows.Forms.Form

    Dim periodo_desde_mostrado As String = ""
    Dim periodo_hasta_mostrado As String = ""
    Dim dtPlanillas As New DataTable
    Public periodo_mostrado As String = ""
    ''' <summary>
    ''' Holds one layout row per output column. It is public so other code can read it, and its rows
    ''' keep the order in which the constructor adds them.
    ''' </summary>
    Public dtColumnasXLSX As New DataTable

    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dtColumnasXLSX.Columns.Add("CAMPO", GetType(String))
        dtColumnasXLSX.Columns.Add("LEYENDA", GetType(String))
        dtColumnasXLSX.Columns.Add("ALINEADO", GetType(String))
        dtColumnasXLSX.Columns.Add("FORMATO", GetType(String))

        ' The columns are created with uppercase names but filled below with lowercase ones.
        ' DataRow lookup by column name falls back to a case-insensitive match, so both forms
        ' refer to the same columns.
        Dim dr As DataRow
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "CODIGO"
        dr.Item("leyenda") = "CODIGO"
        dr.Item("alineado") = "IZQUIERDA"
        ' Text columns get an empty format string, while every numeric column below uses the same
        ' numeric pattern.
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "DESCRIPCION"
        dr.Item("leyenda") = "DESCRIPCION"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "CANTIDAD"
        dr.Item("leyenda") = "CANTIDAD"
        dr.Item("alineado") = "DERECHA"
        ' The pattern has three sections: positive, negative and zero. The zero section is empty,
        ' so 1234.5 shows as "1,234.50", -1234.5 as "-1,234.50", and 0 as blank.
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "REMUNERATIVO"
        ' From here on the field name and the caption differ. CAMPO holds the field identifier and
        ' LEYENDA holds the header text.
        dr.Item("leyenda") = "REMUNERATIVOS"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "SAC"
        dr.Item("leyenda") = "SAC"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "NO_REMUNERATIVO"
        dr.Item("leyenda") = "NO REMUNERATIVOS"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "ASIGNACION_FAMILIAR"
        dr.Item("leyenda") = "ASIGNACIONES FAMILIARES"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "RETENCION"
        dr.Item("leyenda") = "RETENCIONES"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "CONTRIBUCION"
        dr.Item("leyenda") = "CONTRIBUCIONES"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
        '
        dr = dtColumnasXLSX.NewRow
        dr.Item("campo") = "PROVISION_SAC"
        dr.Item("leyenda") = "PROVISION SAC"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dr)
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        ' The list is chosen by the tab's visible caption, so renaming a tab page silently stops
        ' the match. Any tab not listed here does nothing.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                For Each it As ListViewItem In Me.lvAreas.Items
                    ' Only the check state is cleared, and the items stay in the list.
                    it.Checked = False
                Next
            Case "Agrupado por Categoria"
                For Each it As ListViewItem In Me.lvCategorias.Items
                    it.Checked = False
                Next
            Case "Agrupado por Situación de Revista"
                For Each it As ListViewItem In Me.lvSituacion.Items
                    it.Checked = False
                Next
        End Select

    End Sub

End Class
