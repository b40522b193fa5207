' Validates RSA-signed XML licenses and keeps them current through a licensing web service.
' ExamineLicense verifies a license's XML signature with LicensePublicKey and reads only signed
' elements (through GetSignedElement). It then checks product, start date, expiry and server names
' in a fixed order and reports the first failure. The signed status response from the service is
' kept in LastCheck, and LastChecked and LastCheckResult re-verify it on every read. CheckLicense
' is the main entry: LicenseLoop gets a license by trial activation or dialogs, a daily online
' check refreshes or rejects it, and a grace period applies while the service is unreachable.
' LicensePublicKey, ApplicationProductName and the server names should be set before LicenseXML,
' because its setter already verifies and parses.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Net

''' <summary>
''' Setters of the identity fields (product, server names, serial, customer, license text) reset
''' _IsValid only when the value actually changes.
''' </summary>
Public Class License
#Region "Struct"

    ''' <summary>
    ''' Result of ExamineLicense. Status is set on every exit path, and the other fields hold
    ''' whatever was parsed before that exit.
    ''' </summary>
    Structure LicenseFileDetail
        Public Status As LicenseStatus
        Public Name As String
        Public LicenseDate As DateTime
        Public ExpiryDate As DateTime
        Public ServerName As String
        Public SerialNumber As String
        Public ProductName As String
        Public ComputerName As String
        Public DatabaseName As String
        Public ServerAndInstanceName As String
        Public SnapshotPartner As Boolean
    End Structure

#End Region

#Region "Singleton Pattern"

    Private Shared singleInstance As License
    ''' <summary>
    ''' One web service client is shared by every instance. Each constructor overwrites its Url,
    ''' Proxy and credentials, so creating any License reconfigures the client for all instances.
    ''' </summary>
    Public Shared LicensingAPI As New LicensingWebService.LicensingAPI

    ''' <summary>
    ''' Built lazily with the parameterless constructor on first read. UserAgent is set only at that
    ''' point, from the product name and version joined by "/".
    ''' </summary>
    Public Shared ReadOnly Property Instance As License
        Get
            If singleInstance Is Nothing Then
                singleInstance = New License()
                LicensingAPI.UserAgent = Application.ProductName & "/" & Application.ProductVersion
            End If
            Return singleInstance
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the shared client's Url, so a change here affects every instance.
    ''' </summary>
    Public Property URL As String
        Get
            Return LicensingAPI.Url
        End Get
        Set(value As String)
            LicensingAPI.Url = value
        End Set
    End Property

    ''' <summary>
    ''' Any exception from the service call becomes False, and its message is kept in
    ''' ConnectionErrorText. A later successful call does not clear an earlier message.
    ''' </summary>
    Public ReadOnly Property CheckConnection As Boolean
        Get
            Try
                Return LicensingAPI.CheckConnection()
            Catch ex As Exception
                _ConnectionErrorText = ex.Message.ToString()
                Return False
            End Try
        End Get
    End Property

    Private _ConnectionErrorText As String = ""
    Public ReadOnly Property ConnectionErrorText As String
        Get
            Return _ConnectionErrorText
        End Get
    End Property


#End Region

#Region "Properties"

    Private _dtLicenseData As DataTable
    ''' <summary>
    ''' Each row overwrites LastCheck, LicenseXML, CustomerName and SerialNumber, so with several
    ''' rows the last row wins and an empty table changes nothing. The columns LastCheck, License
    ''' and CustomerName must exist or Item throws.
    ''' </summary>
    Public Property dtLicenseData As DataTable
        Get
            Return _dtLicenseData
        End Get
        Set(value As DataTable)
            _dtLicenseData = value
            For Each dr As DataRow In value.Rows
                LastCheck = dr.Item("LastCheck")
                ' Going through the property setter verifies and parses the license; the
                ' CustomerName column assigned next then replaces the parsed customer name.
                LicenseXML = dr.Item("License").ToString()
                CustomerName = dr.Item("CustomerName").ToString()
                SerialNumber = dr.Item("License").ToString()
            Next
        End Set
    End Property

#Region "Initialisers"

    Private _ApplicationProductName = ""
    ''' <summary>
    ''' Compared with the license's Product element after ToUpper and RTrim, so case and trailing
    ''' spaces do not matter but leading spaces do.
    ''' </summary>
    Public Property ApplicationProductName As String
        Get
            Return _ApplicationProductName
        End Get
        Set(value As String)
            If _ApplicationProductName <> value Then
                _ApplicationProductName = value
                _IsValid = False
            End If
        End Set
    End Property

    Private _LicensePublicKey = ""
    ''' <summary>
    ''' RSA public key in the XML key format read by FromXmlString. It verifies both licenses and
    ''' service responses.
    ''' </summary>
    Public Property LicensePublicKey As String
        Get
            Return _LicensePublicKey
        End Get
        Set(value As String)
            _LicensePublicKey = value
        End Set
    End Property

    Private _LicensePrivateKey = ""
    Public Property LicensePrivateKey As String
        Get
            Return _LicensePrivateKey
        End Get
        Set(value As String)
            _LicensePrivateKey = value
        End Set
    End Property

    Private _ServerName = ""
    ''' <summary>
    ''' Checked only against licenses that carry a ServerName element; ExamineLicense uppercases
    ''' both sides before comparing.
    ''' </summary>
    Public Property ServerName As String
        Get
            Return _ServerName
        End Get
        Set(value As String)
            If _ServerName <> value Then
                _ServerName = value
                _IsValid = False
            End If
        End Set
    End Property

    Private _ServerAndInstanceName = ""
    Public Property ServerAndInstanceName As String
        Get
            Return _ServerAndInstanceName
        End Get
        Set(value As String)
            If _ServerAndInstanceName <> value Then
                _ServerAndInstanceName = value
                _IsValid = False
            End If
        End Set
    End Property

    Private _SnapshotPartner As Boolean = False
    ''' <summary>
    ''' Changing this does not reset _IsValid. Assigning LicenseXML overwrites it from the license's
    ''' SnapshotPartner element.
    ''' </summary>
    Public Property SnapshotPartner As Boolean
        Get
            Return _SnapshotPartner
        End Get
        Set(value As Boolean)
            If _SnapshotPartner <> value Then
                _SnapshotPartner = value
            End If
        End Set
    End Property

