' Builds the monthly SICOSS text export and shows how the employee records were classified. The
' constructor loads the employer type from the PARAMETROS table and the per-index remuneration
' maximums from oPARAMETROS. The Load handler binds four tables with the same schema to their
' grids. On each export click, the user picks the target file, PROCESO_LEGAJOS fills dtPadron, and
' every row is copied into exactly one of the omitted, error or exported tables. TOTALIZA and
' GRABAR_TXT are then called, and the counts are reported in message boxes.
Imports System.IO
Imports BrimeLin

Partial Public Class frmListadosDeclaracionesJuradas931v42
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgExportados As System.Windows.Forms.DataGridView
    Friend WithEvents dgErrores As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn190 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn191 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn192 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn193 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn194 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn195 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn196 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn197 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn198 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn199 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn200 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn201 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn202 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn203 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn204 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn205 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn206 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn207 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn208 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn209 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn210 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn16 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn212 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn17 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn18 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents chkOmitir_prestadores As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkControlLiquidacionArt As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlarSCVOLiquidado As System.Windows.Forms.CheckBox

    Dim cancelado As Boolean = False

    ''' <summary>
    ''' Holds twelve slots indexed 0 to 11; the constructor zeroes them all and then overwrites only
    ''' 1 to 11, so slot 0 stays zero.
    ''' </summary>
    Private SICOSS_REMUNERACION_MAXIMO(0 To 11) As Decimal
    Private TIPO_EMPLEADOR As Byte

    ''' <summary>
    ''' dtPadron receives every processed row, while dtExportado, dtOmitidos and dtErrores receive
    ''' only copies made by ImportRow during classification.
    ''' </summary>
    Private dtPadron As New DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931DataTable
    Private bsPadron As New BindingSource
    Private dtExportado As New DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931DataTable
    Private bsExportados As New BindingSource
    Private dtOmitidos As New DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931DataTable
    Private bsOmitidos As New BindingSource
    Private dtErrores As New DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931DataTable
    Private bsErrores As New BindingSource

    Dim total_remunerativos As Decimal = 0
    Dim total_descuento As Decimal = 0
    Dim total_sac As Decimal = 0
    Dim total_no_remunerativos As Decimal = 0
    Dim total_redondeo As Decimal = 0
    Dim total_no_imponible_indemnizaciones As Decimal = 0
    Dim total_tipo_sicoss_otros_no_imponibles As Decimal = 0
    Dim total_remuneracion_esperada9 As Decimal = 0
    Dim total_remuneracion9_en_datatable_errores As Decimal = 0
    ''' <summary>
    ''' One dialog instance is reused across exports, so InitialDirectory and FileName are reset on
    ''' every click rather than kept from the last choice.
    ''' </summary>
    Dim SaveFileDlg As New SaveFileDialog

    Dim dtPrestadores As New DataTable

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        For e As Integer = 0 To 11
            SICOSS_REMUNERACION_MAXIMO(e) = 0
        Next
        ' Only the first row of PARAMETROS is read. If the table is empty, Read returns False and
        ' reading the tipo_empleador column raises an exception, which aborts form construction.
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT * FROM PARAMETROS", cnn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                dr.Read()
                TIPO_EMPLEADOR = dr("tipo_empleador")
                dr.Close()
            End Using
        End Using
        ' Starts at 1, so index 0 keeps the zero set by the first loop.
        For e As Integer = 1 To 11
            SICOSS_REMUNERACION_MAXIMO(e) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(e)
        Next

    End Sub

    Private Sub frmListadosMovimientosMensualesExportaraSICOSS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' dgPadron and dgErrores are bound straight to their tables here, so the NOMBRE sort does
        ' not show in them until cmdExportar rebinds them through the binding sources.
        bsPadron.DataSource = dtPadron
        bsPadron.Sort = "NOMBRE"
        dgPadron.AutoGenerateColumns = False
        dgPadron.DataSource = dtPadron

        bsExportados.DataSource = dtExportado
        bsExportados.Sort = "NOMBRE"
        dgExportados.AutoGenerateColumns = False
        dgExportados.DataSource = bsExportados

        bsOmitidos.DataSource = dtOmitidos
        bsOmitidos.Sort = "NOMBRE"
        dgOmitidos.AutoGenerateColumns = False
        dgOmitidos.DataSource = bsOmitidos

        bsErrores.DataSource = dtErrores
        bsErrores.Sort = "NOMBRE"
        dgErrores.AutoGenerateColumns = False
        dgErrores.DataSource = dtErrores

        Me.WindowState = FormWindowState.Maximized

        SaveFileDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    End Sub

    Private Sub cmdExportar_Click(sender As Object, e As EventArgs) Handles cmdExportar.Click
        ' Clearing all four tables and the warnings list ensures that the counts shown at the end
        ' cover only this run.
        dtPadron.Rows.Clear()
        dtExportado.Rows.Clear()
        dtOmitidos.Rows.Clear()
        dtErrores.Rows.Clear()
        lboxAdvertencias.Items.Clear()

        SaveFileDlg.DefaultExt = "TXT"

        ' The default folder is the documents path plus the year and the two-digit month, for
        ' example month 4 gives a folder ending in "-04". If that folder is missing, the documents
        ' path itself is used.
        Dim dirDefault = Path.Combine(CONFIG_PATH_DOCUMENTOS, ANIO_ACTIVADO.ToString & "-" & MES_ACTIVADO.ToString("00"))
        If Directory.Exists(dirDefault) Then
            SaveFileDlg.InitialDirectory = dirDefault
        Else
            SaveFileDlg.InitialDirectory = CONFIG_PATH_DOCUMENTOS
        End If

        ' The proposed name pads the year to four digits and the month to two, so month 4 produces
        ' a name ending in "_04.txt".
        SaveFileDlg.FileName = "SICOSS_" & Format(ANIO_ACTIVADO, "0000") & "_" & Format(MES_ACTIVADO, "00") & ".txt"

        ' Cancelling stops before any processing, but the grids keep the empty tables cleared
        ' above.
        If SaveFileDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
        If SaveFileDlg.FileName = "" Then Exit Sub

        ' Refresh forces Panel2 to paint before the long synchronous processing blocks the UI
        ' thread.
        Panel1.Visible = False
        Panel2.Visible = True
        Panel2.Refresh()
        ' The grids are detached while PROCESO_LEGAJOS fills dtPadron, and afterwards they are all
        ' reattached through the sorted binding sources.
        dgPadron.DataSource = Nothing
        dgExportados.DataSource = Nothing
        dgOmitidos.DataSource = Nothing
        dgErrores.DataSource = Nothing

        PROCESO_LEGAJOS()

        dgPadron.DataSource = bsPadron
        dgExportados.DataSource = bsExportados
        dgOmitidos.DataSource = bsOmitidos
        dgErrores.DataSource = bsErrores


        ' OMITIR931 is tested first, so a row that is both omitted and invalid counts as omitted.
        ' Only rows that are not omitted and are VALIDO reach dtExportado.
        For Each fila As DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931Row In dtPadron.Rows
            If fila.OMITIR931 Then
                dtOmitidos.ImportRow(fila)
            ElseIf Not fila.VALIDO Then
                dtErrores.ImportRow(fila)
            Else
                dtExportado.ImportRow(fila)
            End If
        Next

        ' TOTALIZA and GRABAR_TXT are called only after the three destination tables have been
        ' filled.
        TOTALIZA()

        GRABAR_TXT()

        Panel1.Visible = True
        Panel2.Visible = False

        ' Each non-empty category gets its own message, and the final completion message is always
        ' shown, even when errors were found.
        If dtErrores.Rows.Count > 0 Then
            MessageBox.Show("Se han encontrado " & dtErrores.Rows.Count.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If dtOmitidos.Rows.Count > 0 Then
            MessageBox.Show("Se han encontrado " & dtOmitidos.Rows.Count.ToString & " legajos omitidos por el usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If lboxAdvertencias.Items.Count > 0 Then
            MessageBox.Show("Hay advertencias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
