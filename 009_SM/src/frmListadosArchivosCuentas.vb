Imports System.Data.SqlClient
Imports QuaneVan
Imports BrimeLin
Imports BrimeLin.Module1


''' <summary>
''' Lists the accounts that concepts are charged to. Showing, exporting and printing all require
''' the print permission.
''' </summary>
Public Class frmListadosArchivosCuentas

    Private Sub frmListadosArchivosCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner every time it loads.
        Top = 0
        Left = 0
    End Sub

    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        ' Without print permission the click does nothing and the grid keeps its previous
        ' contents.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "CUENTAS") = True Then


            Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                Conexion.Open()

                ' Only the designer columns (code and description) are shown and exported.
                Using da As New SqlDataAdapter("SELECT CODIGO, DESCRIPCION FROM CUENTAS ORDER BY CODIGO", Conexion)
                    Dim dataset As New DataTable
                    da.Fill(dataset)

                    dg.AutoGenerateColumns = False
                    dg.DataSource = dataset
                End Using

            End Using


        End If
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "CUENTAS") = True Then
            ' Reloads the grid from the database before exporting, so the workbook holds the
            ' current CUENTAS rows even if Mostrar was never pressed. This also runs the permission
            ' check a second time.
            MostrarToolStripButton_Click(sender, e)
            ' The workbook in the listings' layout (mListadosExcel), from the grid just reloaded.
            ExportarGrilla(dg, SaveDlg, "CUENTAS", "CUENTAS", "")

        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "CUENTAS") = True Then
            Try
                Dim oReporte As New crArchivosCuentas
                'SE HACE ESTO PARA QUE NO PIDA DIALOGO PARA CONECTARSE A LA BASE
                oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                ' Runs after the connection and logon are set, so the report reads from the
                ' configured sueldos database and not the one saved in the report file.
                oReporte.Refresh()
                oReporte.VerifyDatabase()
                oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)

                ' Uses the shared default instance of the viewer form, so a second print replaces
                ' the report in the same window.
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.crv.ReportSource = oReporte
                frmReportesViewer.Text = Text
                frmReportesViewer.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
End Class
