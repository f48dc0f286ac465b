Imports System.Data.SqlClient
Public Class frmListadosMovimientosEventos_licencias_pantalla_no_agrupado
    ''' <summary>
    ''' Raw SQL condition joined to the query after AND, so it must be set before the form loads and
    ''' can't be empty, or the statement is invalid.
    ''' </summary>
    Public FiltroSelect As String
    ''' <summary>
    ''' The four date fields are the inclusive bounds for the DESDE and HASTA columns, and each must
    ''' be set before Load.
    ''' </summary>
    Public fecha_desde_desde As Date
    Public fecha_desde_hasta As Date
    Public fecha_hasta_desde As Date
    Public fecha_hasta_hasta As Date

    Private Sub frmListadosMovimientosEventos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Using Cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Cn.Open()
            ' A row is kept only when DESDE lies between the two desde bounds and HASTA between
            ' the two hasta bounds.
            Dim SQL As String = "SELECT LEGAJOS_LICENCIAS.*, LEGAJOS.NOMBRE, TIPOS_LICENCIA.DESCRIPCION AS DESCRIPCION_TIPO_LICENCIA FROM LEGAJOS_LICENCIAS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_LICENCIAS.LEGAJO INNER JOIN TIPOS_LICENCIA ON TIPOS_LICENCIA.TIPO = LEGAJOS_LICENCIAS.TIPO WHERE DESDE >= @DESDE_DESDE AND DESDE <= @DESDE_HASTA AND HASTA >= @HASTA_DESDE AND HASTA <= @HASTA_HASTA AND " & FiltroSelect & " ORDER BY LEGAJOS_LICENCIAS.DESDE, LEGAJOS.NOMBRE"
            Using Da As New SqlDataAdapter(SQL, Cn)
                ' Date drops the time part, so each bound is compared at midnight.
                Da.SelectCommand.Parameters.Add("@DESDE_DESDE", SqlDbType.DateTime).Value = fecha_desde_desde.Date
                Da.SelectCommand.Parameters.Add("@DESDE_HASTA", SqlDbType.DateTime).Value = fecha_desde_hasta.Date
                Da.SelectCommand.Parameters.Add("@HASTA_DESDE", SqlDbType.DateTime).Value = fecha_hasta_desde.Date
                Da.SelectCommand.Parameters.Add("@HASTA_HASTA", SqlDbType.DateTime).Value = fecha_hasta_hasta.Date
                Dim Dt As New DataTable
                Da.Fill(Dt)
                ' Only the grid's predefined columns show; the extra joined columns aren't added
                ' automatically.
                dg.AutoGenerateColumns = False
                dg.DataSource = Dt
                Totaliza()
            End Using
        End Using
        ' Guarded because an empty result has no row 0 to select.
        If dg.Rows.Count > 0 Then
            dg.CurrentCell = dg.Rows(0).Cells(0)
        End If


    End Sub

    ''' <summary>
    ''' Counts the grid rows, so it is called after the DataTable is bound.
    ''' </summary>
    Private Sub Totaliza()
        RegistrosToolStripStatusLabel.Text = "Registros: " & dg.Rows.Count.ToString
    End Sub


End Class
