''' <summary>
''' Holds one stored-procedure SQL text, linked to a stored procedure and a product version, and
''' raises change notifications so bound views refresh as fields are edited. An instance is either
''' built empty, with a template body chosen by the business system's database type, or filled from
''' one StoredProcData row by ID. SaveToDB then chooses update or insert from the ID: a non-positive
''' ID means unsaved, and the insert writes the new identity back into the ID. SQL is encrypted when
''' written to the database and decrypted when read, so the in-memory copy holds plain text.
''' </summary>
Public Class StoredProcData
    Implements System.ComponentModel.INotifyPropertyChanged

    'Declare event
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    'Setup Instances of other classes
    Private oDatabase As Database = Database.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oProductVersions As ProductVersions = ProductVersions.Instance

#Region "Properties - StoredProcData Table"
    ''' <summary>
    ''' -1 marks an object not yet saved; SaveToDB, FlagAsMigrated and DeleteFromDB all test for a
    ''' value above zero.
    ''' </summary>
    Private _ID As Integer = -1
    Private _StoredProcSQL As String
    Private _FKStoredProcID As Long
    Private _UniqueID As String = ""
    ''' <summary>
    ''' -1 means no version; the ProductVersion property only looks up versions with an ID above
    ''' zero.
    ''' </summary>
    Private _ProductVersionID As Long = -1
    Private _ModifiedTimestamp As Byte()
    Private _Migrate As Boolean
    ''' <summary>
    ''' This placeholder is used whenever the version text is empty or cannot be loaded; the
    ''' VersionString setter and GetVersionString fall back to the same literal.
    ''' </summary>
    Private _VersionString As String = "Unknown Version"

    Public Property ID As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ID"))
        End Set
    End Property

    Public Property SQL As String
        Get
            Return _StoredProcSQL
        End Get
        Set(ByVal value As String)
            _StoredProcSQL = value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("SQL"))
        End Set
    End Property

    Public Property FKStoredProcID As Long
        Get
            Return _FKStoredProcID
        End Get
        Set(ByVal value As Long)
            _FKStoredProcID = value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("FKStoredProcID"))
        End Set
    End Property

    Public Property UniqueID As String
        Get
            Return _UniqueID
        End Get
        Set(ByVal value As String)
            _UniqueID = value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("UniqueID"))
        End Set
    End Property

    Public Property ProductVersionID As Long
        Get
            Return _ProductVersionID
        End Get
        Set(ByVal value As Long)
            _ProductVersionID = value
            'Raise additional property updates for other properties
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ProductVersionID"))
            ' A version change also changes what bindings see for MinVersion and VersionString, so
            ' those listeners are told too; the VersionString text itself is not reloaded here,
            ' and GetVersionString must be called for that.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("MinVersion"))
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("VersionString"))
        End Set
    End Property

    ''' <summary>
    ''' Looks the version up in the shared ProductVersions cache rather than the database, and
    ''' returns Nothing for an unset ID of -1 or 0.
    ''' </summary>
    Public ReadOnly Property ProductVersion As ProductVersion
        Get
            If ProductVersionID > 0 Then
                Return oProductVersions.GetProductVersionByID(ProductVersionID)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Another name for ProductVersionID; setting it goes through the ProductVersionID setter, so
    ''' that setter's notifications fire as well.
    ''' </summary>
    Public Property MinVersion As Long
        Get
            Return ProductVersionID
        End Get
        Set(ByVal value As Long)
            ProductVersionID = value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("MinVersion"))
        End Set
    End Property

    Public Property ModifiedTimestamp As Byte()
        Get
            Return _ModifiedTimestamp
        End Get
        Set(ByVal value As Byte())
            _ModifiedTimestamp = value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ModifiedTimestamp"))
        End Set
    End Property

    ''' <summary>
    ''' FlagAsMigrated changes only the database column, not this value.
    ''' </summary>
    Public ReadOnly Property Migrate As Boolean
        Get
            Return _Migrate
        End Get
    End Property

#End Region

    Public Property VersionString As String
        Get
            ' Trimmed on read, so padded text from the database compares and sorts without
            ' trailing blanks.
            Return _VersionString.Trim()
        End Get
        Set(ByVal value As String)
            ' An empty value falls back to the placeholder; for example, setting "" makes the
            ' getter return "Unknown Version".
            If value.Length > 0 Then
                _VersionString = value
            Else
                _VersionString = "Unknown Version"
            End If
        End Set
    End Property

    Public Sub GetVersionString()
        Try
            ' Reloads the version text for the current _ProductVersionID straight from the
            ' ProductVersions table; the field is assigned without a notification, so bound views
            ' see the new text only after a later change event.
            Dim Result As Object = oDatabase.SQLExecuteScalar("SELECT VersionString FROM ProductVersions WHERE ProductVersionID=@Ver", oDatabase.Parameter("Ver", _ProductVersionID))
            If Result Is Nothing Then
                _VersionString = "Unknown Version"
            Else
                _VersionString = Result
            End If
        Catch ex As Exception
            ' Any failure in the query leaves the placeholder instead of surfacing an error.
            _VersionString = "Unknown Version"
        End Try
    End Sub

    Public ReadOnly Property VersionStringForSorting As String
        Get
            ' Starts from the trimmed VersionString, so the placeholder text also gets a sort key.
            Dim ReturnString As String = VersionString
            ' Evolution and Odoo version strings are reshaped before use as a sort key. Other
            ' systems sort on the raw text.
            If oBusSysDatabase.BusinessSystemType = BusSysDatabase.BusinessSystems.Evolution Then
                ReturnString = Common.EvoVersionStringFixForComparison(ReturnString)
            ElseIf oBusSysDatabase.BusinessSystemType = BusSysDatabase.BusinessSystems.Odoo Then
                ReturnString = Common.EvoVersionStringFixForComparison(ReturnString)
            End If
            Return ReturnString
        End Get
    End Property

    ''' <summary>
    ''' Seeds a starter body for a new procedure; ID and ProductVersionID stay at -1, so the first
    ''' SaveToDB inserts.
    ''' </summary>
    Public Sub New()
        'Issue a new (default) SQL string for new stored procs
        Dim NewStoredProcSQL As String = ""
        ' The template dialect follows the connected database type: Pervasive and Firebird get
        ' their own syntax, and anything else gets the T-SQL shape. Each template starts where a
        ' parameter list or RETURNS clause would follow the procedure name.
        If oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Pervasive Then
            NewStoredProcSQL &= "()" + vbCrLf
            NewStoredProcSQL &= "RETURNS( " & vbCrLf
            NewStoredProcSQL &= "  Name CHAR(10)" + vbCrLf
            NewStoredProcSQL &= "); " & vbCrLf
            NewStoredProcSQL &= "BEGIN" + vbCrLf
            NewStoredProcSQL &= "  SELECT 'testing';" + vbCrLf
            NewStoredProcSQL &= "END" & vbCrLf
            NewStoredProcSQL &= "" + vbCrLf
        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Firebird Then
            NewStoredProcSQL &= "RETURNS(name varchar(100))" + vbCrLf
            NewStoredProcSQL &= "AS" + vbCrLf
            NewStoredProcSQL &= "BEGIN" + vbCrLf
            NewStoredProcSQL &= "" + vbCrLf
            NewStoredProcSQL &= "  --Sample stored procedure code. Please modify to suit." + vbCrLf
            NewStoredProcSQL &= "  FOR SELECT CUSTOMER" + vbCrLf
            NewStoredProcSQL &= "  FROM CUSTOMERMASTER" + vbCrLf
            NewStoredProcSQL &= "  INTO :name DO" + vbCrLf
            NewStoredProcSQL &= "  BEGIN" + vbCrLf
            NewStoredProcSQL &= "    SUSPEND;" + vbCrLf
            NewStoredProcSQL &= "  END" + vbCrLf
            NewStoredProcSQL &= "END" + vbCrLf
        Else 'MSSQLSSS
            NewStoredProcSQL = "--Add Parameters here as needed" + vbCrLf
            NewStoredProcSQL &= "AS" + vbCrLf & "BEGIN" + vbCrLf + "  --Add Stored Procedure Code here" + vbCrLf + vbCrLf + vbCrLf + "END"
        End If
        ' Assigned straight to the field, so no PropertyChanged fires during construction.
        _StoredProcSQL = NewStoredProcSQL
    End Sub

    ''' <summary>
    ''' If no row matches, the object keeps ID -1 and has no SQL, so a later SaveToDB would insert.
    ''' </summary>
    Public Sub New(ByVal StoredProcDataID As Integer)
        GetStoredProcDataSQLFromDB(StoredProcDataID)
    End Sub

