Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Lists the family members recorded for the employees (LEGAJOS_FAMILIARES), optionally only
''' those of active employees, and exports the list to Excel.
''' </summary>
Public Class frmListadosPersonalFamiliares

    ''' <summary>
    ''' Only positions the form; nothing is queried until the list is requested.
    ''' </summary>
    Private Sub frmListadosPersonalFamiliares_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

    ''' <summary>
    ''' One row per family member, ordered by the employee's name.
    ''' </summary>
    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The inner join drops family members whose LEGAJO has no matching employee. Ordering
            ' by LEGAJO after the name keeps apart two employees with the same name, and within
            ' each employee the members follow birth date.
            Using da As New SqlDataAdapter("SELECT LEGAJOS_FAMILIARES.LEGAJO, LEGAJOS.NOMBRE AS NOMBRE_LEGAJO, LEGAJOS_FAMILIARES.NOMBRE, LEGAJOS_FAMILIARES.PARENTESCO, " &
                                           "LEGAJOS_FAMILIARES.TIPO_DOCUMENTO, LEGAJOS_FAMILIARES.NUMERO_DOCUMENTO, LEGAJOS_FAMILIARES.NACIMIENTO, LEGAJOS_FAMILIARES.SEXO, " &
                                           "LEGAJOS_FAMILIARES.ADHERENTE_OS, LEGAJOS_FAMILIARES.ADHERENTE_SF, LEGAJOS_FAMILIARES.ACTIVO " &
                                           "FROM LEGAJOS_FAMILIARES INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_FAMILIARES.LEGAJO " &
                                           "WHERE LEGAJOS.ACTIVO = @ACTIVO OR @TODOS = 1 " &
                                           "ORDER BY LEGAJOS.NOMBRE, LEGAJOS_FAMILIARES.LEGAJO, LEGAJOS_FAMILIARES.NACIMIENTO", cn)
                da.SelectCommand.Parameters.AddWithValue("@ACTIVO", True)
                da.SelectCommand.Parameters.AddWithValue("@TODOS", If(chkActivos.Checked, 0, 1))
                da.Fill(dt)
            End Using
        End Using

        dg.AutoGenerateColumns = False
        ' Because AutoGenerateColumns is False, only the columns defined on the grid are shown,
        ' each filled from the query column it is bound to.
        dg.DataSource = dt
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click
        ' The query runs again first, so the export always reflects the current state of the
        ' active-only box, even if the grid was loaded earlier or not at all.
        MostrarToolStripButton_Click(sender, e)
        ExportarGrilla(dg, SaveDlg, "FAMILIARES", "FAMILIARES DEL PERSONAL", If(chkActivos.Checked, "SOLO LEGAJOS ACTIVOS", ""))
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
