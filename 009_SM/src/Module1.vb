Imports Melrilia_Logger
Imports GalveTor
Imports BrimeLin
Imports Melrilia_Driver_HARDKey
Imports System.Data.SqlClient
Imports System.Xml
Imports Sylania_Mensajes_Pantalla

Module Module1

    ''' <summary>
    ''' Id of the running process, stored once at the start of Main so other code can read it
    ''' without querying the process again.
    ''' </summary>
    Public Property GLOBAL_CURRENT_PROCESS_ID As Integer

    <STAThread>
    Public Sub Main()
        ' The handler is registered before anything else so that exceptions escaping the rest of
        ' startup, or any other thread, are still logged. Exceptions on the main thread are mostly
        ' caught by the Try blocks below instead.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomain_UnhandledException
        GLOBAL_CURRENT_PROCESS_ID = Process.GetCurrentProcess().Id

        Dim DirectorioBaseAplicacion As New IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData)

        ' Application.StartupPath is the folder of the executable, so PATH_ARCHIVOS_DE_PROGRAMAS
        ' points at the program's own install directory.
        PATH_ARCHIVOS_DE_PROGRAMAS = Application.StartupPath

        Application.EnableVisualStyles()
        mDialogosOcultos.Vigilar()
        ' Must run before the logger line below, which takes its log folder from
        ' oConfiguracionPathXMLs.PATH. Every later read and write of CONFIGURACION.XML in this
        ' module also builds its path from that value.
        oConfiguracionPathXMLs.Init()

        oLogger.PathLog = oConfiguracionPathXMLs.PATH

        Try
            ' The license check comes after local configuration is loaded. When CONTROL_LICENCIA
            ' returns False, End stops the process at once, without running the HARDKEY shutdown
            ' further down.
            oConfiguracionLocal.Init()

            'CONTROL LICENCIA
            If Not oControlLicenciaSM.CONTROL_LICENCIA() Then
                End
            End If

            ' SeleccionaEmpresa loads the company settings and the stored period from
            ' CONFIGURACION.XML before any database work. It may itself End the program if no
            ' company is configured or the selection dialog is cancelled.
            SeleccionaEmpresa()
            ActualizarBaseDeDatos()

            ' The period restored from the XML is kept only if LIQUIDACIONES still has it.
            ' Otherwise all three values go to 0, which PERIODO_ACTIVO and
            ' PERIODO_LIQUIDACION_ACTIVO report as an empty string, meaning no period is selected.
            If Not oLIQUIDACIONES.EXISTE_LIQUIDACIONES(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) Then
                ANIO_ACTIVADO = 0
                MES_ACTIVADO = 0
                LIQUIDACION_ACTIVADO = 0
            End If

            ' This inner Try covers only the message loop. If frmMenu throws out of
            ' Application.Run, the error is logged and shown here, and execution still reaches the
            ' HARDKEY shutdown below.
            Try
                Application.Run(frmMenu)
            Catch ex As Exception
                oLogger.e("Error de aplicación.", ex, New StackFrame(True))
                oMessageBox.MostrarExepcion("Error inesperado. Lea el detalle antes de llamar al servicio técnico.", "Manejador de errores de Main()", ex, "Solicite servicio técnico.")
            End Try

            ' The HARDKEY connection is closed only when the license type is "HARDKEY". It runs
            ' after the menu form's loop ends, whether it ended normally or through the inner
            ' catch.
            If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
                oHARDKEY.FinConexionHARDKey(27)
            End If

        Catch ex As Exception
            ' When writing the log itself fails, both the original error and the logging error are
            ' shown directly. The final MostrarExepcion then reports the original exception in
            ' every case.
            Try
                oLogger.e("Error de aplicación.", ex, New StackFrame(True))
            Catch ex1 As Exception
                oMessageBox.MostrarError(ex.Message, "Main()", "", Nothing)
                Dim msg As String = "No se puede generar el log de errores." & vbNewLine & ex1.Message
                MessageBox.Show(msg, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oMessageBox.MostrarExepcion("Error inesperado. Lea el detalle antes de llamar al servicio técnico.", "Manejador de errores de Main()", ex, "Solicite servicio técnico.")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the BrimeLin CONFIG_* values and the active period from one EMPRESA element of
    ''' CONFIGURACION.XML. Zero elements end the program. One element is used directly. Two or more
    ''' go through frmSeleccionEmpresa. Each child element read with SelectSingleNode(...).InnerText
    ''' must exist: a missing one gives Nothing and a NullReferenceException, which reaches Main's
    ''' outer catch.
    ''' </summary>
    Public Sub SeleccionaEmpresa()
        Dim EstaOK As Boolean = True

        ' The XPath "//EMPRESA" counts EMPRESA elements anywhere in the document, not only under
        ' CONFIGURACION/EMPRESAS.
        If oConfiguracionLocal.XmlConfiguracion.SelectNodes("//EMPRESA").Count = 0 Then
            oMessageBox.MostrarError("No se encontraron nodos empresa en CONFIGURACION.XML.", "Selecciona empresa.", "", Nothing)
            End
        End If

        If oConfiguracionLocal.XmlConfiguracion.SelectNodes("//EMPRESA").Count > 1 Then
            ' This uses the form's default instance. pID carries the ID attribute of the company
            ' the user chose.
            Dim frm As frmSeleccionEmpresa = frmSeleccionEmpresa
            frm.ShowDialog()
            If Not frm.Cancelado Then
                Dim empresaID As String = frm.pID

                ' Busca el nodo de la empresa seleccionada
                Dim nodoEmpresa As XmlNode = oConfiguracionLocal.XmlConfiguracion.SelectSingleNode($"//EMPRESA[@ID='{empresaID}']")

                ' The null-conditional ?. leaves CONFIG_EMPRESA_ID as Nothing instead of throwing
                ' when the element has no ID attribute.
                BrimeLin.CONFIG_EMPRESA_ID = nodoEmpresa.Attributes("ID")?.Value
                BrimeLin.CONFIG_SERVIDOR = nodoEmpresa.SelectSingleNode("SERVIDOR").InnerText
                BrimeLin.CONFIG_INSTANCIA = nodoEmpresa.SelectSingleNode("INSTANCIA").InnerText
                BrimeLin.CONFIG_BASE_SUELDOS = nodoEmpresa.SelectSingleNode("BASE_SUELDOS").InnerText
                BrimeLin.CONFIG_USUARIO = nodoEmpresa.SelectSingleNode("USUARIO").InnerText
                ' The password is stored encrypted in the XML and decrypted here with
                ' DesencriptaDES. AGREGAR_EMPRESAS_XML and MODIFICAR_EMPRESAS_XML write it with
                ' the matching EncriptaDES.
                BrimeLin.CONFIG_CONTRASENIA = Sylania_Encripta_Lib.Module1.DesencriptaDES(nodoEmpresa.SelectSingleNode("CONTRASENIA").InnerText, Sylania_Encripta_Lib.Module1.KeyDES, Sylania_Encripta_Lib.Module1.KeyDES)
                ' An empty ANIO, MES or LIQUIDACION leaves the current value of the global
                ' untouched; AGREGAR_EMPRESAS_XML creates these three elements empty. Text that is
                ' not a whole number within Short range makes Short.Parse throw.
                If nodoEmpresa.SelectSingleNode("ANIO").InnerText <> "" Then
                    BrimeLin.ANIO_ACTIVADO = Short.Parse(nodoEmpresa.SelectSingleNode("ANIO").InnerText)
                End If
                If nodoEmpresa.SelectSingleNode("MES").InnerText <> "" Then
                    BrimeLin.MES_ACTIVADO = Short.Parse(nodoEmpresa.SelectSingleNode("MES").InnerText)
                End If
                If nodoEmpresa.SelectSingleNode("LIQUIDACION").InnerText <> "" Then
                    BrimeLin.LIQUIDACION_ACTIVADO = Short.Parse(nodoEmpresa.SelectSingleNode("LIQUIDACION").InnerText)
                End If
                BrimeLin.CONFIG_PATH_DEJOS = nodoEmpresa.SelectSingleNode("DEJOS").InnerText
                BrimeLin.CONFIG_PATH_GANANCIAS = nodoEmpresa.SelectSingleNode("PATH_GANANCIAS").InnerText
                BrimeLin.CONFIG_WEBAPP_URL = nodoEmpresa.SelectSingleNode("APPWEB_IP").InnerText
                BrimeLin.CONFIG_WEBAPP_PORT = nodoEmpresa.SelectSingleNode("APPWEB_PORT").InnerText
                BrimeLin.CONFIG_PATH_DOCUMENTOS = nodoEmpresa.SelectSingleNode("PATH_DOCUMENTOS").InnerText

            Else
                EstaOK = False
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            frm.Dispose()
            frm = Nothing

        Else

            ' Same reads as the multi-company branch, applied to the only EMPRESA element, with no
            ' dialog.
            Dim nodoEmpresa As XmlNode = oConfiguracionLocal.XmlConfiguracion.SelectSingleNode("//EMPRESA")
            BrimeLin.CONFIG_EMPRESA_ID = nodoEmpresa.Attributes("ID")?.Value
            BrimeLin.CONFIG_SERVIDOR = nodoEmpresa.SelectSingleNode("SERVIDOR").InnerText
            BrimeLin.CONFIG_INSTANCIA = nodoEmpresa.SelectSingleNode("INSTANCIA").InnerText
            BrimeLin.CONFIG_BASE_SUELDOS = nodoEmpresa.SelectSingleNode("BASE_SUELDOS").InnerText
            BrimeLin.CONFIG_USUARIO = nodoEmpresa.SelectSingleNode("USUARIO").InnerText
            BrimeLin.CONFIG_CONTRASENIA = Sylania_Encripta_Lib.Module1.DesencriptaDES(nodoEmpresa.SelectSingleNode("CONTRASENIA").InnerText, Sylania_Encripta_Lib.Module1.KeyDES, Sylania_Encripta_Lib.Module1.KeyDES)
            If nodoEmpresa.SelectSingleNode("ANIO").InnerText <> "" Then
                BrimeLin.ANIO_ACTIVADO = Short.Parse(nodoEmpresa.SelectSingleNode("ANIO").InnerText)
            End If
            If nodoEmpresa.SelectSingleNode("MES").InnerText <> "" Then
                BrimeLin.MES_ACTIVADO = Short.Parse(nodoEmpresa.SelectSingleNode("MES").InnerText)
            End If
            If nodoEmpresa.SelectSingleNode("LIQUIDACION").InnerText <> "" Then
                BrimeLin.LIQUIDACION_ACTIVADO = Short.Parse(nodoEmpresa.SelectSingleNode("LIQUIDACION").InnerText)
            End If
            BrimeLin.CONFIG_PATH_DEJOS = nodoEmpresa.SelectSingleNode("DEJOS").InnerText
            BrimeLin.CONFIG_PATH_GANANCIAS = nodoEmpresa.SelectSingleNode("PATH_GANANCIAS").InnerText
            BrimeLin.CONFIG_WEBAPP_URL = nodoEmpresa.SelectSingleNode("APPWEB_IP").InnerText
            BrimeLin.CONFIG_WEBAPP_PORT = nodoEmpresa.SelectSingleNode("APPWEB_PORT").InnerText
            BrimeLin.CONFIG_PATH_DOCUMENTOS = nodoEmpresa.SelectSingleNode("PATH_DOCUMENTOS").InnerText

        End If

        ' Builds the SQL Server "server\instance" form. For example, SERVIDOR "SRV1" with
        ' INSTANCIA "SQLEXPRESS" gives "SRV1\SQLEXPRESS", and an empty INSTANCIA leaves just
        ' "SRV1".
        If BrimeLin.CONFIG_INSTANCIA <> "" Then
            BrimeLin.CONFIG_SERVIDOR_INSTANCIA = BrimeLin.CONFIG_SERVIDOR & "\" & BrimeLin.CONFIG_INSTANCIA
        Else
            BrimeLin.CONFIG_SERVIDOR_INSTANCIA = BrimeLin.CONFIG_SERVIDOR
        End If

        ' A cancelled dialog only ends the program here, after the server string above has been
        ' built from whatever values were already set.
        If Not EstaOK Then
            End
        End If

    End Sub

    ''' <summary>
    ''' Writes ANIO_ACTIVADO, MES_ACTIVADO and LIQUIDACION_ACTIVADO into the EMPRESA element whose
    ''' ID is CONFIG_EMPRESA_ID, so SeleccionaEmpresa restores the same period at the next start.
    ''' Unlike SeleccionaEmpresa, the XPath here is anchored at CONFIGURACION/EMPRESAS. If no
    ''' element matches, the file is neither changed nor saved.
    ''' </summary>
    Public Sub GrabarPeriodoActual()
        Dim filePath As String = System.IO.Path.Combine(oConfiguracionPathXMLs.PATH, "CONFIGURACION.XML")
        ' Crea un objeto XmlDocument
        Dim xmlDoc As New XmlDocument()
        ' Carga el XML en el objeto XmlDocument
        xmlDoc.Load(filePath)
        ' Ruta al nodo EMPRESA
        Dim nodoEmpresaPath As String = $"CONFIGURACION/EMPRESAS/EMPRESA[@ID='{BrimeLin.CONFIG_EMPRESA_ID}']"

        ' Selecciona el nodo EMPRESA
        Dim nodoEmpresa As XmlNode = xmlDoc.SelectSingleNode(nodoEmpresaPath)

        ' Each of the three child elements is updated only if present; a missing one is skipped
        ' without error. Values are written with Short.ToString, so month 3 is stored as "3",
        ' which Short.Parse reads back unchanged.
        If nodoEmpresa IsNot Nothing Then
            ' Selecciona y actualiza el nodo ANIO dentro de EMPRESA
            Dim nodoAnio As XmlNode = nodoEmpresa.SelectSingleNode("ANIO")
            Dim nodoMes As XmlNode = nodoEmpresa.SelectSingleNode("MES")
            Dim nodoLiquidacion As XmlNode = nodoEmpresa.SelectSingleNode("LIQUIDACION")

            If nodoAnio IsNot Nothing Then
                nodoAnio.InnerText = BrimeLin.ANIO_ACTIVADO.ToString()
            End If

            If nodoMes IsNot Nothing Then
                nodoMes.InnerText = BrimeLin.MES_ACTIVADO.ToString()
            End If

            If nodoLiquidacion IsNot Nothing Then
                nodoLiquidacion.InnerText = BrimeLin.LIQUIDACION_ACTIVADO.ToString()
            End If

            ' Guarda el documento XML
            xmlDoc.Save(filePath)
        End If
    End Sub

    ''' <summary>
    ''' Makes the given period active: it sets the globals, persists them through
    ''' GrabarPeriodoActual, then reads the matching LIQUIDACIONES row to refresh the menu's status
    ''' strip. The period is saved before the database is checked, so a period with no row is still
    ''' stored; Main resets it to 0 at the next start.
    ''' </summary>
    Public Sub EstablecerPeriodoActual(anio As Short, mes As Short, liquidacion As Short)

        ANIO_ACTIVADO = anio
        MES_ACTIVADO = mes
        LIQUIDACION_ACTIVADO = liquidacion

        GrabarPeriodoActual()

        Dim myConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim myCommand01 As New SqlCommand("SELECT * FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", myConnection)
        myCommand01.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
        myCommand01.Parameters.AddWithValue("@MES", MES_ACTIVADO)
        myCommand01.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)

        myConnection.Open()

        Dim r1 As SqlDataReader = myCommand01.ExecuteReader

        ' Status strip items are addressed by position 0 and 1 here, not by name as in
        ' ActualizarBarraEstado. With no matching row, both labels keep their previous text. Year
        ' 123, month 4, liquidación 2 and description "X" give "0123/04-2-X".
        If r1.Read Then
            frmMenu.StatusStrip1.Items.Item(0).Text = Format(r1.Item("anio"), "0000") & "/" & Format(r1.Item("mes"), "00") & "-" & r1.Item("liquidacion").ToString & "-" & r1.Item("descripcion").ToString
            frmMenu.StatusStrip1.Items.Item(1).Text = r1.Item("grupo").ToString
        End If

        r1.Close()

        myConnection.Close()

    End Sub

    ''' <summary>
    ''' Refreshes the named labels of the menu's status strip: today's date as dd/MM/yyyy, the
    ''' organisation name, and the active period. When the active period has no LIQUIDACIONES row,
    ''' the period label reads "Período no seleccionado" and the group label is cleared.
    ''' </summary>
    Public Sub ActualizarBarraEstado()

        frmMenu.StatusStrip1.Items.Item("FechaToolStripStatusLabel").Text = Format(Now.Date(), "dd/MM/yyyy")
        frmMenu.StatusStrip1.Items.Item("EmpresaToolStripStatusLabel").Text = oORGANIZACION.SELECT_PARAMETROS_NOMBRE

        Using myConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Using myCommand01 As New SqlCommand("SELECT * FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", myConnection)
                myCommand01.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                myCommand01.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                myCommand01.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)

                myConnection.Open()
                Dim r1 As SqlDataReader = myCommand01.ExecuteReader

                If r1.Read Then
                    ' Unlike EstablecerPeriodoActual, the year is not padded here. Year 123, month
                    ' 4, liquidación 2 and description "X" give "123/04-2-X".
                    frmMenu.StatusStrip1.Items.Item("PeriodoToolStripStatusLabel").Text = r1.Item("anio").ToString & "/" & Format(r1.Item("mes"), "00") & "-" & r1.Item("liquidacion").ToString & "-" & r1.Item("descripcion").ToString
                    frmMenu.StatusStrip1.Items.Item("GrupoToolStripStatusLabel").Text = r1.Item("grupo").ToString
                Else
                    frmMenu.StatusStrip1.Items.Item("PeriodoToolStripStatusLabel").Text = "Período no seleccionado"
                    frmMenu.StatusStrip1.Items.Item("GrupoToolStripStatusLabel").Text = ""
                End If

                r1.Close()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Brings the chosen database up to this program: in one transaction, runs in order the upgrade
    ''' steps (VERSION*.vb) above the version the database records. A step that fails undoes them all.
    ''' </summary>
    Public Sub ActualizarBaseDeDatos()
        ' A SortedList enumerates by ascending key, so steps run in numeric order whatever order
        ' they are listed in. There are 18 steps, and no key 64. A database at version 1145 runs
        ' 1146 through 1152, seven steps. A database at 1152 or above runs none and commits an
        ' empty transaction. Each new upgrade step needs its number and method added here.
        Dim pasos As New SortedList(Of Integer, Action(Of SqlTransaction)) From {
            {61, AddressOf ACTUALIZA61}, {62, AddressOf ACTUALIZA62}, {63, AddressOf ACTUALIZA63}, {65, AddressOf ACTUALIZA65}, {66, AddressOf ACTUALIZA66},
            {1140, AddressOf ACTUALIZA1140}, {1141, AddressOf ACTUALIZA1141}, {1142, AddressOf ACTUALIZA1142}, {1143, AddressOf ACTUALIZA1143},
            {1144, AddressOf ACTUALIZA1144}, {1145, AddressOf ACTUALIZA1145}, {1146, AddressOf ACTUALIZA1146}, {1147, AddressOf ACTUALIZA1147},
            {1148, AddressOf ACTUALIZA1148}, {1149, AddressOf ACTUALIZA1149}, {1150, AddressOf ACTUALIZA1150}, {1151, AddressOf ACTUALIZA1151},
            {1152, AddressOf ACTUALIZA1152}}

        Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConnection.Open()
            ' The recorded version is read inside the same transaction as the steps. The rollback
            ' covers only work done through the SqlTransaction passed to each step.
            Dim oTransaction As SqlTransaction = oConnection.BeginTransaction
            Try
                Dim version As Integer = oVERSION.SELECT_VERSION(oTransaction)
                For Each paso In pasos
                    If paso.Key > version Then paso.Value.Invoke(oTransaction)
                Next
                oTransaction.Commit()
            Catch ex As Exception
                oTransaction.Rollback()
                oLogger.e("Error al actualizar la base de datos.", ex, New StackFrame(True))
                oMessageBox.MostrarExepcion("No se pudo actualizar la base de datos " & CONFIG_BASE_SUELDOS & ".", "Actualización de la base de datos", ex, "Solicite servicio técnico.")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Appends a new EMPRESA element, with the given ID and settings, under CONFIGURACION/EMPRESAS
    ''' and saves the file. It does not check whether that ID already exists; EXISTE_EMPRESAS_XML
    ''' answers that question.
    ''' </summary>
    Public Sub AGREGAR_EMPRESAS_XML(nombreempresa As String, servidor As String, instancia As String, basesueldos As String, usuario As String, contrasenia As String, PathDejos As String, PathGanancias As String, PathDocumentos As String)
        Dim oDocAppConfig As New XmlDocument
        oDocAppConfig.Load(oConfiguracionPathXMLs.PATH & "\CONFIGURACION.XML")

        Dim oNodoEmpresa As XmlNode = oDocAppConfig.SelectSingleNode("CONFIGURACION/EMPRESAS")

        Dim oElementEntry As XmlElement = oDocAppConfig.CreateElement("EMPRESA")
        oElementEntry.SetAttribute("ID", nombreempresa)
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("SERVIDOR")).AppendChild(oDocAppConfig.CreateTextNode(servidor))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("INSTANCIA")).AppendChild(oDocAppConfig.CreateTextNode(instancia))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("BASE_SUELDOS")).AppendChild(oDocAppConfig.CreateTextNode(basesueldos))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("CONTRASENIA")).AppendChild(oDocAppConfig.CreateTextNode(Sylania_Encripta_Lib.oEncripta.EncriptaDES(contrasenia, Sylania_Encripta_Lib.oEncripta.KeyDES, Sylania_Encripta_Lib.oEncripta.KeyDES)))
        ' ANIO, MES and LIQUIDACION start empty. SeleccionaEmpresa then leaves the period globals
        ' untouched for this company until GrabarPeriodoActual writes them.
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("ANIO"))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("MES"))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("LIQUIDACION"))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("DEJOS")).AppendChild(oDocAppConfig.CreateTextNode(PathDejos))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("PATH_GANANCIAS")).AppendChild(oDocAppConfig.CreateTextNode(PathGanancias))
        ' Every element SeleccionaEmpresa reads, in the order of the migrated file (USUARIO last).
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("EMAIL"))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("APPWEB_IP"))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("APPWEB_PORT"))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("PATH_DOCUMENTOS")).AppendChild(oDocAppConfig.CreateTextNode(PathDocumentos))
        oElementEntry.AppendChild(oDocAppConfig.CreateElement("USUARIO")).AppendChild(oDocAppConfig.CreateTextNode(usuario))

        oNodoEmpresa.AppendChild(oElementEntry)

        oDocAppConfig.Save(oConfiguracionPathXMLs.PATH & "\CONFIGURACION.XML")
    End Sub

    ''' <summary>
    ''' Overwrites connection, password and path settings of the EMPRESA element with the given ID.
    ''' It does not touch ANIO, MES, LIQUIDACION or the APPWEB elements, so the stored period
    ''' survives an edit. Save runs only after every assignment succeeds, so a missing child element
    ''' raises a NullReferenceException in the catch below and leaves the file as it was.
    ''' </summary>
    Public Sub MODIFICAR_EMPRESAS_XML(nombreempresa As String, servidor As String, instancia As String, basesueldos As String, usuario As String, contrasenia As String, PathDejos As String, PathGanancias As String, PathDocumentos As String)

        Try
            Dim oDocAppConfig As New XmlDocument
            Dim xmlFilePath As String = System.IO.Path.Combine(oConfiguracionPathXMLs.PATH, "CONFIGURACION.XML")

            oDocAppConfig.Load(xmlFilePath)

            ' Buscar nodo EMPRESA con el ID específico
            Dim oEmpresaNodeTarget As XmlNode = oDocAppConfig.SelectSingleNode("//EMPRESA[@ID='" & nombreempresa & "']")
            If oEmpresaNodeTarget Is Nothing Then
                MessageBox.Show("La empresa '" & nombreempresa & "' no fue encontrada en el XML.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' An unknown company ID shows a message and returns without saving.
                Return
            End If

            ' Modificar los valores dentro del nodo EMPRESA
            oEmpresaNodeTarget.SelectSingleNode("SERVIDOR").InnerText = servidor
            oEmpresaNodeTarget.SelectSingleNode("INSTANCIA").InnerText = instancia
            oEmpresaNodeTarget.SelectSingleNode("BASE_SUELDOS").InnerText = basesueldos
            oEmpresaNodeTarget.SelectSingleNode("USUARIO").InnerText = usuario
            oEmpresaNodeTarget.SelectSingleNode("CONTRASENIA").InnerText = Sylania_Encripta_Lib.oEncripta.EncriptaDES(contrasenia, Sylania_Encripta_Lib.oEncripta.KeyDES, Sylania_Encripta_Lib.oEncripta.KeyDES)
            oEmpresaNodeTarget.SelectSingleNode("DEJOS").InnerText = PathDejos
            oEmpresaNodeTarget.SelectSingleNode("PATH_GANANCIAS").InnerText = PathGanancias
            oEmpresaNodeTarget.SelectSingleNode("PATH_DOCUMENTOS").InnerText = PathDocumentos

            ' Guardar cambios en el archivo XML
            oDocAppConfig.Save(xmlFilePath)
        Catch ex As Exception
            MessageBox.Show("Error al modificar XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Formats x with sFormat under the current culture, then replaces the first occurrence of that
    ''' culture's decimal separator with a comma. Under a culture using ".", 1234.5 with "0.00"
    ''' gives "1234.50" and then "1234,50". Under a culture that already uses ",", nothing changes.
    ''' The Mid statement overwrites exactly one character, which assumes a one-character separator.
    ''' </summary>
    Function FormatConComa(x As Object, sFormat As String) As String
        Dim sDecimal As String
        sDecimal = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        FormatConComa = Format(x, sFormat)
        If InStr(FormatConComa, sDecimal) > 0 Then Mid(FormatConComa, InStr(FormatConComa, sDecimal), 1) = ","
    End Function

    ''' <summary>
    ''' The result always has two decimals from the fixed "0.00" format, with the current culture's
    ''' separator turned into ".". Under a comma culture, 12.5 gives "12,50" and then "12.50". Under
    ''' a "." culture the text is returned as formatted.
    ''' </summary>
    Function FormatConPuntoDecimal(x As Decimal, sFormat As String) As String
        Dim sDecimal As String
        sDecimal = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        FormatConPuntoDecimal = Format(x, "0.00")
        If sDecimal <> "." Then Mid(FormatConPuntoDecimal, InStr(FormatConPuntoDecimal, sDecimal), 1) = "."
    End Function

    ''' <summary>
    ''' Removes every ".", "," and current-culture decimal separator from the text, leaving only the
    ''' remaining characters. For example, "1.234,56" becomes "123456", so an amount written with
    ''' two decimals comes out as a count of hundredths.
    ''' </summary>
    Function SinSeparadorDecimal(ByVal Importe As String) As String
        SinSeparadorDecimal = Importe

        While InStr(SinSeparadorDecimal, ".") <> 0
            SinSeparadorDecimal = Replace(SinSeparadorDecimal, ".", "")
        End While

        While InStr(SinSeparadorDecimal, ",") <> 0
            SinSeparadorDecimal = Replace(SinSeparadorDecimal, ",", "")
        End While

        Dim sDecimal As String
        sDecimal = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        While InStr(SinSeparadorDecimal, sDecimal) <> 0
            SinSeparadorDecimal = Replace(SinSeparadorDecimal, sDecimal, "")
        End While
    End Function

    ''' <summary>
    ''' Returns the current culture's decimal separator, the same value the formatting functions
    ''' above compare against.
    ''' </summary>
    Function NumberDecimalSeparator() As String
        NumberDecimalSeparator = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator()
    End Function

    ''' <summary>
    ''' Loads CONFIGURACION.XML and walks the direct children of CONFIGURACION/EMPRESAS, returning
    ''' True on the first whose ID attribute equals the given name. An empty EMPRESAS element gives
    ''' False. A child without an ID attribute makes GetNamedItem return Nothing, and reading .Value
    ''' then throws.
    ''' </summary>
    Function EXISTE_EMPRESAS_XML(nombreempresa As String) As Boolean
        Dim AppConfig As New XmlDocument
        AppConfig.Load(oConfiguracionPathXMLs.PATH & "\CONFIGURACION.XML")

        Dim EmpresasNode As XmlNode = AppConfig.SelectSingleNode("CONFIGURACION/EMPRESAS")

        For y As Integer = 0 To EmpresasNode.ChildNodes.Count - 1
            Dim EmpresaNode As XmlNode = EmpresasNode.ChildNodes(y)

            If nombreempresa = EmpresaNode.Attributes.GetNamedItem("ID").Value Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Reads the autonumera_legajos column of the first PARAMETROS row and converts it implicitly
    ''' to Boolean. The result of Read is not checked, so an empty PARAMETROS table makes Item throw
    ''' instead of returning a default.
    ''' </summary>
    Function SELECT_PARAMETROS_AUTONUMERA_LEGAJOS() As Boolean
        Dim iRetorno As Boolean

        Using myConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConnection.Open()
            Using myCommand01 As New SqlCommand("SELECT * FROM PARAMETROS", myConnection)
                Dim results As SqlDataReader = myCommand01.ExecuteReader
                results.Read()

                iRetorno = results.Item("autonumera_legajos")

                results.Close()
                Return iRetorno
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same pattern as SELECT_PARAMETROS_AUTONUMERA_LEGAJOS: the first PARAMETROS row only, with an
    ''' implicit conversion of anio_lectivo to Short, and an exception when the table is empty.
    ''' </summary>
    Function SELECT_PARAMETROS_ANIO_LECTIVO() As Short
        Dim iRetorno As Short

        Using myConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConnection.Open()
            Using myCommand01 As New SqlCommand("SELECT ANIO_LECTIVO FROM PARAMETROS", myConnection)
                Dim results As SqlDataReader = myCommand01.ExecuteReader
                results.Read()

                iRetorno = results.Item("anio_lectivo")

                results.Close()
                Return iRetorno
            End Using
        End Using
    End Function

    ''' <summary>
    ''' SendKeys sends TAB to the active window, which moves focus to the next control in tab order.
    ''' </summary>
    Sub SendTab()
        SendKeys.Send("{TAB}")
    End Sub

    Sub MensajeNoTieneDerechos()
        Dim mensaje As String = "El usuario no tiene los derechos necesarios." & vbNewLine & vbNewLine & "Contáctese con el usuario Supervisor."
        MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns "year/month" for the active period, or "" when ANIO_ACTIVADO is 0, the value Main
    ''' uses for no period. The year is not padded: 123 and 4 give "123/04".
    ''' </summary>
    Function PERIODO_ACTIVO() As String
        If ANIO_ACTIVADO <> 0 Then
            PERIODO_ACTIVO = ANIO_ACTIVADO.ToString & "/" & Format(MES_ACTIVADO, "00")
        Else
            PERIODO_ACTIVO = ""
        End If

    End Function

    ''' <summary>
    ''' Same as PERIODO_ACTIVO with the liquidación number appended, padded to two digits. Year 123,
    ''' month 4 and liquidación 1 give "123/04-01".
    ''' </summary>
    Function PERIODO_LIQUIDACION_ACTIVO() As String
        If ANIO_ACTIVADO <> 0 Then
            PERIODO_LIQUIDACION_ACTIVO = ANIO_ACTIVADO.ToString & "/" & Format(MES_ACTIVADO, "00") & "-" & Format(LIQUIDACION_ACTIVADO, "00")
        Else
            PERIODO_LIQUIDACION_ACTIVO = ""
        End If
    End Function

    ''' <summary>
    ''' Pads both parts, so year 123 and month 4 give "0123/04". This is the "YYYY/MM" layout that
    ''' PeriodoOk expects.
    ''' </summary>
    Function FormatPeriodo(anio As Short, mes As Short) As String
        FormatPeriodo = Format(anio, "0000") & "/" & Format(mes, "00")
    End Function

    ''' <summary>
    ''' Accepts "0000/00" and "9999/99" as they are. Otherwise it builds "01/MM/YYYY" from
    ''' characters 6–7 and 1–4 and asks IsDate. IsDate follows the current culture's date order:
    ''' "1000/13" becomes "01/13/1000", rejected under a day-first culture because there is no month
    ''' 13.
    ''' </summary>
    Function PeriodoOk(periodo As String) As Boolean
        'periodo comparacion viene con lo ingresado en el control PeriodoBook
        If periodo = "0000/00" Or periodo = "9999/99" Then
            PeriodoOk = True
        ElseIf IsDate("01" & "/" & Mid(periodo, 6, 2) & "/" & Left(periodo, 4)) Then
            PeriodoOk = True
        Else
            PeriodoOk = False
        End If
    End Function

    Public Function MaximoSizeHeightMdiForm() As Integer
        ' The room left for an MDI child inside the menu form: client height minus the toolbar,
        ' menu and status strip heights, less a 5-pixel margin. For example, 800 − 25 − 24 − 22 −
        ' 5 gives 724.
        MaximoSizeHeightMdiForm = frmMenu.ClientSize.Height - frmMenu.LiquidacionToolStrip.Height - frmMenu.MenuStrip1.Height - frmMenu.StatusStrip1.Height - 5
    End Function

    Public Function MaximoSizeWidthMdiForm() As Integer
        MaximoSizeWidthMdiForm = frmMenu.ClientSize.Width - 5
    End Function

    ''' <summary>
    ''' Acts only for licence type "CONSTANTE". It compares the first day of the active period's
    ''' month with the first day of the expiry month. DateDiff counts month boundaries, so active
    ''' month 3 against expiry month 4 of the same year gives 1, and the warning shows. Expiry month
    ''' 5 gives 2 and shows nothing. An active period past expiry gives a negative count, which also
    ''' warns.
    ''' </summary>
    Public Sub ADVERTENCIA_PERIODO_VENCIMIENTO()

        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "CONSTANTE" Then
            Dim dFecha_periodo_activo As Date = DateSerial(GetAnioPeriodo(PERIODO_ACTIVO), GetMesPeriodo(PERIODO_ACTIVO), 1)
            Dim dFecha_periodo_vencimiento As Date = DateSerial(GetAnioPeriodo(oDatosLicencia.CONST_FECHA_VENCE_CONSTANTE), GetMesPeriodo(oDatosLicencia.CONST_FECHA_VENCE_CONSTANTE), 1)

            Dim difMeses As Integer = DateDiff(DateInterval.Month, dFecha_periodo_activo, dFecha_periodo_vencimiento)

            If difMeses < 2 Then
                Dim mensaje As String = "La versión caduca en el mes " & oDatosLicencia.CONST_FECHA_VENCE_CONSTANTE & "." & vbNewLine & "Por favor solicite una actualización."
                MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Takes a 22-character digit string as two blocks, each ending in a check digit. Characters
    ''' 0–6 are weighted 7,1,3,9,7,1,3 and checked against character 7. Characters 8–20 are weighted
    ''' 3,9,7,1,3,9,7,1,3,9,7,1,3 and checked against character 21. Input shorter than 22 characters
    ''' makes Substring throw, a non-digit makes Integer.Parse throw, and characters past 22 are
    ''' ignored.
    ''' </summary>
    Function ValidaCBU(ByVal cbu As String) As Boolean

        Dim PONDERADOR_01 As String = "7139713"
        Dim PONDERADOR_02 As String = "3971397139713"

        Dim CodigoEntidadBanco As String
        Dim CodigoSucursalBanco As String
        Dim DigitoVerificadorBanco1 As String
        Dim CodigoCuenta As String
        Dim DigitoVerificadorBanco2 As String
        Dim operacion As Integer
        Dim operacion2 As Integer


        'DEVUELVE EL CODIGO DEL BANCO
        CodigoEntidadBanco = cbu.Substring(0, 3)

        'DEVUELVE EL CODIGO DE SUCURSAL DEL BANCO
        CodigoSucursalBanco = cbu.Substring(3, 4)

        'DEVUELVE EL DIGITO VERIFICADOR
        DigitoVerificadorBanco1 = cbu.Substring(7, 1)

        'DEVUELVE EL NUMERO DE CUENTA DEL CLIENTE
        CodigoCuenta = cbu.Substring(8, 13)

        'DEVUELVE EL DIGITO VERIFICADOR
        DigitoVerificadorBanco2 = cbu.Substring(21, 1)


        'VERIFICA EL DIGITO VERIFICADOR
        operacion = (Integer.Parse(CodigoEntidadBanco.Substring(0, 1)) * Integer.Parse(PONDERADOR_01.Substring(0, 1))) + (Integer.Parse(CodigoEntidadBanco.Substring(1, 1)) * Integer.Parse(PONDERADOR_01.Substring(1, 1))) + (Integer.Parse(CodigoEntidadBanco.Substring(2, 1)) * Integer.Parse(PONDERADOR_01.Substring(2, 1))) + (Integer.Parse(CodigoSucursalBanco.Substring(0, 1)) * Integer.Parse(PONDERADOR_01.Substring(3, 1))) + (Integer.Parse(CodigoSucursalBanco.Substring(1, 1)) * Integer.Parse(PONDERADOR_01.Substring(4, 1))) + (Integer.Parse(CodigoSucursalBanco.Substring(2, 1)) * Integer.Parse(PONDERADOR_01.Substring(5, 1))) + (Integer.Parse(CodigoSucursalBanco.Substring(3, 1)) * Integer.Parse(PONDERADOR_01.Substring(6, 1)))
        ' The check digit is what brings the weighted sum up to a multiple of 10. Digits 2850590
        ' give 14+8+15+0+35+9+0 = 81, and (10 − 1) Mod 10 = 9. A sum ending in 0 gives (10 − 0)
        ' Mod 10 = 0, not 10.
        Dim DigitoCalculado1 As Integer = (10 - (operacion Mod 10)) Mod 10

        operacion2 = (Integer.Parse(CodigoCuenta.Substring(0, 1)) * Integer.Parse(PONDERADOR_02.Substring(0, 1))) + (Integer.Parse(CodigoCuenta.Substring(1, 1)) * Integer.Parse(PONDERADOR_02.Substring(1, 1))) + (Integer.Parse(CodigoCuenta.Substring(2, 1)) * Integer.Parse(PONDERADOR_02.Substring(2, 1))) + (Integer.Parse(CodigoCuenta.Substring(3, 1)) * Integer.Parse(PONDERADOR_02.Substring(3, 1))) + (Integer.Parse(CodigoCuenta.Substring(4, 1)) * Integer.Parse(PONDERADOR_02.Substring(4, 1))) + (Integer.Parse(CodigoCuenta.Substring(5, 1)) * Integer.Parse(PONDERADOR_02.Substring(5, 1))) + (Integer.Parse(CodigoCuenta.Substring(6, 1)) * Integer.Parse(PONDERADOR_02.Substring(6, 1))) + (Integer.Parse(CodigoCuenta.Substring(7, 1)) * Integer.Parse(PONDERADOR_02.Substring(7, 1))) + (Integer.Parse(CodigoCuenta.Substring(8, 1)) * Integer.Parse(PONDERADOR_02.Substring(8, 1))) + (Integer.Parse(CodigoCuenta.Substring(9, 1)) * Integer.Parse(PONDERADOR_02.Substring(9, 1))) + (Integer.Parse(CodigoCuenta.Substring(10, 1)) * Integer.Parse(PONDERADOR_02.Substring(10, 1))) + (Integer.Parse(CodigoCuenta.Substring(11, 1)) * Integer.Parse(PONDERADOR_02.Substring(11, 1))) + (Integer.Parse(CodigoCuenta.Substring(12, 1)) * Integer.Parse(PONDERADOR_02.Substring(12, 1)))
        Dim DigitoCalculado2 As Integer = (10 - (operacion2 Mod 10)) Mod 10

        ' True only when both stored check digits match the computed ones.
        Return (Integer.Parse(DigitoVerificadorBanco1) = DigitoCalculado1) And (Integer.Parse(DigitoVerificadorBanco2) = DigitoCalculado2)

    End Function

    ''' <summary>
    ''' Logs any exception that no Try caught. If logging fails, including when ExceptionObject is
    ''' not an Exception and the CType throws, it shows the reason and calls Application.Exit. On
    ''' success it only logs, which does not stop the runtime from ending the process after an
    ''' unhandled exception.
    ''' </summary>
    Private Sub CurrentDomain_UnhandledException(sender As Object, e As UnhandledExceptionEventArgs)
        Try
            Dim ex As Exception = CType(e.ExceptionObject, Exception)
            oLogger.e("Error", ex, New StackFrame(True))

        Catch exp As Exception
            Try
                MessageBox.Show("Fatal Non-UI Error. No se pudo registrar un error en el registro de errores no controlados. Razón: " & exp.Message, "Fatal Non-UI Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Application.Exit()
            End Try
        End Try
    End Sub

End Module
