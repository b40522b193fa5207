Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml

''' <summary>
''' Licence client for checking of software licence.
''' </summary>
Public Class Licence

	Private Const ApplicationProductName As String = "Snapshot"
	Private Const LicencePublicKey As String = "<RSAKeyValue><Modulus>xnD8kMnnZgCVaJBFrch9FaUo1epkDR7XHhw92CV8VXeZa0jUv2IIpWGLt/S1T0J7xA6f2Um/UP880ILYW6TdoeQgLr0XtQllgGYDi9ks0rbC5H7gxk5pV36QTs0niad1QX/3oQ3tsCmbUbMXf2aGcs8VKwVJfEaU69ZdEsl/PWc=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
	Public Structure LicenceFileDetail
		Dim Status As LicenceStatus
		Dim Name As String
		Dim LicenceDate As Date
		Dim ExpiryDate As Date
		Dim ServerName As String
		Dim SerialNumber As String
	End Structure
	Public Enum LicenceStatus
		''' <summary>
		''' Licence is valid
		''' </summary>
		ValidLicence = 0

		''' <summary>
		''' Licence file is missing
		''' </summary>
		MissingLicenceFile = 1

		''' <summary>
		''' Licence file is corrupt
		''' </summary>
		CorruptLicenceFile = 2

		''' <summary>
		''' Licence file has been modified and signature cannot be verified
		''' </summary>
		InvalidSignature = 3

		''' <summary>
		''' Licence date is in the future
		''' </summary>
		NotYetLicenced = 4

		''' <summary>
		''' Licence is expired
		''' </summary>
		LicenceExpired = 5

		''' <summary>
		''' Server name from licence file doesn't match machine name
		''' </summary>
		ServerNameMismatch = 6
	End Enum

	''' <summary>
	''' Subroutine to examine XML licence file
	''' </summary>
	''' <param name="LicenceXML">XML of licence file</param>
	''' <param name="ServerName">Current machine name</param>
	''' <returns>LicenceFileDetail structure containing the details of the licence</returns>
	Public Function ExamineLicence(ByVal LicenceXML As String, ByVal ServerName As String) As LicenceFileDetail

		' Status starts as MissingLicenceFile and becomes CorruptLicenceFile once any text is
		' given. Every early return below keeps the status reached so far.
		Dim LicDetail As New LicenceFileDetail
		Dim LicFile As XmlDocument
		Dim xmlNL As XmlNodeList
		Dim SigElement As XmlElement

		' Set default licence status
		LicDetail.Status = LicenceStatus.MissingLicenceFile

		' Exit if no licence xml
		If LicenceXML = "" Then
			Return LicDetail
		End If

		' Set default licence status
		LicDetail.Status = LicenceStatus.CorruptLicenceFile

		' Load the licence xml.
		Try
			LicFile = New XmlDocument
			' With no resolver, external DTDs and entities named in the licence text are not
			' fetched while loading.
			LicFile.XmlResolver = Nothing

            Logger.debug("Loading licence")

			LicFile.LoadXml(LicenceXML)
		Catch ex As Exception
            Logger.debug("Error loading licence")

			Return LicDetail
		End Try

		' Load the public key used to verify the licence.
		Dim PublicKey As RSA = RSA.Create
		PublicKey.FromXmlString(LicencePublicKey)

		' Load the signature of the licence.
		Dim SignedLic As SignedXml
		Try
			SignedLic = New SignedXml(LicFile)

			' Load the first <signature> node.  
			xmlNL = LicFile.GetElementsByTagName("Signature")
			' Only the first Signature element is used. If there is none, the index yields
			' Nothing, LoadXml throws, and the status stays CorruptLicenceFile.
			SigElement = xmlNL(0)
			SignedLic.LoadXml(SigElement)
		Catch ex As Exception
			Return LicDetail
		End Try

		' Check the signature.
		If Not SignedLic.CheckSignature(PublicKey) Then
			LicDetail.Status = LicenceStatus.InvalidSignature
			Return LicDetail
		End If

		' Get licence details
		Try
            ' Get Name
            Logger.debug("Getting licence name")

			' Each field comes from the first element of that name anywhere in the document. A
			' missing element or an unparsable date ends in the catch with CorruptLicenceFile.
			xmlNL = LicFile.GetElementsByTagName("Name")
			LicDetail.Name = xmlNL(0).InnerText

            ' Get Licence Date
            Logger.debug("Getting licence date")

			xmlNL = LicFile.GetElementsByTagName("LicenceDate")
			' Dates must be day, month, four-digit year with two-digit day and month, whatever the
			' machine's culture.
			LicDetail.LicenceDate = Date.ParseExact(xmlNL(0).InnerText, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Get Expiry Date
            Logger.debug("Getting licence expiry date")

			xmlNL = LicFile.GetElementsByTagName("ExpiryDate")
			LicDetail.ExpiryDate = Date.ParseExact(xmlNL(0).InnerText, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Get Server Name
            Logger.debug("Getting licence server name")

			xmlNL = LicFile.GetElementsByTagName("ServerName")
			LicDetail.ServerName = xmlNL(0).InnerText.ToUpper

            ' Get Serial Number
            Logger.debug("Getting licence serial number")

			xmlNL = LicFile.GetElementsByTagName("SerialNumber")
			LicDetail.SerialNumber = xmlNL(0).InnerText
		Catch ex As Exception
            Logger.debug("Licence is corrupt - exception reading data")

			Return LicDetail
		End Try

		' Check the details in the licence file
		If LicDetail.LicenceDate > Today() Then
			' Checks run in this order and the first failure wins. The expiry day itself still
			' counts as valid, since only dates before today expire. Server names compare
			' case-insensitively and ignore trailing spaces. ServerName must not be Nothing.
			LicDetail.Status = LicenceStatus.NotYetLicenced
			Return LicDetail
		ElseIf LicDetail.ExpiryDate < Today() Then
			LicDetail.Status = LicenceStatus.LicenceExpired
			Return LicDetail
		ElseIf RTrim(LicDetail.ServerName.ToUpper) <> RTrim(ServerName.ToUpper) Then
			LicDetail.Status = LicenceStatus.ServerNameMismatch
			Return LicDetail
		End If

		LicDetail.Status = LicenceStatus.ValidLicence
		Return LicDetail

	End Function

	''' <summary>
	''' Checks the licence for validity
	''' </summary>
	''' <param name="LicenceXML">XML of licence file</param>
	''' <param name="ServerName">Current machine name</param>
	''' <returns>True if licence is valid, otherwise false</returns>
	Public Function IsLicenceValid(ByVal LicenceXML As String, ByVal ServerName As String) As Boolean

		Dim IsValid As Boolean = False

		Dim LicDetail As LicenceFileDetail = ExamineLicence(LicenceXML, ServerName)

		' Only ValidLicence counts. Every other status, including ServerNameMismatch, gives False.
		Select Case LicDetail.Status
			Case LicenceStatus.ValidLicence
				Return True

			Case Else
				' Assume not valid
				Return False
		End Select

	End Function

	''' <summary>
	''' Checks to see whether the licence is about to expire.
	''' </summary>
	''' <param name="LicenceXML">XML of licence file</param>
	''' <returns>Boolean indicating whether licence is due to expire</returns>
	Public Function isExpiringSoon(ByVal LicenceXML As String, Optional ByRef returnMessage As String = "") As Boolean
		Dim numDaysLeft As Long = 0

		numDaysLeft = GetNumOfDaysLeft(LicenceXML)

		' Zero and negative counts also match, so an expired licence, or one whose dates could not
		' be read, returns True. returnMessage is set only when True is returned.
		If numDaysLeft <= 7 Then
			returnMessage = "Your licence expires in " & numDaysLeft & " day(s)."

			Return True
		End If

		Return False
	End Function

	''' <summary>
	''' Gets the number of days the licence is still valid for
	''' </summary>
	''' <param name="LicenceXML">XML of licence file</param>
	''' <returns>Number of days licence has left</returns>
	Public Function GetNumOfDaysLeft(ByVal LicenceXML As String) As Long

		' The empty server name only affects the final match check, and the dates are read before
		' it. If reading stops earlier, ExpiryDate keeps the default Date value and the count is a
		' large negative number. Example: an expiry three days after today gives 3.
		Dim LicDetail As LicenceFileDetail = ExamineLicence(LicenceXML, "")

		Dim days_left As Long

		days_left = DateDiff(DateInterval.Day, Today, LicDetail.ExpiryDate)

		Return days_left
	End Function

	Public Function GetSerialNumber(licenceXML As String) As String
		' Details are read before the date and server checks, so an expired or mismatched licence
		' still yields them. They are Nothing when the file is unreadable or its signature fails.
		Dim serial = ExamineLicence(licenceXML, "").SerialNumber

		Return serial
	End Function

	Public Function GetCustomerName(licenceXML As String) As String
		Dim name = ExamineLicence(licenceXML, "").Name

		Return name
	End Function

End Class
