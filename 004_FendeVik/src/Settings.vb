' Stores string key/value pairs as a DataSet serialized to XML, in two places: an application
' settings file whose folder GetSettingsPath chooses, and a per-user file under local application
' data. Each read or write loads the whole file into a DataSet with a table named Settings. When
' the file is absent, it builds an empty table with Key and Value columns instead. It then selects
' rows by key, and writes save the entire DataSet back. Getters swallow every error and return an
' empty string; setters report failures in a message box.
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms

''' <summary>
''' Module to read application settings
''' </summary>
Public Module Settings

	Public Function GetSettingsPath() As String
		Dim alternativeSettings = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\FendeVik\Snapshot"

		' Probes beside the executable first, then the shared common application data folder.
		' Otherwise it returns the per-user local folder even if no file exists there, so a first
		' SetSetting creates the file in the user's folder.
		If File.Exists(AppInfo.ExeLocationDirectoryOnly + "\" + GetSettingsFilename()) Then
			Return AppInfo.ExeLocationDirectoryOnly()
		ElseIf File.Exists(alternativeSettings + "\" + GetSettingsFilename()) Then
			Return alternativeSettings
		Else
			Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FendeVik\Snapshot"
		End If
	End Function

	Public Function GetSettingsFilename() As String
		Return "Snapshot-Settings.xml"
	End Function

	Public Function GetUserSettingsPath() As String
		Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FendeVik\Snapshot"
	End Function

	Public Function GetUserSettingsFilename() As String
		Return "UserSettings.xml"
	End Function

	''' <summary>
	''' Reads setting from the settings file.
	''' </summary>
	''' <param name="Key">Settings key</param>
	''' <returns>String containing value of settings key</returns>
    Public Function GetSetting(ByVal Key As String) As String
        Try
            Dim RetVal As String = String.Empty
            Dim SettingsData As New DataSet
            Dim SettingsPath As String = GetSettingsPath()

            SettingsData.DataSetName = "ApplicationSettings"

            ' Without a file, an empty table shaped like a loaded one lets the Select below run
            ' and find no rows, so the result stays empty.
            If File.Exists(SettingsPath + "\" + GetSettingsFilename()) Then
                SettingsData.ReadXml(SettingsPath + "\" + GetSettingsFilename())
            Else
                SettingsData.Tables.Add("Settings")
                SettingsData.Tables(0).Columns.Add("Key", GetType(String))
                SettingsData.Tables(0).Columns.Add("Value", GetType(String))
            End If

            ' Single quotes in the key are doubled to keep the filter literal valid; for example,
            ' O'Neil becomes Key = 'O''Neil'. A value is returned only when exactly one row
            ' matches; zero or several matches leave the empty result.
            Dim MyRows() As DataRow = SettingsData.Tables("Settings").Select("Key = '" & Replace(Key, "'", "''") & "'")

            If MyRows.Length = 1 Then
                RetVal = MyRows(0)("Value").ToString
            End If

            Return RetVal
        Catch ex As Exception
            Return ""
        End Try
    End Function

	''' <summary>
	''' Writes setting to the settings file.
	''' </summary>
	''' <param name="Key">Settings key</param>
	''' <param name="Value">Value of settings key</param>
	Public Sub SetSetting(ByVal Key As String, ByVal Value As String)
		Try
			Dim SettingsData As New DataSet
			Dim SettingsPath As String = GetSettingsPath()

			' The folder must exist before WriteXml, since the fallback path may never have been
			' created.
			If Not Directory.Exists(SettingsPath) Then
				Directory.CreateDirectory(SettingsPath)
			End If

			SettingsData.DataSetName = "ApplicationSettings"

			If File.Exists(SettingsPath + "\" + GetSettingsFilename()) Then
				SettingsData.ReadXml(SettingsPath + "\" + GetSettingsFilename())
			Else
				SettingsData.Tables.Add("Settings")
				SettingsData.Tables(0).Columns.Add("Key", GetType(String))
				SettingsData.Tables(0).Columns.Add("Value", GetType(String))
			End If

			Dim MyRows() As DataRow = SettingsData.Tables(0).Select("Key = '" & Replace(Key, "'", "''") & "'")

			' Exactly one match is updated in place; any other count, zero or several, appends a
			' new row.
			If MyRows.Length = 1 Then
				MyRows(0)("Value") = Value
			Else
				Dim NewRow As DataRow = SettingsData.Tables("Settings").NewRow

				NewRow("Key") = Key
				NewRow("Value") = Value

				SettingsData.Tables("Settings").Rows.Add(NewRow)
			End If

			' The whole DataSet is rewritten, replacing the file's previous contents.
			SettingsData.WriteXml(SettingsPath + "\" + GetSettingsFilename())
		Catch ex As Exception
			MsgBox("Error setting value. " + ex.Message.ToString)
		End Try
	End Sub

	''' <summary>
	''' A non-empty Filename replaces the default user file name, but the file always lives in the
	''' per-user folder.
	''' </summary>
	Public Function GetUserSetting(ByVal Key As String, Optional ByVal Filename As String = "") As String
		Try
			Dim RetVal As String = String.Empty
			Dim SettingsData As New DataSet
			Dim SettingsPath As String = GetUserSettingsPath()

			SettingsData.DataSetName = "UserSettings"

			' IIf returns Object and evaluates both branches, hence the ToString; the same name
			' expression is rebuilt for the read.
			If File.Exists(SettingsPath + "\" + IIf(Filename = "", GetUserSettingsFilename(), Filename).ToString) Then
				SettingsData.ReadXml(SettingsPath + "\" + IIf(Filename = "", GetUserSettingsFilename(), Filename).ToString)
			Else
				SettingsData.Tables.Add("Settings")
				SettingsData.Tables(0).Columns.Add("Key", GetType(String))
				SettingsData.Tables(0).Columns.Add("Value", GetType(String))
			End If

			Dim MyRows() As DataRow = SettingsData.Tables("Settings").Select("Key = '" & Replace(Key, "'", "''") & "'")

			If MyRows.Length = 1 Then
				RetVal = MyRows(0)("Value").ToString
			End If

			Return RetVal
		Catch ex As Exception
			Return ""
		End Try
	End Function

	Public Sub SetUserSetting(ByVal Key As String, ByVal Value As String, Optional ByVal Filename As String = "")
		Try
			Dim SettingsData As New DataSet
			Dim SettingsPath As String = GetUserSettingsPath()

			If Not Directory.Exists(SettingsPath) Then
				Directory.CreateDirectory(SettingsPath)
			End If

			SettingsData.DataSetName = "UserSettings"

			If File.Exists(SettingsPath + "\" + IIf(Filename = "", GetUserSettingsFilename(), Filename).ToString) Then
				SettingsData.ReadXml(SettingsPath + "\" + IIf(Filename = "", GetUserSettingsFilename(), Filename).ToString)
			Else
				SettingsData.Tables.Add("Settings")
				SettingsData.Tables(0).Columns.Add("Key", GetType(String))
				SettingsData.Tables(0).Columns.Add("Value", GetType(String))
			End If

			Dim MyRows() As DataRow = SettingsData.Tables(0).Select("Key = '" & Replace(Key, "'", "''") & "'")

			If MyRows.Length = 1 Then
				MyRows(0)("Value") = Value
			Else
				Dim NewRow As DataRow = SettingsData.Tables("Settings").NewRow

				NewRow("Key") = Key
				NewRow("Value") = Value

				SettingsData.Tables("Settings").Rows.Add(NewRow)
			End If

			' Saves to the same chosen file name that was read, so an override keeps its settings
			' separate from UserSettings.xml.
			SettingsData.WriteXml(SettingsPath + "\" + IIf(Filename = "", GetUserSettingsFilename(), Filename).ToString)
		Catch ex As Exception
			MsgBox("Error setting value. " + ex.Message.ToString)
		End Try
	End Sub

End Module