#End Region

#Region "License"

    Private _LicenseXML
    ''' <summary>
    ''' The setter runs only on a changed value. A signature-only check decides whether serial,
    ''' customer and partner flag come from the document; a signed but expired license still fills
    ''' them, while an unsigned or unreadable one clears them.
    ''' </summary>
    Public Property LicenseXML As String
        Get
            Return _LicenseXML
        End Get
        Set(value As String)
            'Only set if value is different
            If _LicenseXML <> value Then
                If CheckLicenseResponseValidity(value) Then
                    ' Each of these getters runs a full ExamineLicense, so one assignment verifies
                    ' and parses the same document several times.
                    _SerialNumber = GetSerialNumber(value)
                    _CustomerName = GetCustomerName(value)
                    _SnapshotPartner = GetSnapshotPartner(value)
                Else
                    _SerialNumber = ""
                    _CustomerName = ""
                    _SnapshotPartner = False
                End If
                _LicenseXML = value
                _IsValid = False
            End If
        End Set
    End Property

    Private _LastCheck As String = ""
    ''' <summary>
    ''' Holds the raw signed response of CheckLicenseIsValid. Values that fail verification are
    ''' never stored here by CheckLicense, LicenseLoop or ActivateTrial.
    ''' </summary>
    Public Property LastCheck As String
        Get
            Return _LastCheck
        End Get
        Set(value As String)
            _LastCheck = value
        End Set
    End Property

    ''' <summary>
    ''' Date from the signed UTCTimestamp element. An empty or unverifiable LastCheck yields the
    ''' date nine days before the current UTC date, which is older than the seven-day grace period.
    ''' </summary>
    Public ReadOnly Property LastChecked As DateTime
        Get
            Return CheckLicenseResponseTimestamp(LastCheck)
        End Get
    End Property

    ''' <summary>
    ''' True only when the signed Result element of LastCheck reads exactly "ACTIVE"; an empty or
    ''' unsigned value gives False.
    ''' </summary>
    Public ReadOnly Property LastCheckResult As Boolean
        Get
            Return CheckLicenseResponseResult(LastCheck)
        End Get
    End Property

    Private _SerialNumber As String = ""
    Public Property SerialNumber As String
        Get
            Return _SerialNumber
        End Get
        Set(value As String)
            If _SerialNumber <> value Then
                _SerialNumber = value
                _IsValid = False
            End If
        End Set
    End Property

    Private _CustomerName As String = ""
    Public Property CustomerName As String
        Get
            Return _CustomerName
        End Get
        Set(value As String)
            If _CustomerName <> value Then
                _CustomerName = value
                _IsValid = False
            End If
        End Set
    End Property

    Private _EmailAddress As String = ""
    ''' <summary>
    ''' Email, country, contact and partner are only sent with a trial activation and do not affect
    ''' _IsValid.
    ''' </summary>
    Public Property EmailAddress As String
        Get
            Return _EmailAddress
        End Get
        Set(value As String)
            If _EmailAddress <> value Then
                _EmailAddress = value
            End If
        End Set
    End Property

    Private _Country As String = ""
    Public Property Country As String
        Get
            Return _Country
        End Get
        Set(value As String)
            If _Country <> value Then
                _Country = value
            End If
        End Set
    End Property

    Private _ContactName As String = ""
    Public Property ContactName As String
        Get
            Return _ContactName
        End Get
        Set(value As String)
            If _ContactName <> value Then
                _ContactName = value
            End If
        End Set
    End Property

    Private _PartnerID As Integer = 0
    Public Property PartnerID As Integer
        Get
            Return _PartnerID
        End Get
        Set(value As Integer)
            If _PartnerID <> value Then
                _PartnerID = value
            End If
        End Set
    End Property

    Private _Updated As Boolean = False
    Public ReadOnly Property Updated As Boolean
        Get
            Return _Updated
        End Get
    End Property

    Private _Expiry As Date
    ''' <summary>
    ''' Set as a side effect of ExamineLicense, so it reflects the most recently examined document,
    ''' which need not be LicenseXML. It keeps its old value when that document has no ExpiryDate.
    ''' </summary>
    Public ReadOnly Property Expiry As Date
        Get
            Return _Expiry
        End Get
    End Property

    Private _ContainsExpiry As Boolean = False
    ''' <summary>
    ''' Reset to False at the start of each ExamineLicense and set to True only when a signed
    ''' ExpiryDate parses.
    ''' </summary>
    Public ReadOnly Property ContainsExpiry As Boolean
        Get
            Return _ContainsExpiry
        End Get
    End Property

#End Region

#End Region

#Region "Expiry"

    ''' <summary>
    ''' Serves two purposes: the number of days CheckLicense tolerates an unreachable service, and
    ''' the warning window used by isExpiringSoon.
    ''' </summary>
    Public Const WebServiceDownGracePeriodDays As Integer = 7

#End Region

#Region "Methods"

    Private _IsValid As Boolean = False
    Public ReadOnly Property IsValid As Boolean
        Get
            Return _IsValid
        End Get
    End Property


#End Region

    ''' <summary>
    ''' Re-examines LicenseXML on each read. Without a signed ExpiryDate the date stays
    ''' DateTime.MinValue, so the count is large and negative.
    ''' </summary>
    Public ReadOnly Property _DaysUntilExpiry As Integer
        Get
            Return GetNumOfDaysLeft(LicenseXML)
        End Get
    End Property

    ''' <summary>
    ''' ExamineLicense reports the first failing check in this order: missing, corrupt, invalid
    ''' signature, date format, product, not yet licensed, expired, server name, then server and
    ''' instance name.
    ''' </summary>
    Public Enum LicenseStatus
        ValidLicense
        MissingLicenseFile
        CorruptLicenseFile
        InvalidSignature
        NotYetLicensed
        LicenseExpired
        ServerNameMismatch
        DateFormatError
        ServerAndInstanceNameMismatch
        ProductNameMismatch
    End Enum

    ''' <summary>
    ''' Nothing or a blank argument falls back to the current LicenseXML.
    ''' </summary>
    Public ReadOnly Property GetLicenseStatusEnum(Optional tmpLicense As String = "") As LicenseStatus
        Get
            If IsNothing(tmpLicense) Then tmpLicense = ""
            If tmpLicense.Trim.Length = 0 Then tmpLicense = LicenseXML
            Return ExamineLicense(tmpLicense).Status
        End Get
    End Property

    ''' <summary>
    ''' Maps the status to user text; the dates use the current culture's long date format.
    ''' </summary>
    Public ReadOnly Property GetLicenseStatus(Optional tmpLicense As String = "") As String
        Get
            If IsNothing(tmpLicense) Then tmpLicense = ""
            If tmpLicense.Trim.Length = 0 Then tmpLicense = LicenseXML
            Dim LFD As LicenseFileDetail = ExamineLicense(tmpLicense)
            Select Case LFD.Status
                Case LicenseStatus.ValidLicense
                    ' The License is valid
                    Return "Your License is valid."

                Case LicenseStatus.MissingLicenseFile
                    ' Could not find the License
                    Return "The License could not be found."

                Case LicenseStatus.CorruptLicenseFile
                    ' Found the License, but it is corrupt or invalid data
                    Return "The License has become corrupt or contained invalid data."

                Case LicenseStatus.InvalidSignature
                    ' The License has been tampered with 
                    Return "The License has been modified and is no longer valid."

                Case LicenseStatus.NotYetLicensed
                    ' The License has not yet begun
                    Return "The License is valid, however it cannot be used until " & Format(LFD.LicenseDate, "Long Date") & "."

                Case LicenseStatus.LicenseExpired
                    ' The License has expired
                    Return "The License expired on " & Format(LFD.ExpiryDate, "Long Date") & "."

                Case LicenseStatus.ServerNameMismatch
                    ' The License is not valid for this server 
                    Return "The License is not valid for this server. You must obtain a new/updated License."

                Case LicenseStatus.DateFormatError
                    Return "License is not valid. There was a date format issue."

                Case LicenseStatus.ServerAndInstanceNameMismatch
                    ' The License is not valid for this server 
                    Return "The License is not valid for this server. You must obtain a new/updated License."

                Case LicenseStatus.ProductNameMismatch
                    Return "The License is not valid for this application. You must obtain a new/updated License."
                Case Else
                    Return ""
            End Select
        End Get
    End Property

