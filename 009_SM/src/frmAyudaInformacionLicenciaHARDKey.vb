''' <summary>
''' Information dialog about the product, its version and its license, filled once when the form
''' loads by four section routines run in a fixed order. The version section shows the installed
''' build and the license control type; the web service section asks a remote version service for
''' the latest release and marks the install as outdated or current. The license section branches on
''' that same control type: for HARDKEY it queries the attached device for serial, network license
''' count, expiry and clock date, and for FINGERPRINT it decrypts the locally configured expiry. The
''' FINGERPRINT path also stores the decrypted date back into the shared license data, so other code
''' reading it sees the value set here.
''' </summary>
Public Class frmAyudaInformacionLicenciaHARDKey
    Dim version_reciente As String
    Dim fecha_version_reciente As String = ""
    Dim fecha_vencimiento_hardkey As String
    Dim cantidad_licencias_hardkey As String
    Private Sub frmHerramientasInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SeccionProducto()
        SeccionVersion()
        SeccionMelriliaWebService()
        SeccionHARDKey()
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    Private Sub SeccionProducto()
        txtNombre_producto.Text = Application.ProductName
        txtProgramador.Text = "ING. JUAN P. GOMEZ"
    End Sub
    Private Sub SeccionVersion()
        txtVersion_instalada.Text = Application.ProductVersion
        txtFecha_version_instalada.Text = Format(mVERSION.CONST_FECHA_VERSION_INSTALADA, "dd/MM/yyyy")
        txtTipoControl.Text = BrimeLin.oDatosLicencia.TIPO_CONTOL_LICENCIA
    End Sub
    Private Sub SeccionMelriliaWebService()
        ' actualiza version reciente
        Dim oWSVersion As New wsVERSION.VERSIONES
        ' The service address comes from local configuration, so it is set before any call is
        ' made.
        oWSVersion.Url = GalveTor.oConfiguracionLocal.wsVERSION
        Try
            txtVersion_reciente.Text = oWSVersion.VersionSM
            txtFecha_version_reciente.Text = Format(oWSVersion.FechaVersionSM, "dd/MM/yyyy")
            txtComentarios_version_reciente.Text = oWSVersion.ResumenVersionSM
            Dim version_instalada As Version = Nothing
            Dim version_disponible As Version = Nothing
            Dim esta_desactualizada As Boolean
            ' Comparing as Version objects orders each part by number, so installed 1.9.0 against
            ' available 1.10.0 gives 9 < 10 and marks the install outdated. When either text is
            ' not a valid version, the two strings are compared directly.
            If Version.TryParse(Application.ProductVersion, version_instalada) AndAlso Version.TryParse(txtVersion_reciente.Text, version_disponible) Then
                esta_desactualizada = version_instalada < version_disponible
            Else
                esta_desactualizada = Application.ProductVersion < txtVersion_reciente.Text
            End If
            If esta_desactualizada Then ' si hay versiones desactualizadas
                txtEstado_version.Text = "DESACTUALIZADA"
                txtEstado_version.ForeColor = Color.Red
            Else
                txtEstado_version.Text = ""
                txtEstado_version.Text = "ACTUALIZADA"
                txtEstado_version.ForeColor = Color.Green
            End If
        Catch ex As Exception
            ' Any failure in this block, including one raised after the latest version was shown,
            ' replaces that box with the unreachable-address message and leaves the status box
            ' unchanged.
            txtVersion_reciente.Text = "No se pudo conectar a " & oWSVersion.Url
        End Try
    End Sub
    Private Sub SeccionHARDKey()
        Dim cantidad_licencias As Integer
        Dim fecha_vencimiento_licencia_de_uso_hardkey As Date
        Dim fecha_rtc As Date
        ' Any other control type leaves every hardkey and expiry box untouched.
        If BrimeLin.oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            ' si se usa una Hardkey muestro los datos de esa seccion
            txtHardkey_tipo_conexion.Text = GalveTor.oConfiguracionLocal.HARDKEY_CONEXION
            txtHardkey_ip.Text = GalveTor.oConfiguracionLocal.HARDKEY_IP
            ' The device fields are read only after the connection check succeeds; if it fails,
            ' only the connection type and IP are shown.
            If Melrilia_Driver_HARDKey.oHARDKEY.VerificarConexionHARDKey Then
                txtEstado_conexion_hardkey.Text = "Ok"
                txtSerial.Text = Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey
                cantidad_licencias = Melrilia_Driver_HARDKey.oHARDKEY.LeerLicenciasLanHARDKey
                ' The driver returns Int32.MinValue as its failure value, so that case shows the
                ' driver's error message and not a number.
                If cantidad_licencias <> Int32.MinValue Then
                    txtCantidad_licencias_red_hardkey.Text = cantidad_licencias.ToString
                Else
                    txtCantidad_licencias_red_hardkey.Text = Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR
                End If
                ' FECHA DE VENCIMIENTO DE LA LICENCIA DE USO DE LA HARDKEY
                fecha_vencimiento_licencia_de_uso_hardkey = Melrilia_Driver_HARDKey.oHARDKEY.FechaVencimientoLicenciaUsoHARDKey
                ' fecha de vencimiento de la licencia de uso está en la posicion (37,8). ver estructura buffer hardkey
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarInformacion(Melrilia_Driver_HARDKey.mHARDKEY.HARDKeyBuffer.Substring(37, 8))
                ' Date.MinValue is the driver's failure value for the expiry date.
                If fecha_vencimiento_licencia_de_uso_hardkey <> Date.MinValue Then
                    txtFecha_vence_licencia_uso.Text = Format(fecha_vencimiento_licencia_de_uso_hardkey, "dd/MM/yyyy")
                Else
                    txtFecha_vence_licencia_uso.Text = Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR
                End If
                ' FECHA RTC
                fecha_rtc = Melrilia_Driver_HARDKey.oHARDKEY.LeeFechaRTCHARDKey
                ' The clock date uses the same Date.MinValue failure value, but shows a fixed
                ' error text.
                If fecha_rtc <> Date.MinValue Then
                    txtFecha_rtc.Text = Format(fecha_rtc, "dd/MM/yyyy")
                Else
                    txtFecha_rtc.Text = "ERROR !!!"
                End If
            End If
        ElseIf BrimeLin.oDatosLicencia.TIPO_CONTOL_LICENCIA = "FINGERPRINT" Then
            Dim Fecha_vencimiento_variable_encriptado As String
            Dim fecha_vencimiento_variable_desencriptado As String
            Dim fecha_vence_licencia_desencriptada As Date
            ' Both the key and the vector passed to the DES decryption are the same library key;
            ' the result is the plain text whose first ten characters hold the date.
            Fecha_vencimiento_variable_encriptado = Fenix_Encripta_Lib.oEncripta.DesencriptaDES(GalveTor.oConfiguracionLocal.LICENCIA_FINGERPRINT, Fenix_Encripta_Lib.oEncripta.KeyDES, Fenix_Encripta_Lib.oEncripta.KeyDES)
            Try
                ' Substring throws when the decrypted text is shorter than ten characters, which
                ' goes to the handler below; a failed TryParse does not throw and leaves the date
                ' at its default.
                Date.TryParse(Fecha_vencimiento_variable_encriptado.Substring(0, 10), fecha_vence_licencia_desencriptada)
                BrimeLin.oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = fecha_vence_licencia_desencriptada ' lectura de fecha de vencimiento
            Catch ex As Exception
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarExepcion("Error al leer la cadena de fecha de vencimiento en el archivo de configuración o esta es incorrecta.", "Control de licencia", ex, Nothing)
                fecha_vencimiento_variable_desencriptado = ex.Message
            End Try
            ' Comparing a Date with Nothing tests for the default date, so an unparsed or missing
            ' expiry takes the else branch.
            If fecha_vence_licencia_desencriptada <> Nothing Then
                txtFecha_vence_licencia_uso.Text = Format(CDate(fecha_vence_licencia_desencriptada), "dd/MM/yyyy")
            Else
                txtFecha_vence_licencia_uso.Text = fecha_vencimiento_variable_desencriptado
            End If
        End If
    End Sub
End Class
