' Part of a listing form: keeps a table describing output columns by field name, header text,
' alignment and number format, plus a toolbar handler that clears the checkmarks on the active
' tab's list. The constructor fills dtColumnasXLSX with one row per field after the designer
' builds the controls, and the handler picks its ListView from the selected tab's caption.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    Dim dtPlanillas As New DataTable
    Public periodo_mostrado As String = ""
    ''' <summary>
    ''' Created by its field initializer, which runs before the constructor body, so New can add
    ''' columns to it straight away.
    ''' </summary>
    Public dtColumnasXLSX As DataTable = New Data.DataTable

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        ' Chooses the list by the tab's visible caption, so captions must match these strings
        ' exactly, accents included; a tab with any other caption leaves every list untouched.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                For Each item As ListViewItem In lvPlanillas.Items
                    item.Checked = False
                Next
            Case "Agrupado por Area"
                For Each item As ListViewItem In lvAreas.Items
                    item.Checked = False
                Next
            Case "Agrupado por Categoria"
                For Each item As ListViewItem In lvCategorias.Items
                    item.Checked = False
                Next
            Case "Agrupado por Situación de Revista"
                For Each item As ListViewItem In lvSituacion.Items
                    item.Checked = False
                Next
        End Select
    End Sub

    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Columns are named in upper case while the rows below write them in lower case; DataRow
        ' lookup by name falls back to a case-insensitive match, so both spellings reach the same
        ' column.
        dtColumnasXLSX.Columns.Add("CAMPO", GetType(String))
        dtColumnasXLSX.Columns.Add("LEYENDA", GetType(String))
        dtColumnasXLSX.Columns.Add("ALINEADO", GetType(String))
        dtColumnasXLSX.Columns.Add("FORMATO", GetType(String))
        Dim unaFila As DataRow
        unaFila = dtColumnasXLSX.NewRow
        ' Each row maps a data field (CAMPO) to its header text (LEYENDA), an alignment keyword
        ' and a format; text fields get an empty format.
        unaFila.Item("campo") = "CODIGO"
        unaFila.Item("leyenda") = "CODIGO"
        unaFila.Item("alineado") = "IZQUIERDA"
        unaFila.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "DESCRIPCION"
        unaFila.Item("leyenda") = "DESCRIPCION"
        unaFila.Item("alineado") = "IZQUIERDA"
        unaFila.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "CANTIDAD"
        unaFila.Item("leyenda") = "CANTIDAD"
        unaFila.Item("alineado") = "DERECHA"
        ' Numeric format with positive and negative sections, thousands separators and two
        ' decimals, e.g. 1234.5 shows as 1,234.50 and -1234.5 as -1,234.50; the third section, for
        ' zero, is left empty.
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "REMUNERATIVO"
        ' Header text can differ from the field name, as REMUNERATIVO shown as REMUNERATIVOS, so
        ' any lookup by field must use CAMPO.
        unaFila.Item("leyenda") = "REMUNERATIVOS"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "SAC"
        unaFila.Item("leyenda") = "SAC"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "NO_REMUNERATIVO"
        unaFila.Item("leyenda") = "NO REMUNERATIVOS"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "ASIGNACION_FAMILIAR"
        unaFila.Item("leyenda") = "ASIGNACIONES FAMILIARES"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "RETENCION"
        unaFila.Item("leyenda") = "RETENCIONES"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        unaFila.Item("campo") = "CONTRIBUCION"
        unaFila.Item("leyenda") = "CONTRIBUCIONES"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)

        unaFila = dtColumnasXLSX.NewRow
        ' Tenth and last row; rows are added in this order, so anything reading dtColumnasXLSX in
        ' sequence sees PROVISION_SAC last.
        unaFila.Item("campo") = "PROVISION_SAC"
        unaFila.Item("leyenda") = "PROVISION SAC"
        unaFila.Item("alineado") = "DERECHA"
        unaFila.Item("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(unaFila)
    End Sub

End Class