#Region "Constructors and New Setups"

    ''' <summary>
    ''' Configures the shared client with the URL from application settings, the system proxy and
    ''' the default Windows credentials.
    ''' </summary>
    Public Sub New()
        LicensingAPI.Url = My.Settings.FendeVik_Licensing_LicensingAPI_LicensingAPI.ToString()
        Logger.trace("Using licensing URL: " & LicensingAPI.Url)
        LicensingAPI.Proxy = WebRequest.GetSystemWebProxy()
        LicensingAPI.UseDefaultCredentials = True
    End Sub

    Public Sub New(ProductName As String, PublicKey As String, Optional PrivateKey As String = "")
        LicensingAPI.Url = My.Settings.FendeVik_Licensing_LicensingAPI_LicensingAPI.ToString()
        Logger.trace("Using licensing URL: " & LicensingAPI.Url)
        LicensingAPI.Proxy = WebRequest.GetSystemWebProxy()
        LicensingAPI.UseDefaultCredentials = True
        ' Going through the properties means the product name change resets _IsValid.
        ApplicationProductName = ProductName
        LicensePublicKey = PublicKey
        LicensePrivateKey = PrivateKey

    End Sub

    Public Sub SetInitialData(ProductName As String, PublicKey As String)
        _Updated = False
    End Sub
