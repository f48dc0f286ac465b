' Loads every concept, with its account and concept-type descriptions, into the grid when the form
' opens, and shows the row count.
Imports System.Data.SqlClient
Imports BrimeLin.Module1

Public Class frmListadosArchivosConceptos_pantalla_no_agrupado

    Private Sub  frmListadosArchivosConceptos_pantalla_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim  consulta As String
        Dim  dt As new DataTable ()

        Using  CN As new SqLConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.open()

            ' Inner joins drop concepts without a matching account or type. The aliases separate
            ' the two DESCRIPCION columns that SELECT * also returns.
            consulta = "SELECT *, " & _
                       "CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, " & _
                       "TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO " & _
                       "FROM CONCEPTOS " & _
                       "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " & _
                       "INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO " & _
                       "ORDER BY CONCEPTOS.CODIGO"

            Using  da As new SqLDataAdapter (consulta,  CN)
                da.Fill(dt)
            End Using
        End Using

        Dim  bs As new  BindingSource()
        bs.DataSource=  dt

        ' Only columns already defined on dg are shown. Extra query columns stay hidden.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count

    End Sub

End Class
