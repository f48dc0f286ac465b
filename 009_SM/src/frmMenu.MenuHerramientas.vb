' Handles the tools, listings and movement entries of the main MDI menu, which open forms, change
' data in bulk or import data. Most handlers either open a form's default instance as an MDI child
' of this window, or show it modally and dispose it afterwards. Many are gated first by the
' `QuaneVan.oSeguridad` permission check for the current `USUARIO`, so the form opens only when
' that call returns True. The bulk handlers ask the user to confirm, and some also ask for a typed
' key, before they run UPDATE statements through a fresh SQL Server connection from
' `CADENA_CONEXION_SQLSERVER`. One handler replaces the `PRESTADORES_931` table from an Access
' file inside a transaction, and the licence handler can end the whole application.
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla.oMessageBox
Imports Melrilia_Driver_HARDKey
Imports System.Data.SqlClient

Partial Public Class frmMenu
    Inherits Form

    ''' <summary>
    ''' Uses the form's default instance. Setting `MdiParent` to this window hosts it inside the
    ''' menu frame, and `Show` is non-modal, so the menu stays usable. While the form is open, later
    ''' clicks reach the same instance and `Focus` brings it forward. After the user closes it, the
    ''' next access creates a new one. The other MDI listing handlers below follow this same
    ''' pattern.
    ''' </summary>
    Private Sub ListadosMovimientosEventosLiceciasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosMovimientosEventosLiceciasToolStripMenuItem.Click
        With frmListadosMovimientosEventos_licencias
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub LibroSueldosLiquidacionToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles LibroSueldosLiquidacionToolStripMenuItem8.Click
        With frmListadosMovimientosLiquidacionLibroSueldos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MelriliaWebServiceVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MelriliaWebServiceVersionToolStripMenuItem.Click
        Try
            ' The proxy is built on each click and pointed at the URL in the local configuration,
            ' so the endpoint can change without rebuilding. Any failure while reaching the
            ' service, such as a bad URL or no network, lands in the Catch and is shown as a
            ' message rather than crashing the menu.
            Dim ws As New wsVERSION.VERSIONES
            ws.Url = GalveTor.oConfiguracionLocal.wsVERSION
            MessageBox.Show("Última versión publicada " & ws.VersionSM & vbCrLf & ws.ResumenVersionSM, "Respuesta del Web Service Melrilia", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DescargarActualizaciónDelSistemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescargarActualizaciónDelSistemaToolStripMenuItem.Click
        ' Modal: the menu is blocked until the help form closes.
        frmAyudaDescargaSetupSM.ShowDialog()
    End Sub

    Private Sub MovimientosDiasTrabajadosToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles MovimientosDiasTrabajadosToolStripMenuItem8.Click
        With frmMovimientosLegajosDiasTrabajados
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosDiasFeriadosToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles MovimientosDiasFeriadosToolStripMenuItem8.Click
        With frmMovimientosLegajosDiasFeriados
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosHorasTrabajadasToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles MovimientosHorasTrabajadasToolStripMenuItem8.Click
        With frmMovimientosLegajosHorasTrabajadas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Click
        With frmListadosMovimientosMensualTotalesGenerales
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem.Click
        ' Proceeds only on Yes; a YesNo box can return only Yes or No. The UPDATE below has no
        ' WHERE clause, so every row of `LEGAJOS` gets `SICOSS_SCVO = 1`, whatever its previous
        ' value.
        If MessageBox.Show("Este proceso cambia la condición sobre el Seguro de Vida Obligatorio (SCVO) de todos los empleados permitiendo la liquidación automática en SICOSS." & vbCrLf & vbCrLf & "No permita continuar este proceso si no liquida el seguro dentro de SICOSS." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            Try
                Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    oConnection.Open()
                    Using oCommand As New SqlCommand("UPDATE LEGAJOS " &
                                                    "SET SICOSS_SCVO = 1", oConnection)
                        oCommand.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                ' `Exit Sub` skips the "Proceso concluído" message, so the user sees success only
                ' when the UPDATE completed without throwing.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem.Click
        ' Reverses the handler above by writing 0 to every row. It does not restore each
        ' employee's earlier value, so employees who had 1 before the first run also end with 0.
        If MessageBox.Show("Este proceso cambia la condición sobre el Seguro de Vida Obligatorio (SCVO) de todos los empleados evitando la liquidación automática en SICOSS." & vbCrLf & vbCrLf & "No permita continuar este proceso si pretende liquidar el seguro dentro de SICOSS." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            Try
                Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    oConnection.Open()
                    Using oCommand As New SqlCommand("UPDATE LEGAJOS " &
                                                    "SET SICOSS_SCVO = 0", oConnection)
                        oCommand.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ArchivosParametrosSMTPToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ArchivosParametrosSMTPToolStripMenuItem9.Click
        ' Modal pattern: `ShowDialog` blocks until the form closes, and the explicit `Dispose` is
        ' needed because a form shown with `ShowDialog` is not disposed when it closes. After
        ' disposal, the next use of the default instance builds a new form, so each opening starts
        ' from a clean state.
        With frmArchivos_parametros_servidorSMTP
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub HerramientasMoverLiquidaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasMoverLiquidaciónToolStripMenuItem.Click
        ' The form opens only if the security call returns True for this user and the SUELDOS /
        ' HERRAMIENTAS / MOVER LIQUIDACION entry; otherwise the click does nothing here.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "HERRAMIENTAS", "MOVER LIQUIDACION") Then
            With frmHerramientasMoverLiqudiacion
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Click
        ' `MessageBoxDefaultButton.Button2` makes No the default, so pressing Enter by accident
        ' does not run the update.
        If MessageBox.Show("Está seguro que desea establecer la remuneración 9 para los conceptos del tipo No Remunerativo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' A second gate after the confirmation: the typed text must equal the fixed key string
            ' exactly. Any other input reports the error and leaves the handler before any
            ' connection is opened.
            If InputBox("Introduci la clave...") <> "<CLAVE_HERRAMIENTAS>" Then
                MostrarError("Error en la clave.", "HERRAMIENTAS > ESTABLECER REMUNERACION 9 EN CONCEPTO SNO REMUNERATIVOS", "", Nothing) : Exit Sub
            End If
            Try
            Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConnection.Open()
                Using oCommand As New SqlCommand("UPDATE CONCEPTOS SET SICOSS_TIPOREM9 = 1 " &
                                                 "WHERE TIPO = " & CStr(TipoConcepto.Noremunerativo4), oConnection)
                    oCommand.ExecuteNonQuery()
                End Using
            End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    Private Sub HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Click
        If MessageBox.Show("Está seguro que desea revertir la remuneración 9 para los conceptos del tipo No Remunerativo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            If InputBox("Introduci la clave...") <> "<CLAVE_HERRAMIENTAS>" Then
                MostrarError("Error en la clave.", "HERRAMIENTAS > REVERTIR ESTABLECER REMUNERACION 9 EN CONCEPTO SNO REMUNERATIVOS", "", Nothing) : Exit Sub
            End If
            Try
            Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConnection.Open()
                ' Same filter as the handler above, but writes 0. Every concept of that type ends
                ' with 0, regardless of what it held before the forward run.
                Using oCommand As New SqlCommand("UPDATE CONCEPTOS SET SICOSS_TIPOREM9 = 0 " &
                                                 "WHERE TIPO = " & CStr(TipoConcepto.Noremunerativo4), oConnection)
                    oCommand.ExecuteNonQuery()
                End Using
            End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub DeduccionesAnualesTopesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeduccionesAnualesTopesToolStripMenuItem.Click
        ' Gated by the GANANCIAS - TOPES ANUALES permission under ARCHIVOS, then opened as an MDI
        ' child.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") Then
            With frmArchivosGananciasDeduccionesTopesAnual1
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem.Click
        If MessageBox.Show("Este proceso cambia el código de actividad del empleado frente al SIPA a ""905 Empléo público en general sin ART """ & vbCrLf & vbCrLf & "No permita continuar este proceso si pretende liquidar el seguro dentro de SICOSS." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            Try
                Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    oConnection.Open()
                    ' No WHERE clause: every employee row in `LEGAJOS` gets activity code 905,
                    ' overwriting any individual codes.
                    Using oCommand As New SqlCommand("UPDATE LEGAJOS " &
                                                    "SET SICOSS_CODIGO_ACTIVIDAD = 905", oConnection)
                        oCommand.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem.Click
        If MessageBox.Show("Este proceso cambia el código de actividad del empleado frente al SIPA a ""906 Empléo público en general sin ART """ & vbCrLf & vbCrLf & "No permita continuar este proceso si pretende liquidar el seguro dentro de SICOSS." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            Try
                Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    oConnection.Open()
                    ' Identical to the handler above except that every employee row gets 906.
                    Using oCommand As New SqlCommand("UPDATE LEGAJOS " &
                                                    "SET SICOSS_CODIGO_ACTIVIDAD = 906", oConnection)
                        oCommand.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub MoverReciboToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles MoverReciboToolStripMenuItem9.Click
        ' Reuses the MOVER LIQUIDACION permission entry, so one grant covers both moving
        ' settlements and moving receipts.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "HERRAMIENTAS", "MOVER LIQUIDACION") Then
            ' An empty result from `PERIODO_ACTIVO` stops the handler with an error before the
            ' dialog is created, so the receipts form is only opened while a period is active.
            If PERIODO_ACTIVO() = "" Then
                MostrarError("Active un período.", "MENU > Mover recibos", "", Nothing) : Exit Sub
            End If
            With frmHerramientasMoverRecibos
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub LicenciaDeUsoToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles LicenciaDeUsoToolStripMenuItem9.Click
        ' The licence control type picks which enabling form is shown. The text "HARDKEY" selects
        ' the hardware-key form, and every other value falls through to the fingerprint form.
        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            With frmHabilitacionLicenciaUso
                ' Set before `ShowDialog` so the form has the value when it loads. `Date.MinValue`
                ' is passed here, where the form is opened from the menu.
                .PARAMETRO_FECHA_VENCIDA = Date.MinValue
                .ShowDialog()
                ' The flag is copied to a local before `Dispose`, so it is read from the form the
                ' user just closed. If it is set, `End` stops the whole application immediately,
                ' without the usual form-closing sequence.
                Dim cancelado As Boolean = .CANCELADO
                .Dispose()
                If cancelado Then
                    End
                End If

            End With
        Else
            'FINGERPRINT
            With frmHabilitacionLicenciaUsoFingerprint
                .ShowDialog()
                ' Same rule as the hardware-key branch: a cancelled fingerprint dialog terminates
                ' the application.
                Dim cancelado As Boolean = .cancelado
                .Dispose()
                If cancelado Then
                    End
                End If

            End With
        End If
    End Sub

    Private Sub AyudaInformeDeLicenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyudaLicenciaToolStripMenuItem.Click
        ' Modal information form, disposed after closing so the next opening builds a new one.
        With frmAyudaInformacionLicenciaHARDKey
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        With frmListados_movimientos_vacaciones
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub SicronizarConTPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SicronizarConCrossChexToolStripMenuItem.Click
        With frmHerramientasSincronizarCrossChex
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasExportarSoloR9ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles HerramientasExportarSoloR9ToolStripMenuItem10.Click
        ' This handler has no Yes/No confirmation; the typed key is its only gate before the
        ' updates run.
        If InputBox("Introduci la clave...") <> "<CLAVE_HERRAMIENTAS>" Then
            MostrarError("Error en la clave.", "HERRAMIENTAS > ESTABLECER REMUNERACION 9 EN CONCEPTO SNO REMUNERATIVOS", "", Nothing) : Exit Sub
        End If
        Try
        Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConnection.Open()
            ' Runs seven UPDATEs, one per column number from 2 to 8. For r = 2 the text becomes
            ' "UPDATE CONCEPTOS SET SICOSS_TIPOREM2 = 0", and so on up to SICOSS_TIPOREM8. Every
            ' concept row is affected, and any numbered column outside 2–8 keeps its value. The
            ' statements share one connection but no transaction, so an error partway through
            ' leaves the earlier columns already zeroed.
            For r As Integer = 2 To 8
                Using oCommand As New SqlCommand("UPDATE CONCEPTOS SET SICOSS_TIPOREM" & r.ToString.Trim & " = 0", oConnection)
                    oCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
        Catch ex As Exception
            ' Unlike the other bulk handlers, no completion message is shown; success is silent.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ListadosRegimenInformacion27260ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ListadosRegimenInformacion27260ToolStripMenuItem10.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "EXPORTAR A SICOSS") Then
            ' A zero `ANIO_ACTIVADO` is treated as "no active period", and the form is refused.
            If ANIO_ACTIVADO = 0 Then
                MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End If
            With frmListadosDeclaracionesJuradasRegimenInformacion27260
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub NúmeroLicenciaValriZaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NúmeroLicenciaValriZaToolStripMenuItem.Click
        ' Passes the fixed number shown to the hardware-key object. The confirmation message
        ' appears only if the call returns without throwing; the handler checks no result.
        oHARDKEY.CambiarNumeroLicenciaUsoHARDKey("008923")
        MessageBox.Show("Número cambiado!")
    End Sub

    Private Sub RemuneracionesTopesF931ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles RemuneracionesTopesF931ToolStripMenuItem10.Click
        With frmSJ_Archivos_parametros_F931
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ListadosMovimientosF1357AToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles MovimientosF1357AToolStripMenuItem10.Click
        ' The F1357A and F1357F handlers both check the same "GANANCIAS - F.649 - LIQUIDACION
        ' ANUAL" permission, so one grant opens both forms.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") Then
            With frmMoimientosF1357A
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosMovimientosF1357FToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles MovimientosF1357FToolStripMenuItem10.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") Then
            With frmMoimientosF1357F
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ExportaraSICOSS42ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportaraSICOSS42ToolStripMenuItem.Click
        ' Uses the same EXPORTAR A SICOSS permission entry as the 27260 listing above, but without
        ' the active-period check.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "EXPORTAR A SICOSS") Then
            With frmListadosDeclaracionesJuradas931v42
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub MovimientosPrestadores931ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosPrestadores931ToolStripMenuItem.Click
        With frmMovimientosPrestadores931
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub HerramientasImportarRESOL33ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasImportarRESOL33ToolStripMenuItem.Click
        ' Button2 (No) is the default because the import empties `PRESTADORES_931` before
        ' refilling it.
        If MessageBox.Show("Este proceso borra todos los registros de la tabla de prestadores actual. " & vbCrLf & vbCrLf & "Ignorar advertencia y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Dim fb As New FolderBrowserDialog : Dim ruta As String : Dim total As Integer
            ' Any result other than Cancel, in practice OK, continues with the selected folder.
            If fb.ShowDialog <> DialogResult.Cancel Then
                ruta = fb.SelectedPath
                Try
                Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    oConnection.Open()
                    ' OLE DB connection string for a file named RESOL33.MDB inside the chosen
                    ' folder. The path is quoted so folders with spaces work. Opening it needs the
                    ' Access Database Engine provider (`Microsoft.ACE.OLEDB.12.0`) installed on
                    ' the machine.
                    Dim CONEXION_CSV As String = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=""" & ruta & "\RESOL33.MDB" & """"
                    Dim Tabla_ORIGEN As New DataTable
                    ' `Fill` opens and closes the Access connection itself. The whole `PERIODOS2`
                    ' table is loaded into memory before SQL Server is changed.
                    Using data_adapter As New OleDb.OleDbDataAdapter("SELECT * FROM PERIODOS2", CONEXION_CSV)
                        data_adapter.Fill(Tabla_ORIGEN)
                        total = Tabla_ORIGEN.Rows.Count
                    End Using
                    ' Checked before the transaction starts: an empty source leaves the handler
                    ' with the current `PRESTADORES_931` rows untouched. Leaving from inside the
                    ' `Using` still closes the SQL connection.
                    If Tabla_ORIGEN.Rows.Count = 0 Then
                        MostrarError("No hay registros en la base de Access RESOL33.MDB", "", "", Nothing)
                        Exit Sub
                    End If

                    ' The transaction begins only after the source has been read successfully. A
                    ' missing file or table therefore fails in `Fill` and never reaches the
                    ' DELETE.
                    Dim oTransacction As SqlTransaction = oConnection.BeginTransaction

                    ' The command must carry the transaction. `SqlCommand` refuses to execute on a
                    ' connection that has a pending local transaction unless the command is
                    ' enlisted in it.
                    Using oCommand As New SqlCommand("DELETE FROM PRESTADORES_931", oTransacction.Connection, oTransacction)
                        oCommand.ExecuteNonQuery()
                    End Using

                    For Each origen As DataRow In Tabla_ORIGEN.Rows
                        ' `PERIODO` is read as text, and characters 0–3 and 5–6 become two Short
                        ' values; the character at index 4 is skipped. For example, "1234x56"
                        ' gives 1234 and 56. A value shorter than 7 characters, a non-numeric part
                        ' or a null `TOTAL` throws. The transaction then rolls back as described
                        ' below. Each insert receives the transaction so it joins the same unit of
                        ' work as the DELETE.
                        oPRESTADORES_931.INSERT(oTransacction, CShort(origen("PERIODO").ToString.Substring(0, 4)), CShort(origen("PERIODO").ToString.Substring(5, 2)), origen("CUIT").ToString, origen("NOMBRE").ToString, CDec(origen("TOTAL")))
                    Next

                    ' Nothing is committed until every row is inserted. If a row fails, the
                    ' exception leaves the Using block and the connection closes without a commit, so
                    ' SQL Server undoes the delete along with the partial inserts.
                    oTransacction.Commit()

                End Using

                ' Runs after the `Using` has closed, so the count is reported only once the commit
                ' has succeeded. `total` is the number of source rows read, which equals the rows
                ' inserted.
                MostrarInformacion(total.ToString & " registros han sido importados.")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Sub TipoImputacionToolStripMenuItem11_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ListadosImputacionContableToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ListadosImputacionContableToolStripMenuItem11.Click
        ' Gated by the PLANILLA DE IMPUTACION CONTABLE permission under LISTADOS before the MDI
        ' child opens.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "PLANILLA DE IMPUTACION CONTABLE") Then
            With frmListadosMovimientosLiquidacionPlanillaImputacionContable
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosSaldosLiquidacionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosSaldosLiquidacionToolStripMenuItem.Click
        ' Opens the liquidation balances listing as an MDI child; the next handler opens the
        ' monthly balances listing the same way.
        With frmListados_movimientos_saldos_liquidacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadoDeSaldosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDeSaldosToolStripMenuItem.Click
        With frmListados_movimientos_saldos_mensual
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem.Click
        ' Modal providers table, disposed after closing so each opening loads afresh.
        With frmTablaPrestadores
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
