Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BrimeLin

''' <summary>
''' Lists the legajos in FiltroLegajos and, each time a row is entered, queries that legajo's
''' licences into dg2 and shows how many rows it holds. The caller must set FiltroLegajos,
''' FiltroSelect and all four dates before the form loads, because Load binds the list and every row
''' change builds its query from them. Load makes the first row current when there is one.
''' </summary>
Public Class frmListadosMovimientosEventos_licencias_pantalla_por_legajo
    Public FiltroLegajos As DataSetListadosMovimientos_licencias.FILTRO_LEGAJOSDataTable
    ''' <summary>
    ''' Inserted verbatim after AND in the query, so it must be a complete SQL condition on these
    ''' joined tables.
    ''' </summary>
    Public FiltroSelect As String
    ''' <summary>
    ''' The four dates bound DESDE and HASTA inclusively, each sent as yyyyMMdd text.
    ''' </summary>
    Public fecha_desde_desde As Date
    Public fecha_desde_hasta As Date
    Public fecha_hasta_desde As Date
    Public fecha_hasta_hasta As Date

    Private Sub frmListadosMovimientosEventos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg1.AutoGenerateColumns = False
        dg1.DataSource = FiltroLegajos
        If Me.dg1.Rows.Count > 0 Then
            Me.dg1.CurrentCell = Me.dg1.Rows(0).Cells(0)
        End If
    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        If dg1.Rows.Count > 0 Then
            If e.RowIndex < Me.dg1.Rows.Count Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim SQL As String
                    SQL = "SELECT LEGAJOS_LICENCIAS.*, LEGAJOS.NOMBRE, TIPOS_LICENCIA.DESCRIPCION AS DESCRIPCION_TIPO_LICENCIA FROM LEGAJOS_LICENCIAS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_LICENCIAS.LEGAJO INNER JOIN TIPOS_LICENCIA ON TIPOS_LICENCIA.TIPO = LEGAJOS_LICENCIAS.TIPO WHERE LEGAJOS_LICENCIAS.LEGAJO = @LEGAJO AND DESDE >= '" & Format(fecha_desde_desde, "yyyyMMdd") & "' AND DESDE <= '" & Format(fecha_desde_hasta, "yyyyMMdd") & "' AND HASTA >= '" & Format(fecha_hasta_desde, "yyyyMMdd") & "' AND HASTA <= '" & Format(fecha_hasta_hasta, "yyyyMMdd") & "' AND " & FiltroSelect & " ORDER BY LEGAJOS_LICENCIAS.DESDE"
                    Using da As New SqlDataAdapter(SQL, cn)
                        ' Only the legajo is a parameter, read as text from the entered row's
                        ' dgc1Legajo cell.
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.dg1.Rows(e.RowIndex).Cells("dgc1Legajo").Value.ToString)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dt
                        ' Counted after binding so the label matches the new rows.
                        Totaliza()
                    End Using
                End Using
            Else
                dg2.AutoGenerateColumns = False
                ' Clearing keeps an earlier legajo's licences from staying visible.
                dg2.DataSource = Nothing
                Totaliza()
            End If
        Else
            dg2.AutoGenerateColumns = False
            dg2.DataSource = Nothing
            Totaliza()
        End If
    End Sub

    Private Sub Totaliza()
        ' Counts dg2's current rows and is called after every rebind or clear.
        Me.RegistrosToolStripStatusLabel.Text = "Registros: " & dg2.Rows.Count.ToString
    End Sub

End Class