#End Region

    ''' <summary>
    ''' The parameter hides the LicenseXML property, so any document can be examined without
    ''' changing the instance's license.
    ''' </summary>
    Public Function ExamineLicense(LicenseXML As String) As LicenseFileDetail
        ' Examines the whole license file, not just the individual settings
        Dim Result As LicenseFileDetail
        Result.SnapshotPartner = False
        ' Cleared first so that ContainsExpiry never carries over from an earlier document.
        _ContainsExpiry = False
        ' Check whether the file exists
        Result.Status = LicenseStatus.MissingLicenseFile
        If LicenseXML = "" Then
            Return Result
        End If

        ' Preset so that every early return below, until the signature check, reports a corrupt
        ' file.
        Result.Status = LicenseStatus.CorruptLicenseFile
        Dim XmlDoc As XmlDocument
        Try
            XmlDoc = New XmlDocument
            ' With no resolver, external DTDs and entities are not fetched while loading.
            XmlDoc.XmlResolver = Nothing
            Logger.debug("Loading License")
            XmlDoc.LoadXml(LicenseXML)
        Catch ex As Exception
            Logger.debug("Error loading License")
            Return Result
        End Try

        Dim RSA As System.Security.Cryptography.RSA = System.Security.Cryptography.RSA.Create()
        ' This call is outside any Try, so a malformed public key throws out of ExamineLicense
        ' instead of returning a status.
        RSA.FromXmlString(LicensePublicKey)
        Dim SignedXml As SignedXml
        Dim XmlList As XmlNodeList
        Try
            SignedXml = New SignedXml(XmlDoc)
            XmlList = XmlDoc.GetElementsByTagName("Signature")
            ' Only the first Signature element in document order is used. With none, Item(0) is
            ' Nothing, LoadXml throws, and the status stays CorruptLicenseFile.
            SignedXml.LoadXml(CType(XmlList.Item(0), XmlElement))
        Catch ex As Exception
            Return Result
        End Try
        If Not SignedXml.CheckSignature(RSA) Then
            Result.Status = LicenseStatus.InvalidSignature
            Return Result
        End If

        Dim Node As XmlNode
        Try
            Logger.debug("Getting License name")
            ' Every field is read through GetSignedElement, so elements outside the signed content
            ' are ignored. A missing Name gives Nothing, then a NullReferenceException, which the
            ' Catch below turns into CorruptLicenseFile.
            Node = GetSignedElement(XmlDoc, SignedXml, "Name")
            Result.Name = Node.InnerText

            Logger.debug("Getting License date")
            ' Get the License date
            Node = GetSignedElement(XmlDoc, SignedXml, "LicenseDate")
            If Node IsNot Nothing Then
                Result.LicenseDate = DateTime.ParseExact(Node.InnerText, "yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            Else
                Node = GetSignedElement(XmlDoc, SignedXml, "LicenceDate")
                If Node IsNot Nothing Then
                    Result.LicenseDate = DateTime.ParseExact(Node.InnerText, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                End If
            End If

            Try
                Logger.debug("Getting License expiry date")
                ' Only ExpiryDate parse failures produce DateFormatError. A missing element simply
                ' means the license does not expire.
                Node = GetSignedElement(XmlDoc, SignedXml, "ExpiryDate")
                If Node IsNot Nothing Then
                    Result.ExpiryDate = DateTime.ParseExact(Node.InnerText, "yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
                    _Expiry = Result.ExpiryDate
                    _ContainsExpiry = True
                End If
            Catch ex As Exception
                Result.Status = LicenseStatus.DateFormatError
                Return Result
            End Try

            ' Get the License Product Name
            Logger.debug("Getting License product name")
            ' Product and SerialNumber are required: if either is missing, the
            ' NullReferenceException makes the file corrupt. ServerName, ServerAndInstanceName and
            ' SnapshotPartner are optional.
            Node = GetSignedElement(XmlDoc, SignedXml, "Product")
            Result.ProductName = Node.InnerText.ToUpper

            Logger.debug("Getting License server name")
            ' Get the Server name
            Node = GetSignedElement(XmlDoc, SignedXml, "ServerName")
            If Node IsNot Nothing Then
                Result.ServerName = Node.InnerText.ToUpper
            End If

            Logger.debug("Getting License server and instance name")
            Node = GetSignedElement(XmlDoc, SignedXml, "ServerAndInstanceName")
            If Node IsNot Nothing Then
                Result.ServerAndInstanceName = Node.InnerText.ToUpper
            End If

            Logger.debug("Getting License serial number")
            Node = GetSignedElement(XmlDoc, SignedXml, "SerialNumber")
            Result.SerialNumber = Node.InnerText

            Logger.debug("Getting License SnapshotPartner status")
            Node = GetSignedElement(XmlDoc, SignedXml, "SnapshotPartner")
            If Node IsNot Nothing Then
                ' Any casing of "true" counts; any other text means False.
                If Node.InnerText.ToUpper = "TRUE" Then
                    Result.SnapshotPartner = True
                Else
                    Result.SnapshotPartner = False
                End If
            End If

        Catch ex As Exception
            ' One of the fields is missing, or can't be read
            Logger.debug("License is corrupt - exception reading data")
            Return Result

        End Try

        ' The name and serial number are irrevelant for determiting validity
        ' since presumably they are safe if the Signature is solid

        ' Check that the Product (Licence / Evaulation / DEMO) matches
        If RTrim(Result.ProductName.ToUpper) <> RTrim(Me.ApplicationProductName.ToUpper) Then
            Result.Status = LicenseStatus.ProductNameMismatch
            Return Result
        End If

        ' Check the date validity
        If Result.LicenseDate > Today Then
            ' The License is not yet valid 
            Result.Status = LicenseStatus.NotYetLicensed
            Return Result
        End If

        If _ContainsExpiry Then
            ' Check whether the License expiring
            If Result.ExpiryDate < Today Then
                ' The License has expired
                Result.Status = LicenseStatus.LicenseExpired
                Return Result
            End If
        End If

        ' Check for server name match
        If Not IsNothing(Result.ServerName) Then
            If RTrim(Result.ServerName.ToUpper) <> RTrim(ServerName.ToUpper) Then
                ' The License is not valid for this system
                Result.Status = LicenseStatus.ServerNameMismatch
                Return Result
            End If
        End If

        ' Check for instance name match
        If Not IsNothing(Result.ServerAndInstanceName) Then
            If RTrim(Result.ServerAndInstanceName.ToUpper) <> RTrim(ServerAndInstanceName.ToUpper) Then
                ' The License is not valid for this system
                Result.Status = LicenseStatus.ServerAndInstanceNameMismatch
                Return Result
            End If
        End If

        Result.Status = LicenseStatus.ValidLicense
        Return Result
    End Function

    ''' <summary>
    ''' True only for ValidLicense; every other status, including a date format error, gives False.
    ''' </summary>
    Public Function IsLicenseValid(LicenseXML As String) As Boolean
        Dim Response As Boolean = False
        Dim LFD As LicenseFileDetail
        LFD = ExamineLicense(LicenseXML)
        Select Case LFD.Status
            Case LicenseStatus.ValidLicense
                Return True
            Case Else

        End Select
        Return False
    End Function

    ''' <summary>
    ''' Counts of seven days or fewer qualify, including zero and negative counts. For example, 3
    ''' days left sets "Your License expires in 3 day(s)." and returns True.
    ''' </summary>
    Function isExpiringSoon(ByVal LicenseXML As String,
                 Optional ByRef returnMessage As String = "") As Boolean
        Dim Result As Long = 0
        Result = GetNumOfDaysLeft(LicenseXML)
        If Result <= WebServiceDownGracePeriodDays Then
            returnMessage = "Your License expires in " & Result & " day(s)."
            Return True
        End If
        Return False
    End Function

    Function GetNumOfDaysLeft(ByVal LicenseXML As String) As Long
        Dim Result As LicenseFileDetail
        Result = ExamineLicense(LicenseXML)
        ' Whole days from Today to the expiry date: an expiry tomorrow gives 1, today gives 0. A
        ' failed examination or missing ExpiryDate uses the MinValue default.
        Return DateDiff(DateInterval.Day, Today, Result.ExpiryDate)
    End Function

    Public Function GetSerialNumber(LicenseXML As String) As String
        ' Fields are extracted before the product, date and server checks run. An expired or
        ' mismatched license still returns its serial; a bad signature or corrupt file returns
        ' empty values.
        Dim result As LicenseFileDetail = ExamineLicense(LicenseXML)
        Return result.SerialNumber
    End Function

    Public Function GetSnapshotPartner(LicenseXML As String) As Boolean
        Dim result As LicenseFileDetail = ExamineLicense(LicenseXML)
        Return result.SnapshotPartner
    End Function

    Public Function GetCustomerName(LicenseXML As String) As String
        Dim result As LicenseFileDetail = ExamineLicense(LicenseXML)
        Return result.Name
    End Function

    ''' <summary>
    ''' Shows the error and then ends the process with exit code 1.
    ''' </summary>
    Private Sub DontAllowAccess(message As String, title As String)
        Common.PopupError(message, title)
        Environment.Exit(1)
        Process.GetCurrentProcess.Kill()
        Application.Exit()
    End Sub

    Private Sub UpdateLastCheck(data As String)
        ' Writes the field directly, bypassing the LastCheck property.
        _LastCheck = data
    End Sub

    ''' <summary>
    ''' Sends the customer details with constraint XML holding this machine's server names. The
    ''' service returns the trial license through the ByRef tmpLicenseXML argument. The result is
    ''' True whenever the service reports success, even if the returned license then fails
    ''' examination.
    ''' </summary>
    Private Function ActivateTrial() As Boolean
        Dim tmpLicenseXML As String = ""
        Dim tmpConstraintData As String = ""

        Dim xmlDoc As XmlDocument = New XmlDocument()
        Dim xmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", Nothing, String.Empty)
        ' The declaration goes in first and the root element is inserted after it, so OuterXml
        ' contains both in that order.
        xmlDoc.InsertBefore(xmlDeclaration, xmlDoc.DocumentElement)

        Dim rootConstraintNode = xmlDoc.CreateElement("LicenseConstraintData")
        xmlDoc.InsertAfter(rootConstraintNode, xmlDeclaration)

        Dim newElement = xmlDoc.CreateElement("ServerAndInstanceName")
        newElement.InnerText = ServerAndInstanceName
        rootConstraintNode.AppendChild(newElement)

        newElement = xmlDoc.CreateElement("ServerName")
        newElement.InnerText = ServerName
        rootConstraintNode.AppendChild(newElement)

        tmpConstraintData = xmlDoc.OuterXml

        Dim tmpResult As Boolean = LicensingAPI.ActivateTrial(ApplicationProductName, CustomerName, EmailAddress, ContactName, Country, PartnerID, tmpLicenseXML, tmpConstraintData)
        If tmpResult Then
            ' The setter parses the new license; the explicit Get calls below then reload name and
            ' serial even when they match.
            LicenseXML = tmpLicenseXML
            If IsLicenseValid(LicenseXML) Then
                CustomerName = GetCustomerName(LicenseXML)
                SerialNumber = GetSerialNumber(LicenseXML)
                Dim tmpsrt As String = LicensingAPI.CheckLicenseIsValid(CustomerName, SerialNumber, ApplicationProductName)
                ' The status response is kept only if it verifies with the instance's public key,
                ' so LastCheck never holds an unsigned value.
                If CheckLicenseResponseValidity(tmpsrt, LicensePublicKey) Then
                    LastCheck = tmpsrt
                End If
            End If
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Two phases. First, while no license text exists, it offers trial activation or the license
    ''' form. Second, while the license is invalid or the last online status is not ACTIVE, it
    ''' offers to re-enter license details. Returns True only when both phases pass. With Verbose
    ''' off it never shows a dialog: it fills Problem and returns False.
    ''' </summary>
    Private Function LicenseLoop(Verbose As Boolean, ByRef Problem As String) As Boolean


        ' The parameterless call examines LicenseXML, so this loop repeats until some license text
        ' has been stored.
        While GetLicenseStatusEnum() = License.LicenseStatus.MissingLicenseFile
            Dim frmWelcome = New frmActivateTrial
            If Not Verbose Then
                Problem = "No license information found."
                Return False
            End If

            If frmWelcome.ShowDialog() = DialogResult.OK Then
                CustomerName = frmWelcome.txtCustomerName.Text
                ContactName = frmWelcome.txtContactName.Text
                EmailAddress = frmWelcome.txtEmailAddress.Text
                ' EditValue is converted implicitly: to String for the country and to Integer for
                ' the partner.
                Country = frmWelcome.lueCountry.EditValue
                PartnerID = frmWelcome.lueCustomers.EditValue

                If ActivateTrial() Then
                    Common.popupInfo("Your trial has been activated.", "Trial Activated")
                Else
                    Common.popupInfo("Unable to activate trial at this time.", "Trial not activated")
                End If
            Else
                Dim frm = New frmShowLicense()
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
            End If
            frmWelcome.Dispose()
            frmWelcome = Nothing
        End While

        ' Both conditions are re-evaluated on each pass, and LastCheckResult re-verifies the
        ' signature of LastCheck every time.
        While Not IsLicenseValid(LicenseXML) OrElse Not LastCheckResult
            ' Must be correctly licensed and have a server name match

            Dim Msg As String

            If Not Verbose Then
                Problem = GetLicenseStatus
                If Not LastCheckResult Then
                    Problem = "Your license could not be found, or is now invalid/inactive."
                End If

                Return False
            End If

            Msg = ""
            If Not LastCheckResult Then
                Msg = "Your license could not be found, or is now invalid/inactive. Would you like to update your license details now?"
            Else
                Msg = GetLicenseStatus & ". Would you like to update your license details now?"
            End If

            If Common.Popup(Msg, "License not valid.", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                Dim OpenDialog As New frmWebUnlock
                OpenDialog.StartPosition = FormStartPosition.CenterScreen
                Try
                    ' Pre-fills the dialog from the current license. Any failure is swallowed so
                    ' the dialog still opens empty.
                    If LicenseXML.Trim.Length > 0 Then
                        Dim detail As LicenseFileDetail = ExamineLicense(LicenseXML)
                        OpenDialog.txtCustomerName.Text = detail.Name
                        OpenDialog.txtSerialNumber.Text = detail.SerialNumber
                    End If
                Catch ex As Exception   'in case things weren't loaded quite right or whatever
                End Try
                If OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    LicenseXML = OpenDialog.LicenseXML
                    ' The LicenseXML setter has already replaced CustomerName and SerialNumber
                    ' from the new license if it verified, so the service is queried with that
                    ' identity.
                    Dim tmpsrt As String = LicensingAPI.CheckLicenseIsValid(CustomerName, SerialNumber, ApplicationProductName)
                    If CheckLicenseResponseValidity(tmpsrt, LicensePublicKey) Then
                        LastCheck = tmpsrt
                        If CheckLicenseResponse(tmpsrt) = "ACTIVE" Then
                            If Verbose Then
                                Common.popupInfo("License has been updated.", "License updated")
                            Else
                                Common.PopupError("License is not valid.", "Invalid License")
                            End If
                        End If
                    End If
                End If
                OpenDialog.Dispose()
            Else
                Problem = "Application will not load until a valid licence is loaded."
                If Verbose Then
                    DontAllowAccess(Problem, "Invalid Licence")
                End If
                Return False
            End If
        End While
        Return True
    End Function

    ''' <summary>
    ''' Main entry. It optionally replaces the license, runs LicenseLoop, then contacts the service
    ''' at most once per day unless the last status was not ACTIVE. Any exception is logged and
    ''' turns into False.
    ''' </summary>
    Public Function CheckLicense(Optional Verbose As Boolean = True, Optional ByRef Problem As String = "", Optional LicenseData As String = "") As Boolean
        Try
            If Len(LicenseData) > 0 Then
                LicenseXML = LicenseData
            End If

            If Not LicenseLoop(Verbose, Problem) Then
                Return False
            End If

            ' LastChecked is a UTC date compared with the local Today. An unreadable LastCheck
            ' falls back to nine days ago, which always forces the online branch.
            If LastChecked < Today OrElse LastCheckResult = False Then
                Dim _CheckConnection As Boolean = False
                Try
                    _CheckConnection = LicensingAPI.CheckConnection()
                Catch ex As Exception
                    _CheckConnection = False
                End Try
                If _CheckConnection Then
                    'check license
                    Dim tmpsrt As String = LicensingAPI.CheckLicenseIsValid(CustomerName, SerialNumber, ApplicationProductName)
                    If CheckLicenseResponseValidity(tmpsrt, LicensePublicKey) Then
                        LastCheck = tmpsrt
                        If CheckLicenseResponse(tmpsrt) = "ACTIVE" Then
                            'valid license and active
                            Dim tmpLicenseXML As String = ""
                            ' On an ACTIVE status the service returns a fresh license through the
                            ' ByRef argument. Assigning it re-parses serial and customer.
                            If LicensingAPI.UpdateLicense(ApplicationProductName, CustomerName, SerialNumber, tmpLicenseXML) Then
                                LicenseXML = tmpLicenseXML
                            Else
                                Problem = "Unable to update license at this time."
                                If Verbose Then
                                    Common.PopupError(Problem, "Invalid License")
                                End If
                                Return False
                            End If
                        Else
                            Problem = "Your license is no longer active or requires updating manually."
                            If Verbose Then
                                Common.PopupError(Problem, "Invalid license")
                            End If
                            ' LastCheck now holds the non-ACTIVE response, so LicenseLoop enters
                            ' its second phase and prompts again.
                            If Not LicenseLoop(Verbose, Problem) Then
                                Return False
                            Else
                                Return True
                            End If
                        End If
                    Else
                        'license check failed
                        Problem = "Invalid response from licensing web service."
                        If Verbose Then
                            DontAllowAccess(Problem, "Invalid Licence")
                        End If
                        Return False
                    End If
                Else
                    'can not contact LicensingAPI, check date    
                    If DateDiff(DateInterval.Day, LastChecked, Today.ToUniversalTime) > WebServiceDownGracePeriodDays Then
                        Problem = "Application will not load until a valid licence is loaded. Unable to contact licensing web service."
                        If Verbose Then
                            DontAllowAccess(Problem, "Invalid Licence")
                        End If
                        Return False
                    Else
                        ' The result is not used here; the final IsLicenseValid check below
                        ' decides.
                        LicenseLoop(Verbose, Problem)
                    End If
                End If
            End If


            ' Problem receives the status text even on success, where it reads "Your License is
            ' valid."
            Problem = GetLicenseStatus()
            If IsLicenseValid(LicenseXML) Then
                Return True
            Else
                LicenseLoop(Verbose, Problem)
                Return IsLicenseValid(LicenseXML)
            End If
        Catch ex As Exception
            Logger.trace("Error: " & ex.Message.ToString() & If(ex.InnerException IsNot Nothing, ex.InnerException.ToString(), ""))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Simpler flow that looks only at the local license: it shows the license form until the
    ''' license is valid and kills the process if the user declines. Afterwards it warns when expiry
    ''' is within the grace period.
    ''' </summary>
    Public Function CheckLicense2(Optional LicenseData As String = "") As Boolean
        If Len(LicenseData) > 0 Then
            LicenseXML = LicenseData
        End If
        Dim tmpsrt As String = LicensingAPI.CheckLicenseIsValid(CustomerName, SerialNumber, ApplicationProductName)
        If CheckLicenseResponseValidity(tmpsrt) Then
        End If

        While Not IsLicenseValid(LicenseXML)
            ' Must be correctly licensed and have a server name match

            If Common.Popup("Your license is not valid. Would you like to load a license file now?", "License not valid.", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                Dim OpenDialog As New frmShowLicense
                OpenDialog.StartPosition = FormStartPosition.CenterScreen
                OpenDialog.ShowDialog()
                OpenDialog.Dispose()
                OpenDialog = Nothing
            Else
                Common.PopupInfo("Application will not load until a valid licence is loaded.", "Invalid Licence")

                Process.GetCurrentProcess.Kill()
                Application.Exit()
                Return False
            End If
        End While

        Dim expiringMessage As String
        expiringMessage = ""

        ' Reached only with a valid license, so the message reports the days left, or a negative
        ' count when the license has no ExpiryDate.
        If isExpiringSoon(LicenseXML, expiringMessage) Then
            Common.PopupInfo(expiringMessage, "License expiring")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Non-empty data replaces the current license through the parsing setter before the form is
    ''' shown.
    ''' </summary>
    Public Sub showLicense(Optional ByVal LicenseData As String = "")
        If Len(LicenseData) > 0 Then
            LicenseXML = LicenseData
        End If
        Dim Form = New frmShowLicense
        Form.ShowDialog()
        Form.Dispose()
    End Sub

    ''' <summary>
    ''' The parameters hide the properties of the same name, so the given customer and serial are
    ''' sent rather than the stored ones. The new license comes back through tmpLicenseXML.
    ''' </summary>
    Public Function UpdateLicense(ByVal CustomerName As String, ByVal SerialNumber As String, ByRef tmpLicenseXML As String) As Boolean
        Dim Response As Boolean = False

        Response = LicensingAPI.UpdateLicense(ApplicationProductName, CustomerName, SerialNumber, tmpLicenseXML)

        Return Response
    End Function

    ''' <summary>
    ''' Returns the text of the signed Result element, verified with LicensePublicKey. Parse, key or
    ''' signature failures, and a missing element, all return an empty string.
    ''' </summary>
    Private Function CheckLicenseResponse(Data As String) As String
        Try
            Dim _xmldoc As XmlDocument = Nothing
            Dim _signedXml As SignedXml = Nothing
            If Not LoadSignedResponse(Data, LicensePublicKey, _xmldoc, _signedXml) Then Return ""
            Dim resultNode As XmlNode = GetSignedElement(_xmldoc, _signedXml, "Result")
            If resultNode Is Nothing Then Return ""
            Return resultNode.InnerText
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Only a date in yyyy-MM-dd is accepted. Verification failure is turned into an exception so
    ''' that every failure reaches the same fallback of nine days before the current UTC date.
    ''' </summary>
    Private Function CheckLicenseResponseTimestamp(Data As String) As Date
        Try
            Dim _xmldoc As XmlDocument = Nothing
            Dim _signedXml As SignedXml = Nothing
            If Not LoadSignedResponse(Data, LicensePublicKey, _xmldoc, _signedXml) Then Throw New CryptographicException()
            Dim timestampNode As XmlNode = GetSignedElement(_xmldoc, _signedXml, "UTCTimestamp")
            Return DateTime.ParseExact(timestampNode.InnerText, "yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return DateAdd(DateInterval.Day, -9, DateTime.UtcNow).Date
        End Try
    End Function

    Private Function CheckLicenseResponseResult(Data As String) As Boolean
        If CheckLicenseResponse(Data) = "ACTIVE" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Checks the signature only, without reading any fields. It serves both license documents and
    ''' service responses, and an empty key argument falls back to LicensePublicKey.
    ''' </summary>
    Private Function CheckLicenseResponseValidity(Data As String, Optional tmpLicensePublicKey As String = "") As Boolean
        If tmpLicensePublicKey = "" Then
            tmpLicensePublicKey = LicensePublicKey
        End If

        Dim _xmldoc As XmlDocument = Nothing
        Dim _signedXml As SignedXml = Nothing
        Return LoadSignedResponse(Data, tmpLicensePublicKey, _xmldoc, _signedXml)
    End Function

    ''' <summary>
    ''' Returns True only when the XML parses, the key loads and the first Signature element
    ''' verifies. The parsed document and SignedXml come back through ByRef so callers can read
    ''' signed elements. On False these outputs may be partly set and must not be used.
    ''' </summary>
    Private Shared Function LoadSignedResponse(Data As String, tmpLicensePublicKey As String, ByRef _xmldoc As XmlDocument, ByRef _signedXml As SignedXml) As Boolean
        Dim signatureList As XmlNodeList
        _xmldoc = New XmlDocument
        _xmldoc.XmlResolver = Nothing

        Try
            _xmldoc.LoadXml(Data)
        Catch ex As Exception
            Return False
        End Try

        Dim _rsa As System.Security.Cryptography.RSA
        Try
            _rsa = System.Security.Cryptography.RSA.Create()
            _rsa.FromXmlString(tmpLicensePublicKey)
        Catch ex As Exception
            Return False
        End Try

        Try
            _signedXml = New SignedXml(_xmldoc)
            signatureList = _xmldoc.GetElementsByTagName("Signature")
            _signedXml.LoadXml(CType(signatureList.Item(0), XmlElement))
        Catch ex As Exception
            Return False
        End Try

        If Not _signedXml.CheckSignature(_rsa) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Searches the content covered by each signature reference. An empty URI or "#xpointer(/)"
    ''' means the whole document, "#id" means the element with that Id, and other references are
    ''' skipped. Returns the first matching element outside the Signature block, or Nothing. For
    ''' example, an enveloped signature with URI "" searches the whole document for the first Name
    ''' element not inside the signature.
    ''' </summary>
    Private Shared Function GetSignedElement(XmlDoc As XmlDocument, Signed As SignedXml, TagName As String) As XmlNode
        For Each ref As System.Security.Cryptography.Xml.Reference In Signed.SignedInfo.References
            Dim root As XmlElement = Nothing
            If ref.Uri IsNot Nothing AndAlso (ref.Uri.Length = 0 OrElse ref.Uri = "#xpointer(/)") Then
                root = XmlDoc.DocumentElement
            ElseIf ref.Uri IsNot Nothing AndAlso ref.Uri.StartsWith("#") Then
                root = Signed.GetIdElement(XmlDoc, ref.Uri.Substring(1))
            End If
            If root Is Nothing Then Continue For
            ' The referenced root element itself may be the requested tag, as with an Id reference
            ' pointing directly at it.
            If root.Name = TagName AndAlso Not IsWithinSignature(root) Then Return root
            For Each node As XmlNode In root.GetElementsByTagName(TagName)
                If Not IsWithinSignature(node) Then Return node
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Walks up the ancestors looking for an XML-DSig Signature element. This stops elements with
    ''' the same tag name inside the signature block, such as in KeyInfo, from being read as license
    ''' fields.
    ''' </summary>
    Private Shared Function IsWithinSignature(Node As XmlNode) As Boolean
        Dim parent As XmlNode = Node.ParentNode
        While parent IsNot Nothing
            If parent.LocalName = "Signature" AndAlso parent.NamespaceURI = SignedXml.XmlDsigNamespaceUrl Then Return True
            parent = parent.ParentNode
        End While
        Return False
    End Function

    Public Function GetPartnerList() As DataTable
        ' Both list methods return the service's table unchanged; service exceptions propagate to
        ' the caller.
        Return LicensingAPI.GetPartnerList()
    End Function

    Public Function GetCountryList() As DataTable
        Return LicensingAPI.GetCountryList()
    End Function

End Class
