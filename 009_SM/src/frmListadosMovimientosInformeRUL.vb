' Lets the user enter a period, run a process that fills the INFORME table of the dataset held by
' oListadosMovimientosInformeRUL, view the rows in a grid, and export them to an XLSX file or send
' that file by mail. The grid is bound through a BindingSource to that table, so rows filled by
' Proceso appear without rebinding. The Excel and mail buttons are enabled after a successful
' Proceso. Any edit of the period clears the table and disables those buttons again. While Proceso
' runs, the object raises Avance events that drive the status-bar progress bar.
Option Strict Off
Option Explicit On

Imports System.IO
Imports BrimeLin
Imports VelreNex
Imports Sylania_Mensajes_Pantalla

Public Class frmListadosMovimientosInformeRUL
    ''' <summary>
    ''' Sits between the grid and the INFORME table, and its Sort keeps rows ordered by NOMBRE
    ''' whatever order they were filled in.
    ''' </summary>
    Dim bs As New BindingSource()

    Private Sub frmListadosMovimientosRUL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' Setup runs only when ANIO_ACTIVADO is nonzero; otherwise the grid stays unbound and no
        ' progress handler is attached.
        If ANIO_ACTIVADO <> 0 Then
            ' Setting the text raises TextChanged, which clears the table and disables the Excel
            ' and mail buttons before binding happens.
            txtPeriodo.Text = PERIODO_ACTIVO()

            oListadosMovimientosInformeRUL.ds.INFORME.Clear()
            bs.DataSource = oListadosMovimientosInformeRUL.ds.INFORME
            bs.Sort = "NOMBRE"

            ' Columns come from the designer, so only those defined there are shown.
            dg.AutoGenerateColumns = False
            dg.DataSource = bs
            ' Avance is subscribed once per load and updates the progress bar while Proceso works.
            AddHandler oListadosMovimientosInformeRUL.Avance, AddressOf Avance
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
    Private Sub MostrarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MostrarToolStripButton.Click
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ProgressBarToolStripProgressBar.Visible = True

        ' Proceso runs on the UI thread, so the form is busy until it returns.
        Dim bResultado As Boolean = oListadosMovimientosInformeRUL.Proceso(txtPeriodo.Text)

        ProgressBarToolStripProgressBar.Visible = False
        Me.Cursor = Cursors.Default

        ' When Proceso returns False, the count label and buttons are left as they were.
        If bResultado = True Then
            RegistrosToolStripStatusLabel.Text = oListadosMovimientosInformeRUL.ds.INFORME.Count.ToString
            ExcelToolStripButton1.Enabled = True
            MailToolStripButton2.Enabled = True
        End If
    End Sub

    Private Sub ExcelToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton1.Click
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Dim fExecute As Boolean, sFileName As String = ""

        ' mostrar el control FileSaveDialog y asignarlo una ubicación
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        ' Left and Right split the period into year and month, so a period of 202403 gives a name
        ' ending in "MES DE 2024-03".
        Me.SaveDlg.FileName = "PADRON PARA RUL - " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE() & " MES DE " & Microsoft.VisualBasic.Left(txtPeriodo.Text, 4) & "-" & Microsoft.VisualBasic.Right(txtPeriodo.Text, 2)
        Me.SaveDlg.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

        ' Any dialog result other than Cancel writes the file.
        If Me.SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            sFileName = Me.SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            oListadosMovimientosInformeRUL.Excel(txtPeriodo.Text, sFileName, dg)
            Me.Cursor = Cursors.Default
            ' si el archivo existe y el usuario asi lo quiere, ejecutarlo
            If fExecute Then
                System.Diagnostics.Process.Start(sFileName)
            End If
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPeriodo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.TextChanged
        ' Clearing here keeps rows from a processed period from being exported under a different
        ' period text.
        oListadosMovimientosInformeRUL.ds.INFORME.Clear()
        ExcelToolStripButton1.Enabled = False
        MailToolStripButton2.Enabled = False
    End Sub

    Private Sub MailToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailToolStripButton2.Click
        ' Button2 (No) is the default, so pressing Enter cancels the send.
        If MessageBox.Show("Está seguro que desea enviar el archivo por e-Mial?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim sFileName, sRuta As String
        ' The file is built in the user's temp folder, and the trailing backslash joins the folder
        ' to the file name.
        sRuta = (New DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.Temp)).FullName & "\"
        sFileName = sRuta & "PADRON DE PERSONAL PARA RUL - " &
                    "MUNICIPALIDAD DE " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE() & " MES DE " & Microsoft.VisualBasic.Left(txtPeriodo.Text, 4) & "-" & Microsoft.VisualBasic.Right(txtPeriodo.Text, 2) &
                    ".XLSX"

        Me.Cursor = Cursors.WaitCursor
        ' The attachment is written from the same grid that the Excel button uses.
        oListadosMovimientosInformeRUL.Excel(txtPeriodo.Text, sFileName, dg)

        ' A failed send is reported in a message instead of propagating, and the cursor is reset
        ' in both cases.
        Try
            oMail.Send("rul@siap.misiones.gob.ar", "", "PADRON DE PERSONAL Y NOVEDADES DE " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE(), "PADRON DE PERSONAL Y NOVEDADES DE " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE(), {sFileName})
            oMessageBox.MostrarInformacion("El archivo ha sido enviado.", "LISTADOS > MOVIMIENTOS > Informe RUL")
        Catch ex As Exception
            oMessageBox.MostrarExepcion("No se pudo enviar el archivo.", "LISTADOS > MOVIMIENTOS > Informe RUL", ex, "")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Avance(ByVal Maximo As Integer, ByVal Avanzado As Integer, ByRef Cancelar As Boolean)
        ' Maximum is set before Value so that the new value is not checked against the old
        ' maximum, which would throw when it was larger.
        ProgressBarToolStripProgressBar.Maximum = Maximo
        ProgressBarToolStripProgressBar.Value = Avanzado
        ' Refresh forces a repaint because the UI thread is busy inside Proceso and would not
        ' paint otherwise.
        StatusStrip1.Refresh()
    End Sub
End Class