#Region "Database Functions"

    Public Sub GetStoredProcDataSQLFromDB(ByVal StoredProcDataID As Integer)
        Try
            Dim SQL As String = ""
            SQL &= " SELECT SPD.*, PV.VersionString FROM StoredProcData SPD"
            ' Because of the inner join, a row whose version has no ProductVersions match returns
            ' nothing, and the object is left unfilled.
            SQL &= " INNER JOIN ProductVersions PV ON PV.ProductVersionID=SPD.FKProductVersionID "
            SQL &= " WHERE StoredProcDataID=@StoredProcDataID"
            SQL &= ""
            Dim dt As DataTable = oDatabase.SQLExecuteDataTable(SQL, oDatabase.Parameter("StoredProcDataID", StoredProcDataID))

            ' Each returned row overwrites the fields, so with several rows the last one wins;
            ' with none, nothing changes.
            For Each dr As DataRow In dt.Rows
                ' The stored column is encrypted; it is decrypted here to match the Encrypt_Data
                ' calls made on save.
                Dim DecryptedSQL As String = Encryption.Decrypt_Data(dr("SQL").ToString())
                ' Fields are set directly, so no PropertyChanged events fire while loading.
                _ID = StoredProcDataID
                _FKStoredProcID = dr("FKStoredProcID")
                _StoredProcSQL = DecryptedSQL
                _ProductVersionID = dr("FKProductVersionID")
                _VersionString = dr("VersionString").ToString()
            Next
        Catch ex As Exception
            ' Errors are shown to the user and logged but not rethrown, so the caller gets a
            ' partly filled or unfilled object.
            Common.PopupError("Unable to load StoredProc data from database.", "Error")
            Logger.debug("Error loading StoredProc data: " & StoredProcDataID & " - " & ex.Message.ToString())
        End Try
    End Sub

    Public Sub SaveToDB()
        ' A positive ID means the row already exists; -1 (new) or 0 leads to an insert.
        If _ID > 0 Then
            UpdateRecordInDB()
        Else
            CreateRecordInDB()
        End If
    End Sub

    Private Sub UpdateRecordInDB()
        Dim SQL As String = ""
        SQL &= " UPDATE StoredProcData SET"
        SQL &= " FKStoredProcID=@FKStoredProcID,"
        SQL &= " SQL=@SQL,"
        SQL &= " FKProductVersionID=@FKProductVersionID"
        SQL &= " WHERE StoredProcDataID=@StoredProcDataID"
        ' Only the three editable columns are written; Migrate and any other columns keep their
        ' stored values.
        oDatabase.SQLExecuteNonQuery(SQL, _
            oDatabase.Parameter("FKStoredProcID", _FKStoredProcID), _
            oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_StoredProcSQL)), _
            oDatabase.Parameter("FKProductVersionID", _ProductVersionID), _
            oDatabase.Parameter("StoredProcDataID", _ID))
    End Sub

    Private Sub CreateRecordInDB()
        Dim SQL As String = ""
        SQL &= " INSERT INTO StoredProcData ("
        SQL &= "   FKStoredProcID,"
        SQL &= "   SQL,"
        SQL &= "   FKProductVersionID"
        SQL &= " ) VALUES ("
        SQL &= "   @FKStoredProcID,"
        SQL &= "   @SQL,"
        SQL &= "   @FKProductVersionID"
        ' The trailing SELECT @@IDENTITY makes the scalar call return the new row's identity,
        ' which becomes _ID so later saves update instead of inserting again.
        SQL &= " ) SELECT @@IDENTITY"
        ' No PropertyChanged is raised for ID when it is set here.
        _ID = oDatabase.SQLExecuteScalar(SQL, _
            oDatabase.Parameter("FKStoredProcID", _FKStoredProcID), _
            oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_StoredProcSQL)), _
            oDatabase.Parameter("FKProductVersionID", _ProductVersionID))
    End Sub

    Public Sub FlagAsMigrated()
        If _ID > 0 Then 'Only if created and saved in DB already
            ' Writes 0 to the Migrate column; the in-memory Migrate value is not touched.
            oDatabase.SQLExecuteNonQuery("UPDATE StoredProcData SET Migrate=0 WHERE StoredProcDataID=@StoredProcDataID", oDatabase.Parameter("StoredProcDataID", _ID))
        End If
    End Sub

    Public Sub DeleteFromDB()
        If _ID > 0 Then 'Only if created and saved in DB already
            ' Only the row is removed; this object keeps its ID, and any lists already built by
            ' StoredProcDatas or StoredProcs keep their copy until reloaded.
            oDatabase.SQLExecuteNonQuery("DELETE FROM StoredProcData WHERE StoredProcDataID=@StoredProcDataID", oDatabase.Parameter("StoredProcDataID", _ID))
        End If
    End Sub

#End Region

End Class
