''' <summary>
''' Holds one row of the Report table and moves it between memory and the database. A report is
''' loaded through the ID constructor or GetReportFromDB, which decrypts the stored layout bytes.
''' SaveToDB then updates the row or inserts a new one depending on whether ID is positive,
''' encrypting the layout on the way out. The layout is kept as a byte array and is also exposed as
''' a rewound MemoryStream and as text read from that stream.
''' </summary>
Public Class Report
    Dim oDatabase As Database = Database.Instance

    ''' <summary>
    ''' -1 marks a report not yet stored; SaveToDB inserts for any ID of 0 or less and updates
    ''' otherwise.
    ''' </summary>
    Dim _ID As Integer = -1
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    Dim _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Dim _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Dim _Layout As Byte()
    Public Property Layout() As Byte()
        Get
            Return _Layout
        End Get
        Set(ByVal value As Byte())
            _Layout = value
        End Set
    End Property
    ''' <summary>
    ''' Returns a new stream over the layout bytes on each call, so Layout must be set first. The
    ''' Write leaves the position at the end, and the Seek back to the start is what lets readers
    ''' see the data.
    ''' </summary>
    Public Property LayoutMS() As System.IO.MemoryStream
        Get
            Dim ms As New System.IO.MemoryStream(_Layout, 0, _Layout.Length)
            ms.Write(_Layout, 0, _Layout.Length)
            ms.Seek(0, IO.SeekOrigin.Begin)
            Return ms
        End Get
        Set(ByVal value As System.IO.MemoryStream)
            ' Keeps a copy of the stream's contents up to its length.
            _Layout = value.ToArray
        End Set
    End Property
    ''' <summary>
    ''' Reads the whole layout stream as text, using the StreamReader's default encoding detection.
    ''' </summary>
    Public ReadOnly Property LayoutXML() As String
        Get
            Return (New IO.StreamReader(LayoutMS)).ReadToEnd
        End Get
    End Property

    Dim _Product As Integer
    Public Property Product() As Integer
        Get
            Return _Product
        End Get
        Set(ByVal value As Integer)
            _Product = value
        End Set
    End Property

    Dim _Category As Integer
    Public Property Category() As Integer
        Get
            Return _Category
        End Get
        Set(ByVal value As Integer)
            _Category = value
        End Set
    End Property

    Dim _isCustom As Boolean
    Public Property IsCustom() As Boolean
        Get
            Return _isCustom
        End Get
        Set(ByVal value As Boolean)
            _isCustom = value
        End Set
    End Property

    Dim _Customer As Integer
    Public Property Customer() As Integer
        Get
            Return _Customer
        End Get
        Set(ByVal value As Integer)
            _Customer = value
        End Set
    End Property

    Sub New()
    End Sub

    ''' <summary>
    ''' If no row matches or the load fails, the fields keep their defaults and ID stays -1, so a
    ''' later SaveToDB inserts a new row.
    ''' </summary>
    Sub New(ByVal ReportID As Integer)
        GetReportFromDB(ReportID)
    End Sub

    Sub GetReportFromDB(ByVal ReportID As Integer)
        Try
            ' Each matching row overwrites the fields, so the last row wins. A failed cast partway
            ' through leaves the fields set before it in place.
            Dim dt As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM Report WHERE ReportID=@ReportID", oDatabase.Parameter("ReportID", ReportID))
            For Each row As DataRow In dt.Rows
                _ID = ReportID                                  ' 1: ReportID
                _Name = CType(row.Item("ReportName"), String)   ' 2: Name
                _Description = CType(row.Item("ReportDescription"), String)  ' 3: Description
                ' The stored layout is encrypted. It is decrypted here so that Layout holds plain
                ' bytes, which the save methods encrypt again.
                _Layout = Encryption.Decrypt_Data(CType(row.Item("Layout"), Byte()))                              ' 4: Layout
                _Product = CType(row.Item("ProductID"), Integer)       ' 5: Product
                ' A NULL category becomes 0, the same value a new report starts with.
                If Not IsDBNull(row.Item("CategoryID")) Then
                    _Category = CType(row.Item("CategoryID"), Integer) ' 6: Category
                Else
                    _Category = 0
                End If
                _isCustom = CType(row.Item("isCustom"), Boolean)  ' 7: isCustom
                ' Customer is read only for custom reports. Otherwise it keeps its prior value,
                ' which is 0 for a fresh report, and that value is still written on save.
                If _isCustom = True Then
                    _Customer = CType(IIf(IsDBNull(row.Item("CustomerID")), 0, row.Item("CustomerID")), Integer)           ' 8: Customer
                End If
            Next
        Catch x As Exception
            ' Failures are shown and logged rather than thrown, so callers see only unchanged
            ' fields.
            PopupError("Unable to load report from database.", "Error")
            Logger.debug("Error loading report: " & ReportID & " - " & x.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' ExcludeLayout matters only for updates, because an insert always writes the layout. Example:
    ''' a report made with New() has ID -1, so it is inserted; one loaded with ID 12 is updated.
    ''' </summary>
    Sub SaveToDB(Optional ByVal ExcludeLayout As Boolean = False)
        If _ID > 0 Then
            UpdateRecordInDB(ExcludeLayout)
        Else
            CreateRecordInDB()
        End If
    End Sub

    Private Sub UpdateRecordInDB(Optional ByVal ExcludeLayout As Boolean = False)
        Dim strSQL As String = ""
        strSQL += " UPDATE Report SET"
        strSQL += " ReportName=@Name,"
        strSQL += " ReportDescription=@Description,"
        ' CustomerID carries no trailing comma, so dropping this clause still leaves a valid SET
        ' list. The parameter list below is chosen by the same flag, so @Layout is sent only with
        ' its clause.
        If Not ExcludeLayout Then
            strSQL += " Layout=@Layout,"
        End If
        strSQL += " ProductID=@Product,"
        strSQL += " CategoryID=@Category,"
        strSQL += " isCustom=@IsCustom,"
        strSQL += " CustomerID=@Customer"
        strSQL += " "
        strSQL += " WHERE ReportID=@ReportID"
        If Not ExcludeLayout Then
            ' The layout is encrypted and passed as Image so the byte array maps to the binary
            ' column.
            oDatabase.SQLExecuteNonQuery(strSQL,
                                         oDatabase.Parameter("Name", _Name),
                                         oDatabase.Parameter("Description", _Description),
                                         oDatabase.Parameter("Layout", Encryption.Encrypt_Data(_Layout), SqlDbType.Image),
                                         oDatabase.Parameter("Product", _Product),
                                         oDatabase.Parameter("Category", _Category),
                                         oDatabase.Parameter("IsCustom", _isCustom),
                                         oDatabase.Parameter("Customer", _Customer),
                                         oDatabase.Parameter("ReportID", _ID))
        Else
            oDatabase.SQLExecuteNonQuery(strSQL,
                                         oDatabase.Parameter("Name", _Name),
                                         oDatabase.Parameter("Description", _Description),
                                         oDatabase.Parameter("Product", _Product),
                                         oDatabase.Parameter("Category", _Category),
                                         oDatabase.Parameter("IsCustom", _isCustom),
                                         oDatabase.Parameter("Customer", _Customer),
                                         oDatabase.Parameter("ReportID", _ID))
        End If
    End Sub

    Private Sub CreateRecordInDB()
        Dim strSQL As String = ""
        strSQL += " INSERT INTO Report ("
        strSQL += "   ReportName,"
        strSQL += "   ReportDescription,"
        strSQL += "   Layout,"
        strSQL += "   ProductID,"
        strSQL += "   CategoryID,"
        strSQL += "   isCustom,"
        strSQL += "   CustomerID"
        strSQL += " ) VALUES ("
        strSQL += "   @Name,"
        strSQL += "   @Description,"
        strSQL += "   @Layout,"
        strSQL += "   @Product,"
        strSQL += "   @Category,"
        strSQL += "   @IsCustom,"
        strSQL += "   @Customer"
        ' SELECT @@IDENTITY returns the identity just generated. It is converted to Integer and
        ' stored in _ID, so later saves become updates.
        strSQL += " ) SELECT @@IDENTITY"
        _ID = CType(oDatabase.SQLExecuteScalar(strSQL,
                                     oDatabase.Parameter("Name", _Name),
                                     oDatabase.Parameter("Description", _Description),
                                     oDatabase.Parameter("Layout", Encryption.Encrypt_Data(_Layout), SqlDbType.Image),
                                     oDatabase.Parameter("Product", _Product),
                                     oDatabase.Parameter("Category", _Category),
                                     oDatabase.Parameter("IsCustom", _isCustom),
                                     oDatabase.Parameter("Customer", _Customer)), Integer)
    End Sub

End Class
