Imports Fenix_Encripta_Lib.oEncripta
Imports System.IO
Imports VB = Microsoft.VisualBasic
Public Class oConfiguracionLocal

    ''' <summary>
    ''' Full path of the settings file, built in Init from the folder held by
    ''' oConfiguracionPathXMLs.PATH. Grabar saves to it, and the Empresas getter reloads from it
    ''' when the document has no root element.
    ''' </summary>
    Public Shared PATH_CONFIGURACION_XML As String
    ''' <summary>
    ''' Shared in-memory document that every property reads and writes. Edits stay in memory until
    ''' Grabar runs. Any property used before Init throws, because this is still Nothing.
    ''' </summary>
    Public Shared XmlConfiguracion As Xml.XmlDocument

    ''' <summary>
    ''' Template for a new file. It is already at version 9 with the version-9 layout, so a fresh
    ''' file skips steps 1 to 9 and goes through steps 11 to 18 on the same Init call. With no
    ''' EMPRESA elements yet, the per-company steps change nothing but the number.
    ''' </summary>
    Private Shared plantilla As String = "<CONFIGURACION><VERSION>9</VERSION><HARDKEY_CONEXION></HARDKEY_CONEXION><HARDKEY_IP></HARDKEY_IP><HARDKEY_SERVERNAME></HARDKEY_SERVERNAME><HARDKEY_AUTODESCONEXION>600000</HARDKEY_AUTODESCONEXION><HARDKEY_REINTENTOSRED>3</HARDKEY_REINTENTOSRED><HARDKEY_TIMEOUT>2000</HARDKEY_TIMEOUT><HARDKEY_WATCHDOGS>60000</HARDKEY_WATCHDOGS><PATH_CROSSCHEX></PATH_CROSSCHEX><EMPRESAS></EMPRESAS><NUMERO_ABONADO></NUMERO_ABONADO>" _
  & vbNewLine _
  & "<LICENCIA_FINGERPRINT></LICENCIA_FINGERPRINT>" _
  & vbNewLine _
  & "</CONFIGURACION>"

    ''' <summary>
    ''' Loads the file, or creates it from the template, then upgrades it step by step. Each step is
    ''' a separate If on VERSION, not an ElseIf, so a file stored at 6 runs steps 7, 8, 9 and then
    ''' 11 up to 18 in one call. Every step sets its own number and calls Grabar, so if one fails
    ''' the file stays at the last finished step and the next Init resumes there.
    ''' oConfiguracionPathXMLs.Init must have run first, because the folder is taken from it.
    ''' </summary>
    Public Shared Sub Init()

        PATH_CONFIGURACION_XML = oConfiguracionPathXMLs.PATH & "\CONFIGURACION.XML"

        XmlConfiguracion = New Xml.XmlDocument

        If System.IO.File.Exists(PATH_CONFIGURACION_XML) Then
            ' The Using block closes the stream before any Grabar call, so File.Replace in
            ' SafeSaveXml is not blocked by this handle on the same file.
            Using stm As New FileStream(PATH_CONFIGURACION_XML, FileMode.Open, FileAccess.Read, FileShare.Read)
                XmlConfiguracion.Load(stm)
            End Using
        Else
            ' Saved at once so the file exists on disk before the upgrade steps run.
            XmlConfiguracion.LoadXml(plantilla)
            Grabar()
        End If

        ' VERSION reads 0 when the VERSION element is missing or holds 0. The whole document,
        ' companies included, is then replaced by the template, which leaves it at 9.
        If VERSION = 0 Then
            XmlConfiguracion.LoadXml(plantilla)
            Grabar()
        End If

        ' Since 0 was handled just above, this step runs only for a stored negative number.
        If VERSION < 1 Then
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("VERSION"))
            VERSION = 1
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_CONEXION"))
            HARDKEY_CONEXION = "LOCAL"

            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_IP"))
            HARDKEY_IP = ""
            Grabar()
        End If
        If VERSION < 5 Then
            VERSION = 5
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("PATH_CROSSCHEX"))
            Grabar()

        End If
        ' The five new elements are empty. The Integer getters below return their defaults for
        ' empty text until values are set.
        If VERSION < 6 Then
            VERSION = 6
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_SERVERNAME"))
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_AUTODESCONEXION"))
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_REINTENTOSRED"))
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_WATCHDOGS"))
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("HARDKEY_TIMEOUT"))
            Grabar()
        End If
        ' Adds PATH_GANANCIAS to every child of EMPRESAS, pointing at a GANANCIAS subfolder of the
        ' configuration folder. With PATH "D:\Cfg" the value is "D:\Cfg\GANANCIAS". The EMPRESAS
        ' element must exist.
        If VERSION < 7 Then
            Dim oEmpresas As New VB.Collection()
            Dim Empresas As Xml.XmlNode = XmlConfiguracion.SelectSingleNode("//EMPRESAS")
            For Each empresa As Xml.XmlNode In Empresas.ChildNodes
                empresa.AppendChild(XmlConfiguracion.CreateElement("PATH_GANANCIAS"))
                empresa.SelectSingleNode("PATH_GANANCIAS").InnerText = oConfiguracionPathXMLs.PATH & "\GANANCIAS"
            Next
            VERSION = 7
            Grabar()
        End If
        ' Reads the companies by element name through Empresas7 and writes them back through the
        ' Empresas setter. The setter rebuilds each EMPRESA in the fixed child order that the
        ' Empresas getter reads by position, and it adds EMAIL, empty here because Empresas7
        ' supplies no address. Child elements the setter does not write are copied back from the
        ' old nodes.
        If VERSION < 8 Then
            Dim oEmpresas As VB.Collection = Empresas7
            Empresas = oEmpresas
            VERSION = 8
            Grabar()
        End If
        ' Both new elements go under the root. NUMERO_ABONADO gets six zeros, and
        ' LICENCIA_FINGERPRINT stays empty until GuardarLicenciaFingerprint fills it.
        If VERSION < 9 Then
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("NUMERO_ABONADO"))
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("LICENCIA_FINGERPRINT"))
            NUMERO_ABONADO = "000000"
            VERSION = 9
            Grabar()
        End If

        ' Step 10 makes no change; the number moves straight on to 11 in the next step.
        If VERSION < 10 Then

        End If

        ' Adds the two APPWEB elements only where they are missing, so a company that already has
        ' them keeps its values.
        If VERSION < 11 Then


            ' 1. Obtenemos la lista de todos los nodos <EMPRESA>
            Dim empresasNodes As System.Xml.XmlNodeList = XmlConfiguracion.SelectNodes("//EMPRESA")

            ' 2. Iteramos sobre cada empresa
            For Each empresaNode As System.Xml.XmlNode In empresasNodes

                ' Verificación de Nodo APPWEB_IP 
                Dim appwebIpNode As System.Xml.XmlNode = empresaNode.SelectSingleNode("APPWEB_IP")
                If appwebIpNode Is Nothing Then
                    ' Creamos el elemento y asignamos el valor por defecto
                    Dim nuevoIpNode As System.Xml.XmlElement = XmlConfiguracion.CreateElement("APPWEB_IP")
                    nuevoIpNode.InnerText = "203.0.113.10"

                    ' Agregamos al XML
                    empresaNode.AppendChild(nuevoIpNode)
                End If

                ' Verificación de Nodo APPWEB_PORT 
                Dim appwebPortNode As System.Xml.XmlNode = empresaNode.SelectSingleNode("APPWEB_PORT")
                If appwebPortNode Is Nothing Then
                    ' Creamos el elemento y asignamos el valor por defecto
                    Dim nuevoPortNode As System.Xml.XmlElement = XmlConfiguracion.CreateElement("APPWEB_PORT")
                    nuevoPortNode.InnerText = "80"

                    ' Agregamos al XML
                    empresaNode.AppendChild(nuevoPortNode)
                End If

            Next

            ' 3. Actualizamos la Versión y guardamos el archivo
            VERSION = 11
            Grabar()
        End If

        ' The elements must be created before the wsLLAVES and wsVERSION setters run, because
        ' those setters look the node up and fail when it is absent.
        If VERSION < 12 Then
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("wsLLAVES"))
            wsLLAVES = "http://ws-anterior.example/ws/TABLA_LLAVES.asmx"
            XmlConfiguracion.SelectSingleNode("//CONFIGURACION").AppendChild(XmlConfiguracion.CreateElement("wsVERSION"))
            wsVERSION = "http://ws-anterior.example/ws/VERSIONES.asmx"
            VERSION = 12
            Grabar()
        End If

        ' Only the stored endpoints change here and in step 18; the elements created in step 12
        ' are reused.
        If VERSION < 13 Then
            wsLLAVES = "http://203.0.113.10:5001/GL/TABLA_LLAVES.asmx"
            wsVERSION = "http://203.0.113.10:5001/GL/VERSIONES.asmx"
            VERSION = 13
            Grabar()
        End If

        ' The default folder is added only where PATH_DOCUMENTOS is missing. The PATH_DOCUMENTOS
        ' function reads it back per company.
        If VERSION < 14 Then


            ' 1. Obtenemos la lista de todos los nodos <EMPRESA>
            Dim empresasNodes As System.Xml.XmlNodeList = XmlConfiguracion.SelectNodes("//EMPRESA")

            ' 2. Iteramos sobre cada empresa
            For Each empresaNode As System.Xml.XmlNode In empresasNodes

                ' Verificación de Nodo PATH_DOCUMENTOS 
                Dim pathDocumentosNode As System.Xml.XmlNode = empresaNode.SelectSingleNode("PATH_DOCUMENTOS")
                If pathDocumentosNode Is Nothing Then
                    ' Creamos el elemento y asignamos el valor por defecto
                    Dim nuevoPathNode As System.Xml.XmlElement = XmlConfiguracion.CreateElement("PATH_DOCUMENTOS")
                    nuevoPathNode.InnerText = "F:\01 SUELDOS\01 NOMBRE ENTIDAD"

                    ' Agregamos al XML
                    empresaNode.AppendChild(nuevoPathNode)
                End If

            Next

            ' 3. Actualizamos la Versión y guardamos el archivo
            VERSION = 14
            Grabar()
        End If
        ' Overwrites the CONTRASENIA text of every company, whatever it held. Each EMPRESA must
        ' have a CONTRASENIA child, or InnerText on Nothing throws and the step is not saved.
        If VERSION < 15 Then


            ' 1. Obtenemos la lista de todos los nodos <EMPRESA>
            Dim empresasNodes As System.Xml.XmlNodeList = XmlConfiguracion.SelectNodes("//EMPRESA")

            ' 2. Iteramos sobre cada empresa
            For Each empresaNode As System.Xml.XmlNode In empresasNodes

                ' Modificación de Nodo CONTRASENIA 
                Dim ContraseniaNode As System.Xml.XmlNode = empresaNode.SelectSingleNode("CONTRASENIA")
                ContraseniaNode.InnerText = "<CONTRASENIA_CIFRADA>"

            Next

            ' 3. Actualizamos la Versión y guardamos el archivo
            VERSION = 15
            Grabar()
        End If
        ' Unlike steps 11 and 14, this step appends USUARIO without checking for an existing one.
        ' Only the version bump keeps it from being added again on later starts.
        If VERSION < 16 Then


            ' 1. Obtenemos la lista de todos los nodos <EMPRESA>
            Dim empresasNodes As System.Xml.XmlNodeList = XmlConfiguracion.SelectNodes("//EMPRESA")

            ' 2. Iteramos sobre cada empresa
            For Each empresaNode As System.Xml.XmlNode In empresasNodes

                ' Verificación de Nodo USUARIO 
                Dim NuevoNode As System.Xml.XmlElement = XmlConfiguracion.CreateElement("USUARIO")
                NuevoNode.InnerText = "usuario_ejemplo"
                ' Agregamos al XML
                empresaNode.AppendChild(NuevoNode)

            Next

            ' 3. Actualizamos la Versión y guardamos el archivo
            VERSION = 16
            Grabar()
        End If
        ' Step 17 only advances the number.
        If VERSION < 17 Then
            VERSION = 17
            Grabar()
        End If
        If VERSION < 18 Then
            wsLLAVES = "http://servicios-sueldos.example:5001/TABLA_LLAVES.asmx"
            wsVERSION = "http://servicios-sueldos.example:5001/VERSIONES.asmx"
            VERSION = 18
            Grabar()
        End If

    End Sub

    ''' <summary>
    ''' Inside Get, assigning to VERSION sets the returned value rather than calling the setter.
    ''' Integer.Parse throws on non-numeric text, so a damaged VERSION stops Init. A missing element
    ''' returns 0, and Init answers that with the template.
    ''' </summary>
    Public Shared Property VERSION() As Integer
        Get
            If XmlConfiguracion.SelectSingleNode("//VERSION") IsNot Nothing Then
                VERSION = Integer.Parse(XmlConfiguracion.SelectSingleNode("//VERSION").InnerText)
            Else
                VERSION = 0
            End If
        End Get
        Set(valor As Integer)
            ' Requires the VERSION element; without it, SelectSingleNode returns Nothing and this
            ' throws.
            XmlConfiguracion.SelectSingleNode("//VERSION").InnerText = valor.ToString
        End Set
    End Property



    ''' <summary>
    ''' The string properties read and write the first element of that name anywhere in the
    ''' document. They throw if it is missing, and they change memory only until Grabar runs.
    ''' </summary>
    Public Shared Property HARDKEY_IP() As String
        Get
            Return XmlConfiguracion.SelectSingleNode("//HARDKEY_IP").InnerText
        End Get
        Set(ByVal value As String)
            XmlConfiguracion.SelectSingleNode("//HARDKEY_IP").InnerText = value
        End Set
    End Property

    Public Shared Property HARDKEY_CONEXION() As String
        Get
            Return XmlConfiguracion.SelectSingleNode("//HARDKEY_CONEXION").InnerText
        End Get
        Set(ByVal value As String)
            XmlConfiguracion.SelectSingleNode("//HARDKEY_CONEXION").InnerText = value
        End Set
    End Property

    ''' <summary>
    ''' The Integer properties fall back to the template's value when the text does not parse. Here,
    ''' empty text or "abc" returns 600000, while "-5" returns -5 because TryParse accepts a sign.
    ''' HARDKEY_REINTENTOSRED, HARDKEY_TIMEOUT and HARDKEY_WATCHDOGS follow the same rule with 3,
    ''' 2000 and 60000.
    ''' </summary>
    Public Shared Property HARDKEY_AUTODESCONEXION() As Integer
        Get
            Dim val = 0
            If Integer.TryParse(XmlConfiguracion.SelectSingleNode("//HARDKEY_AUTODESCONEXION").InnerText, val) Then
                Return val
            Else
                Return 600000
            End If
        End Get
        Set(ByVal value As Integer)
            XmlConfiguracion.SelectSingleNode("//HARDKEY_AUTODESCONEXION").InnerText = value.ToString
        End Set
    End Property

    Public Shared Property HARDKEY_REINTENTOSRED() As Integer
        Get
            Dim val = 0
            If Integer.TryParse(XmlConfiguracion.SelectSingleNode("//HARDKEY_REINTENTOSRED").InnerText, val) Then
                Return val
            Else
                Return 3
            End If
        End Get
        Set(ByVal value As Integer)
            XmlConfiguracion.SelectSingleNode("//HARDKEY_REINTENTOSRED").InnerText = value.ToString
        End Set
    End Property

    Public Shared Property HARDKEY_TIMEOUT() As Integer
        Get
            Dim val = 0
            If Integer.TryParse(XmlConfiguracion.SelectSingleNode("//HARDKEY_TIMEOUT").InnerText, val) Then
                Return val
            Else
                Return 2000
            End If
        End Get
        Set(ByVal value As Integer)
            XmlConfiguracion.SelectSingleNode("//HARDKEY_TIMEOUT").InnerText = value.ToString
        End Set
    End Property

    Public Shared Property HARDKEY_WATCHDOGS() As Integer
        Get
            Dim val = 0
            If Integer.TryParse(XmlConfiguracion.SelectSingleNode("//HARDKEY_WATCHDOGS").InnerText, val) Then
                Return val
            Else
                Return 60000
            End If
        End Get
        Set(ByVal value As Integer)
            XmlConfiguracion.SelectSingleNode("//HARDKEY_WATCHDOGS").InnerText = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Returned exactly as stored; GuardarLicenciaFingerprint pads it to 12 characters.
    ''' </summary>
    Public Shared Property NUMERO_ABONADO() As String
        Get
            Dim nro As String = XmlConfiguracion.SelectSingleNode("//NUMERO_ABONADO").InnerText

            Return nro

        End Get
        Set(ByVal value As String)
            XmlConfiguracion.SelectSingleNode("//NUMERO_ABONADO").InnerText = value.ToString
        End Set
    End Property

    Public Shared Property LICENCIA_FINGERPRINT() As String
        Get
            Dim txt As String
            txt = XmlConfiguracion.SelectSingleNode("//LICENCIA_FINGERPRINT").InnerText
            Return txt
        End Get
        Set(ByVal value As String)
            XmlConfiguracion.SelectSingleNode("//LICENCIA_FINGERPRINT").InnerText = value.ToString
        End Set
    End Property


    ''' <summary>
    ''' Builds the licence text as the expiry date in day, month, year order, then the subscriber
    ''' number padded to 12 characters, then the machine fingerprint. It encrypts that text with the
    ''' DES helper, stores it in LICENCIA_FINGERPRINT and saves at once.
    ''' </summary>
    Public Shared Sub GuardarLicenciaFingerprint(fecha_vence As DateTime)

        Dim Enclave As String
        ' Right keeps the last 12 characters of twelve zeros plus the number. "000000" gives
        ' "000000000000", "42" gives "000000000042", and a 13-digit number loses its first digit.
        Dim Licencia = Format(fecha_vence, "dd/MM/yyyy") & Right(New String("0"c, 12) & NUMERO_ABONADO, 12) & Fenix_Hardware_Finger_Print.oFingerPrintPC.GetUniqueSystemFingerprint
        ' KeyDES is passed for both key arguments of EncriptaDES.
        Enclave = EncriptaDES(Licencia, KeyDES, KeyDES)

        LICENCIA_FINGERPRINT = Enclave
        Grabar()
    End Sub

    Public Shared Property PATH_CROSSCHEX() As String
        Get
            Return XmlConfiguracion.SelectSingleNode("//PATH_CROSSCHEX").InnerText
        End Get
        Set(value As String)
            XmlConfiguracion.SelectSingleNode("//PATH_CROSSCHEX").InnerText = value
        End Set
    End Property

    ''' <summary>
    ''' Reads ID, SERVIDOR, INSTANCIA, BASE_SUELDOS and EMAIL by name, but the other fields by child
    ''' position: 3 is the password, 4 to 6 are year, month and liquidation, 7 is DEJOS and 8 is
    ''' PATH_GANANCIAS. Those positions match the order the setter writes, so every EMPRESA must
    ''' keep that order. A missing named element makes InnerText throw on Nothing.
    ''' </summary>
    Public Shared Property Empresas() As VB.Collection
        Get
            ' When the document holds no root element, it is reloaded from PATH_CONFIGURACION_XML
            ' before reading.
            If XmlConfiguracion.DocumentElement Is Nothing Then XmlConfiguracion.Load(PATH_CONFIGURACION_XML)

            Dim oEmpresas As New VB.Collection()
            Dim nodoEmpresas As Xml.XmlNode = XmlConfiguracion.SelectSingleNode("//EMPRESAS")
            For Each empresa As Xml.XmlNode In nodoEmpresas.ChildNodes
                Dim ID As String, Servidor As String, Instancia As String, Base_Sueldos As String, Contrasenia As String, Usuario As String
                Dim Dejos As String, Anio As Short, Mes As Short, Liquidacion As Short, PATH_Ganancias As String
                ID = empresa.Attributes.GetNamedItem("ID").InnerText
                Servidor = empresa.SelectSingleNode("SERVIDOR").InnerText
                Instancia = empresa.SelectSingleNode("INSTANCIA").InnerText
                Base_Sueldos = empresa.SelectSingleNode("BASE_SUELDOS").InnerText
                Usuario = ""
                Contrasenia = ""
                Dim email = empresa.SelectSingleNode("EMAIL").InnerText
                Dim oEmpresa As ClassConguracionEmpresa
                Try
                    ' A failed decryption is swallowed and the password stays empty, so one bad
                    ' value does not stop the other companies from loading.
                    Contrasenia = Fenix_Encripta_Lib.Module1.DesencriptaDES(empresa.ChildNodes(3).InnerText, Fenix_Encripta_Lib.Module1.KeyDES, Fenix_Encripta_Lib.Module1.KeyDES)
                Catch ex As Exception

                End Try
                ' Short.MinValue (-32768) marks a value that is empty or not a number. The setter
                ' writes these three elements without text, so after a save they read back as
                ' -32768.
                If Not Short.TryParse(empresa.ChildNodes(4).InnerText, Anio) Then Anio = Short.MinValue
                If Not Short.TryParse(empresa.ChildNodes(5).InnerText, Mes) Then Mes = Short.MinValue
                If Not Short.TryParse(empresa.ChildNodes(6).InnerText, Liquidacion) Then Liquidacion = Short.MinValue
                Dejos = empresa.ChildNodes(7).InnerText
                PATH_Ganancias = empresa.ChildNodes(8).InnerText

                oEmpresa = New ClassConguracionEmpresa(ID, Servidor, Instancia, Base_Sueldos, Contrasenia, Anio, Mes, Liquidacion, Dejos, PATH_Ganancias, email)
                ' The collection is keyed by ID, so two EMPRESA elements with the same ID make Add
                ' throw and the whole getter fails.
                oEmpresas.Add(oEmpresa, oEmpresa.id)
            Next
            Return oEmpresas
        End Get

        Set(value As VB.Collection)
            ' Replaces every child of EMPRESAS with one EMPRESA per item of value, in the
            ' collection's order; companies not in value are dropped. It does not save, so callers
            ' call Grabar, or Init does so in step 8.
            Dim nodoEmpresas As Xml.XmlNode = XmlConfiguracion.SelectSingleNode("//EMPRESAS")
            Dim anteriores As New System.Collections.Generic.Dictionary(Of String, Xml.XmlNode)
            For Each anterior As Xml.XmlNode In nodoEmpresas.ChildNodes
                ' Old nodes are indexed by ID before RemoveAll, so their extra children can still
                ' be cloned after they are detached. For a repeated ID, the later node wins.
                If anterior.Attributes IsNot Nothing AndAlso anterior.Attributes.GetNamedItem("ID") IsNot Nothing Then anteriores(anterior.Attributes.GetNamedItem("ID").InnerText) = anterior
            Next
            nodoEmpresas.RemoveAll()
            For Each empresaEnum As ClassConguracionEmpresa In value
                Dim empresa As Xml.XmlElement
                empresa = XmlConfiguracion.CreateElement("EMPRESA")
                empresa.SetAttribute("ID", empresaEnum.id)

                empresa.AppendChild(XmlConfiguracion.CreateElement("SERVIDOR")).AppendChild(XmlConfiguracion.CreateTextNode(empresaEnum.servidor))
                empresa.AppendChild(XmlConfiguracion.CreateElement("INSTANCIA")).AppendChild(XmlConfiguracion.CreateTextNode(empresaEnum.instancia))
                empresa.AppendChild(XmlConfiguracion.CreateElement("BASE_SUELDOS")).AppendChild(XmlConfiguracion.CreateTextNode(empresaEnum.base_sueldos))
                ' Encrypted here to match the decryption in the getter.
                empresa.AppendChild(XmlConfiguracion.CreateElement("CONTRASENIA")).AppendChild(XmlConfiguracion.CreateTextNode(Fenix_Encripta_Lib.Module1.EncriptaDES(empresaEnum.contrasenia, Fenix_Encripta_Lib.Module1.KeyDES, Fenix_Encripta_Lib.Module1.KeyDES)))
                ' ANIO, MES and LIQUIDACION are written empty, so the collection's values for them
                ' are not kept.
                empresa.AppendChild(XmlConfiguracion.CreateElement("ANIO"))
                empresa.AppendChild(XmlConfiguracion.CreateElement("MES"))
                empresa.AppendChild(XmlConfiguracion.CreateElement("LIQUIDACION"))
                empresa.AppendChild(XmlConfiguracion.CreateElement("DEJOS")).AppendChild(XmlConfiguracion.CreateTextNode(empresaEnum.dejos))
                empresa.AppendChild(XmlConfiguracion.CreateElement("PATH_GANANCIAS")).AppendChild(XmlConfiguracion.CreateTextNode(empresaEnum.path_ganancias))
                empresa.AppendChild(XmlConfiguracion.CreateElement("EMAIL")).AppendChild(XmlConfiguracion.CreateTextNode(empresaEnum.email))
                ' Carries over elements the setter does not write. For example, an old node with
                ' SERVIDOR through EMAIL plus APPWEB_IP and USUARIO yields the ten standard
                ' children followed by copies of APPWEB_IP and USUARIO. The old SERVIDOR and the
                ' other standard children are skipped because those names already exist.
                If anteriores.ContainsKey(empresaEnum.id) Then
                    For Each hijo As Xml.XmlNode In anteriores(empresaEnum.id).ChildNodes
                        ' Cloning leaves the old node's ChildNodes untouched while it is being
                        ' enumerated; appending the original node would move it out of that list.
                        If hijo.NodeType = Xml.XmlNodeType.Element AndAlso empresa.SelectSingleNode(hijo.Name) Is Nothing Then empresa.AppendChild(hijo.CloneNode(True))
                    Next
                End If
                nodoEmpresas.AppendChild(empresa)

            Next

        End Set

    End Property

    ''' <summary>
    ''' Reads the version-7 layout by element name for step 8. Every password is the same fixed
    ''' encrypted text, not the stored one, and the email is empty.
    ''' </summary>
    Public Shared ReadOnly Property Empresas7() As VB.Collection

        Get

            Dim oEmpresas As New VB.Collection()
            Dim Empresas As Xml.XmlNode = XmlConfiguracion.SelectSingleNode("//EMPRESAS")
            For Each empresa As Xml.XmlNode In Empresas.ChildNodes
                Dim ID As String, Servidor As String, Instancia As String, Base_Sueldos As String, Contrasenia As String, Usuario As String
                Dim Dejos As String, Anio As Short, Mes As Short, Liquidacion As Short, PATH_Ganancias As String
                ID = empresa.Attributes.GetNamedItem("ID").InnerText
                Servidor = empresa.SelectSingleNode("SERVIDOR").InnerText
                Instancia = empresa.SelectSingleNode("INSTANCIA").InnerText
                Base_Sueldos = empresa.SelectSingleNode("BASE_SUELDOS").InnerText
                Contrasenia = Fenix_Encripta_Lib.Module1.EncriptaDES("indatabase", Fenix_Encripta_Lib.Module1.KeyDES, Fenix_Encripta_Lib.Module1.KeyDES)
                If Not Short.TryParse(empresa.SelectSingleNode("ANIO").InnerText, Anio) Then Anio = Short.MinValue
                If Not Short.TryParse(empresa.SelectSingleNode("MES").InnerText, Mes) Then Mes = Short.MinValue
                If Not Short.TryParse(empresa.SelectSingleNode("LIQUIDACION").InnerText, Liquidacion) Then Liquidacion = Short.MinValue
                Dejos = empresa.SelectSingleNode("DEJOS").InnerText
                PATH_Ganancias = empresa.SelectSingleNode("PATH_GANANCIAS").InnerText

                Dim oEmpresa As New ClassConguracionEmpresa(ID, Servidor, Instancia, Base_Sueldos, Contrasenia,
                                                            Anio, Mes, Liquidacion, Dejos, PATH_Ganancias, "")

                oEmpresas.Add(oEmpresa, oEmpresa.id)

            Next
            Return oEmpresas
        End Get

    End Property
    ''' <summary>
    ''' Same as Empresas7, but it also reads EMAIL, so that element must exist.
    ''' </summary>
    Public Shared ReadOnly Property Empresas10() As VB.Collection

        Get

            Dim oEmpresas As New VB.Collection()
            Dim Empresas As Xml.XmlNode = XmlConfiguracion.SelectSingleNode("//EMPRESAS")
            For Each empresa As Xml.XmlNode In Empresas.ChildNodes
                Dim ID As String, Servidor As String, Instancia As String, Base_Sueldos As String, Contrasenia As String, Usuario As String
                Dim Dejos As String, Anio As Short, Mes As Short, Liquidacion As Short, PATH_Ganancias As String
                Dim email As String
                ID = empresa.Attributes.GetNamedItem("ID").InnerText
                Servidor = empresa.SelectSingleNode("SERVIDOR").InnerText
                Instancia = empresa.SelectSingleNode("INSTANCIA").InnerText
                Base_Sueldos = empresa.SelectSingleNode("BASE_SUELDOS").InnerText
                Contrasenia = Fenix_Encripta_Lib.Module1.EncriptaDES("indatabase", Fenix_Encripta_Lib.Module1.KeyDES, Fenix_Encripta_Lib.Module1.KeyDES)
                email = empresa.SelectSingleNode("EMAIL").InnerText
                If Not Short.TryParse(empresa.SelectSingleNode("ANIO").InnerText, Anio) Then Anio = Short.MinValue
                If Not Short.TryParse(empresa.SelectSingleNode("MES").InnerText, Mes) Then Mes = Short.MinValue
                If Not Short.TryParse(empresa.SelectSingleNode("LIQUIDACION").InnerText, Liquidacion) Then Liquidacion = Short.MinValue
                Dejos = empresa.SelectSingleNode("DEJOS").InnerText
                PATH_Ganancias = empresa.SelectSingleNode("PATH_GANANCIAS").InnerText

                Dim oEmpresa As New ClassConguracionEmpresa(ID, Servidor, Instancia, Base_Sueldos, Contrasenia,
                                                            Anio, Mes, Liquidacion, Dejos, PATH_Ganancias, email)

                oEmpresas.Add(oEmpresa, oEmpresa.id)

            Next
            Return oEmpresas
        End Get

    End Property

    ''' <summary>
    ''' Adds the company through a full read and rewrite; a duplicate ID makes Add throw before the
    ''' document changes. Nothing is saved here, and the new company gets only the elements the
    ''' setter writes.
    ''' </summary>
    Public Shared Sub AgregarEmpresa(oEmpresa As ClassConguracionEmpresa)
        Dim Empresas As VB.Collection = oConfiguracionLocal.Empresas
        Empresas.Add(oEmpresa, oEmpresa.id)
        oConfiguracionLocal.Empresas = Empresas
    End Sub

    ''' <summary>
    ''' Remove throws when the ID is not in the list, before the document is touched. Since the list
    ''' was built from the same document, a successful Remove means the XPath below finds the node.
    ''' </summary>
    Public Shared Sub QuitarEmpresa(id As String)
        Dim listaEmpresas As VB.Collection = oConfiguracionLocal.Empresas
        listaEmpresas.Remove(id)
        ' Only that company's node goes: rebuilding EMPRESAS from the list (Empresas) would drop the
        ' elements the list does not carry (USUARIO, APPWEB_IP, APPWEB_PORT, PATH_DOCUMENTOS).
        Dim nodo As Xml.XmlNode = XmlConfiguracion.SelectSingleNode("//EMPRESAS/EMPRESA[@ID='" & id & "']")
        nodo.ParentNode.RemoveChild(nodo)
        Grabar()
    End Sub

    ''' <summary>
    ''' Every save in this class goes through SafeSaveXml.
    ''' </summary>
    Public Shared Sub Grabar()
        SafeSaveXml(XmlConfiguracion, oConfiguracionLocal.PATH_CONFIGURACION_XML)

    End Sub

    ''' <summary>
    ''' Writes to a uniquely named temporary file in the target's folder, then swaps it in with
    ''' File.Replace, keeping the previous file as the .bak copy. The first save, with no target
    ''' yet, uses File.Move instead. For "cfg\CONFIGURACION.XML", the temporary file is
    ''' "cfg\CONFIGURACION.XML.&lt;guid&gt;.tmp" and the backup is "cfg\CONFIGURACION.XML.bak".
    ''' </summary>
    Public Shared Sub SafeSaveXml(xmlDoc As Xml.XmlDocument, targetPath As String)
        Dim dir = IO.Path.GetDirectoryName(targetPath)
        Dim fname = IO.Path.GetFileName(targetPath)

        ' The GUID keeps two saves from writing the same temporary file. Keeping it in the same
        ' folder puts it on the target's volume, which File.Replace requires.
        Dim tempFile = fname & "." & Guid.NewGuid.ToString() & ".tmp"
        Dim fullTempPath = IO.Path.Combine(dir, tempFile)
        Dim fullBackupPath = targetPath & ".bak"

        Try

            xmlDoc.Save(fullTempPath)
            If IO.File.Exists(targetPath) Then
                ' True makes Replace ignore errors when merging attributes and access lists from
                ' the old file.
                IO.File.Replace(fullTempPath, targetPath, fullBackupPath, True)
            Else
                IO.File.Move(fullTempPath, targetPath)
            End If

        Catch ex As Exception
            ' Any failure is rethrown with the original exception kept as the inner exception.
            Throw New Exception("Fallo en la operación de guardado atómico del XML: " & ex.Message, ex)
        Finally
            ' After a successful Replace or Move the temporary file no longer exists, so this only
            ' removes one left behind by a failure.
            If IO.File.Exists(fullTempPath) Then
                IO.File.Delete(fullTempPath)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The wsLLAVES and wsVERSION elements exist only from step 12 on; before that, both properties
    ''' throw.
    ''' </summary>
    Public Shared Property wsLLAVES() As String
        Get
            ' ⭐ Lee el valor del nodo
            Dim valor As String = XmlConfiguracion.SelectSingleNode("//wsLLAVES").InnerText
            Return valor

        End Get
        Set(value As String)

            XmlConfiguracion.SelectSingleNode("//wsLLAVES").InnerText = value.ToString()

        End Set
    End Property

    ' ⭐ CONFIGURACIÓN GLOBAL PARA VERSIONES (wsVERSION) ---
    Public Shared Property wsVERSION() As String
        Get
            ' ⭐ Lee el valor del nodo
            Dim valor As String = XmlConfiguracion.SelectSingleNode("//wsVERSION").InnerText
            Return valor
        End Get
        Set(value As String)
            ' ⭐ Escribe el nuevo valor en el nodo
            XmlConfiguracion.SelectSingleNode("//wsVERSION").InnerText = value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' Declared without Shared, so it is called on an instance even though it reads the shared
    ''' document. Returns the company's PATH_DOCUMENTOS trimmed, or an empty string when the company
    ''' or element is missing or the lookup throws.
    ''' </summary>
    Public Function PATH_DOCUMENTOS(EmpresaID As String) As String
        Try
            ' 1. Construir la expresión XPath para encontrar el nodo
            Dim xpathExpression As String = $"/CONFIGURACION/EMPRESAS/EMPRESA[@ID='{EmpresaID}']/PATH_DOCUMENTOS"

            ' 2. Seleccionar el nodo
            Dim pathNode As Xml.XmlNode = XmlConfiguracion.SelectSingleNode(xpathExpression)

            ' 3. Devolver el valor o una cadena vacía si no se encuentra el nodo
            If pathNode IsNot Nothing Then
                Return pathNode.InnerText.Trim()
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
