' Shows one legajo's LEGAJOS_INGRESOS rows, ordered by INGRESO, in the grid dg when the form
' loads. The caller must set legajo before showing the form.
Imports System.Data
Imports System.Data.SqlClient
Imports BrimeLin
Public Class frmPersonalLegajosHistorialIngresos

    Public legajo As Long

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmPersonalLegajosHistorialIngresos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using adapter As New SqlDataAdapter("SELECT * FROM LEGAJOS_INGRESOS WHERE LEGAJO = " & legajo & " ORDER BY INGRESO", cn)
                Dim t As New DataTable
                adapter.Fill(t)
                ' The grid keeps the columns defined in the designer instead of building them from
                ' the query's schema.
                dg.AutoGenerateColumns = False
                dg.DataSource = t
            End Using
        End Using

    End Sub

End Class
