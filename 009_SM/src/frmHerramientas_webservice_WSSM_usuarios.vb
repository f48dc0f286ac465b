Imports BrimeLin
Imports Sylania_Mensajes_Pantalla

''' <summary>
''' The form lists personnel records from the database and, for the selected rows, uploads users to
''' the WSSM web service, deletes them from it, or checks which ones already exist there. dtLEGAJOS
''' is the single table that the load handler, the search handler and the check handler all fill or
''' edit.
''' </summary>
Public Class frmHerramientas_webservice_WSSM_usuarios
    ''' <summary>
    ''' bsLEGAJOS sits between dtLEGAJOS and the grid, so replacing the table's rows in the search
    ''' handler refreshes the grid without rebinding.
    ''' </summary>
    Private bsLEGAJOS As New BindingSource
    Private dtLEGAJOS As New DataTable
    Private SQL As String
    Private SQL_WHERE As String = "1 = 1"

    ''' <summary>
    ''' The load handler maximizes the form, loads only records with ACTIVO = 1 ordered by name, and
    ''' binds them to the grid before the row count is shown.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionRecibos2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        SQL = "SELECT LEGAJO, NOMBRE, CUIL, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, CODIGO_CATEGORIA, CODIGO_AREA, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION, CODIGO_SITUACION, TITULO, ACTIVO, AREAS.DESCRIPCION AS DESCRIPCION_AREA, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION " & _
        "FROM LEGAJOS LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = CODIGO_SITUACION LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LEGAJOS.CONDICION " & _
        "WHERE ACTIVO = 1 " & _
        "ORDER BY NOMBRE"

        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            da.Fill(dtLEGAJOS)
            ' CARGADO is added after Fill because it is not a database column. It starts as DBNull
            ' for every row and is filled only by CargadoToolStripButton1_Click_1. Later Fill
            ' calls into the same table keep the column.
            dtLEGAJOS.Columns.Add("CARGADO", GetType(Boolean))
            bsLEGAJOS.DataSource = dtLEGAJOS
            bsLEGAJOS.Sort = "NOMBRE"
            ' With AutoGenerateColumns off, only the grid's predefined columns (such as dgcLegajo
            ' and dgcCargado) appear, even though the query returns many more fields.
            dg.AutoGenerateColumns = False
            dg.DataSource = bsLEGAJOS
        End Using

        ' TOTALIZA is called after binding so the status label counts the rows just loaded.
        TOTALIZA()

    End Sub

    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel1.Text = dg.Rows.Count.ToString
    End Sub

    Private Sub frmListadosMovimientosLiquidacionRecibos2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' For each selected row, the upload handler asks the service whether the record number exists
    ''' and inserts it only if not. The summary then reports inserted versus processed, e.g. 5
    ''' selected with 2 already present gives "3 de 5". An exception ends the loop, but the summary
    ''' still shows the counts reached so far.
    ''' </summary>
    Private Sub SubirUsuarioToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubirUsuarioToolStripButton1.Click
        Dim iRegistros As Integer = 0, iCargados As Integer = 0

        ' If the user has not selected whole rows but a current cell exists, that row is selected,
        ' so a single-row action works without explicit selection.
        If dg.SelectedRows.Count = 0 AndAlso Not dg.CurrentRow Is Nothing Then
            dg.CurrentRow.Selected = True
        End If

        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Button2 (No) is the default, so pressing Enter cancels the operation.
        If MessageBox.Show("Esta operación puede demorar y el tiempo dependera de su velocidad de conexión a Internet." & vbCrLf & _
                           vbCrLf & _
                           "Continúa ?" _
                           , "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim oWS_WSSM As New WSSM.WSSM
        Try
            ' LOGIN runs once before any USUARIOS_* call in the loop, using the credentials stored
            ' in My.Settings.
            oWS_WSSM.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_USUARIOS)

            '--------------------------------------------------------------
            'Subir nuevos empleados
            For Each row As DataGridViewRow In dg.SelectedRows
                ' CLng throws on an empty (DBNull) cell, which sends control to the Catch and
                ' stops processing the remaining rows.
                Dim lLegajo As Long = CLng(row.Cells("dgcLegajo").Value)

                ' Records already on the service are skipped, so repeating the upload on the same
                ' selection does not insert them again.
                If Not oWS_WSSM.USUARIOS_EXISTE(lLegajo) Then
                    Dim sPassword As String
                    Using oMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
                        Dim utf8 As New System.Text.UTF8Encoding

                        ' The password is the UTF-8 bytes of the document number, hashed with MD5
                        ' (16 bytes) and Base64-encoded, giving a 24-character string ending in
                        ' "==".
                        sPassword = Convert.ToBase64String(oMD5.ComputeHash(utf8.GetBytes(oLEGAJOS.SELECT_NUMERO_DOCUMENTO(lLegajo))))

                    End Using

                    oWS_WSSM.USUARIOS_INSERT(lLegajo, oLEGAJOS.SELECT_NOMBRE(lLegajo), oLEGAJOS.SELECT_NUMERO_DOCUMENTO(lLegajo), sPassword, True, True)

                    iCargados += 1

                End If

                ' iRegistros counts every row examined, whether inserted or skipped.
                iRegistros += 1
            Next

        Catch ex As Exception
            oMessageBox.MostrarExepcion("No se pudieron cargar todos los registros.", "HERRAMIENTAS > WEB SERVICE WSSM - LEGAJOS > Subir usuario.", ex, "")
        End Try

        ' This summary is shown even after an exception, since it follows the Try block.
        oMessageBox.MostrarInformacion(iCargados.ToString & " de " & iRegistros.ToString & " registros han sido subidos.", "HERRAMIENTAS > WEB SERVICE WSSM - LEGAJOS")
        oWS_WSSM = Nothing

    End Sub

    ''' <summary>
    ''' The delete handler mirrors the upload handler: it calls USUARIOS_DELETE only for records the
    ''' service reports as existing, and counts deleted versus examined rows.
    ''' </summary>
    Private Sub BorrarUsuarioToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarUsuarioToolStripButton2.Click
        Dim iRegistros As Integer = 0, iBorrados As Integer = 0

        If dg.SelectedRows.Count = 0 AndAlso Not dg.CurrentRow Is Nothing Then
            dg.CurrentRow.Selected = True
        End If

        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' The prompt shows how many rows will be processed, taken from the selection that may have
        ' just been forced from the current row.
        If MessageBox.Show("Ha seleccionado borrar " & dg.SelectedRows.Count.ToString & " registros del Web Service." & vbCrLf & _
                           vbCrLf & _
                           "Continúa ?" _
                           , "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim oWS_WSSM As New WSSM.WSSM
        Try
            oWS_WSSM.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_USUARIOS)

            '--------------------------------------------------------------
            'Borrar empleados
            For Each row As DataGridViewRow In dg.SelectedRows
                Dim lLegajo As Long = CLng(row.Cells("dgcLegajo").Value)

                If oWS_WSSM.USUARIOS_EXISTE(lLegajo) Then
                    oWS_WSSM.USUARIOS_DELETE(lLegajo)

                    iBorrados += 1

                End If

                iRegistros += 1
            Next


        Catch ex As Exception
            oMessageBox.MostrarExepcion("No se pudieron borrar todos los registros.", "HERRAMIENTAS > WEB SERVICE WSSM - LEGAJOS > Subir usuario.", ex, "")
        End Try

        oMessageBox.MostrarInformacion(iBorrados.ToString & " de " & iRegistros.ToString & " registros han sido borrados.", "HERRAMIENTAS > WEB SERVICE WSSM - LEGAJOS")
        oWS_WSSM = Nothing

    End Sub

    ''' <summary>
    ''' The search form is opened with active records checked and inactive ones unchecked. If it is
    ''' not cancelled, its SQL_WHERE replaces the ACTIVO = 1 filter used at load, and the results
    ''' are refilled into the same table.
    ''' </summary>
    Private Sub BuscarRecibosToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarRecibosToolStripButton1.Click
        Dim oFrm As frmBuscarLegajos1 = frmBuscarLegajos1
        oFrm.chkActivos.Checked = True
        oFrm.chkBajas.Checked = False

        oFrm.ShowDialog()

        If Not oFrm.Cancelado Then
            Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, NOMBRE, CUIL, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, CODIGO_CATEGORIA, CODIGO_AREA, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION, CODIGO_SITUACION, TITULO, ACTIVO, AREAS.DESCRIPCION AS DESCRIPCION_AREA, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION " & _
                    "FROM LEGAJOS LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = CODIGO_SITUACION LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LEGAJOS.CONDICION " & _
                    "WHERE " & oFrm.SQL_WHERE & " " & _
                    "ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' Clearing the rows first makes the new results replace the old ones rather than
                ' merge with them. If Fill then fails, the grid is left empty.
                dtLEGAJOS.Rows.Clear()
                Try
                    da.Fill(dtLEGAJOS)

                Catch ex As Exception
                    oMessageBox.MostrarExepcion("No se pudo leer los legajos.", "HERRAMIENTAS > WEB SERVICE WSSM - USUARIOS", ex, "")
                End Try
            End Using
        End If
        ' The search form was shown with ShowDialog, so it is disposed explicitly after its result
        ' has been read.
        oFrm.Dispose()
        oFrm = Nothing
    End Sub

    ''' <summary>
    ''' The check handler asks the service about each selected row and writes the answer into the
    ''' grid's dgcCargado cell, so the column shows which records are already uploaded.
    ''' </summary>
    Private Sub CargadoToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargadoToolStripButton1.Click

        If dg.SelectedRows.Count = 0 AndAlso Not dg.CurrentRow Is Nothing Then
            dg.CurrentRow.Selected = True
        End If

        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If MessageBox.Show("Esta operación puede demorar y el tiempo dependera de su velocidad de conexión a Internet." & vbCrLf & _
                        vbCrLf & _
                        "Continúa ?" _
                        , "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim oWS_WSSM As New WSSM.WSSM

        Dim iRegistros As Integer = 0, iCargados As Integer = 0
        Try
            oWS_WSSM.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_USUARIOS)
            Me.Cursor = Cursors.WaitCursor

            PBToolStripProgressBar1.Minimum = 0
            ' The bar's maximum equals the number of selected rows, and Value is set to the
            ' running count, e.g. 40 selected rows move Value from 1 to 40.
            PBToolStripProgressBar1.Maximum = dg.SelectedRows.Count
            PBToolStripProgressBar1.Visible = True

            For Each row As DataGridViewRow In dg.SelectedRows
                Dim lLegajo As Long = CLng(row.Cells("dgcLegajo").Value)

                If oWS_WSSM.USUARIOS_EXISTE(lLegajo) Then
                    row.Cells("dgcCargado").Value = True
                    iCargados += 1
                Else
                    row.Cells("dgcCargado").Value = False
                End If
                iRegistros += 1

                PBToolStripProgressBar1.Value = iRegistros

            Next

            ' AcceptChanges marks the edited rows as unchanged, so the CARGADO values are not held
            ' as pending edits. It is skipped if an exception occurs earlier.
            dtLEGAJOS.AcceptChanges()

        Catch ex As Exception
            oMessageBox.MostrarExepcion("Excepción mientras se intentaba establecer los registros cargados.", "HERRAMIENTAS > Web Service SM > Borrar período", ex, "Revise las conexiones a Internet y reintente.")
        End Try

        ' The cursor and progress bar are reset after the Try block, so they are restored whether
        ' or not the loop failed.
        Me.Cursor = Cursors.Default
        PBToolStripProgressBar1.Visible = False

        ' The completion message appears regardless of whether an exception was reported.
        oMessageBox.MostrarInformacion("Proceso concluido. Ahora la columna cargado indica los registros que ya fueron subidos.", "HERRAMIENTAS > Web Service SM")
        oWS_WSSM = Nothing

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()

    End Sub
End Class
