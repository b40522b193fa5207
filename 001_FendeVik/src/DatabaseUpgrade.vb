' Creates and versions the SQL Server schema of a snapshot database by running numbered steps in
' order. CreateDB makes the database outside any transaction, opens trnDBUpgrade on the same
' connection, switches to the new database with ChangeDB, and then CreateInitialDB calls UpdateDB
' for every step from 1 to appDBVer. Each UpdateDB call runs that step's statements through
' ExecuteSQL and then stores the step number as DBVER in the System table through UpdateDBVer, so
' the stored version names the last step reached. Every command built by the upgrade helpers
' attaches the shared trnDBUpgrade, which must be set before the steps run and cleared afterward.
' GetDBVersion reads DBVER back and logs it beside appDBVer.
Imports FendeVik.Common
Imports FendeVik.Logger
Imports System.Data.SqlClient

Public Module DatabaseUpgrade
  ''' <summary>
  ''' Highest step number UpdateDB handles. CreateInitialDB loops from 1 to this value, so a new
  ''' step needs both a new Case in UpdateDB and this constant raised to match. GetDBVersion logs it
  ''' next to the stored DBVER for comparison.
  ''' </summary>
  Public Const appDBVer As Integer = 102
  ''' <summary>
  ''' Transaction shared by the commands the upgrade helpers build. It is Nothing outside CreateDB's
  ''' setup block, and a command whose Transaction is Nothing runs without one. While a local
  ''' transaction is pending on a connection, SqlClient rejects commands on that connection whose
  ''' Transaction isn't set to it, so each helper copies this field onto its command.
  ''' </summary>
  Public trnDBUpgrade As SqlTransaction


  'Get the current DB version from the SQL database
  Public Function GetDBVersion(ByVal con As SqlConnection) As Integer
    ' -1 is what the caller gets when the query throws. That happens, for instance, when the
    ' System table does not exist yet, or when the connection has a pending transaction, since
    ' this command sets none.
    Dim intDBVer As Integer = -1
    Try
      Dim cmd As SqlCommand = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      cmd.CommandText = "SELECT value FROM System WHERE name='DBVER'"

      ' ExecuteScalar returns the varchar value column as an Object, which is converted implicitly
      ' to Integer. A stored '102' gives 102. With no DBVER row it returns Nothing, which becomes
      ' 0. A NULL or non-numeric value throws, which leaves -1.
      intDBVer = cmd.ExecuteScalar

      debug("Current database version: " & intDBVer)
      debug("Required database version: " & appDBVer)

      Return intDBVer
    Catch ex As Exception
      Return intDBVer
    End Try
  End Function


  'Update the current verison on the SQL database
  Public Function UpdateDBVer(ByVal con As SqlConnection, ByVal version As Integer) As Boolean
    ' Returns True or throws; it never returns False.
    Try
      Dim cmd As SqlCommand = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      ' Updates the DBVER row when present and inserts it otherwise. The first call, made at the
      ' end of step 1, creates the row, and later calls overwrite it. System has no key, so this
      ' check is what keeps this method from adding a second DBVER row.
      cmd.CommandText = "IF EXISTS(SELECT value FROM System WHERE name='DBVER') UPDATE System SET value=@version WHERE name='DBVER' " & _
                        "ELSE INSERT INTO System (name, value) VALUES ('DBVER', @version)"
      ' Sent as a string because System.value is varchar(50); step 102 stores '102'.
      cmd.Parameters.AddWithValue("version", version.ToString)
      ' Enlisted in trnDBUpgrade so the version write commits or rolls back together with the step
      ' that preceded it.
      cmd.Transaction = trnDBUpgrade
      cmd.ExecuteNonQuery()

      Return True
    Catch ex As Exception
      ' Unlike ExecuteSQL, failures here propagate through UpdateDB and CreateInitialDB to
      ' CreateDB's inner catch, which rolls the whole setup back.
      Throw (ex)
    End Try
  End Function


  ' CREATE NEW DB
  Public Function CreateDB(ByVal conString As String, ByVal DBName As String) As Boolean
    ' Returns True only when the database is created and every step from 1 to appDBVer commits.
    ' Either kind of failure shows a popup and returns False instead of throwing.
    info("Creating new snapshot database: " & DBName)

    Try
      ' The Using block closes the connection on every exit path, including the Return statements
      ' inside it.
      Using con As SqlClient.SqlConnection = New SqlConnection(conString)
        ' The connection opens on whatever database conString names, and CREATE DATABASE runs from
        ' there.
        con.Open()

        'Create the new database
        Dim cmd As SqlCommand = New SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        ' CREATE DATABASE runs before BeginTransaction because SQL Server does not allow it inside
        ' a user transaction. As a result a later rollback cannot remove the database, which is
        ' why the error text below asks for manual removal. The collation is fixed here, so string
        ' comparisons in the new database are case-insensitive, including the sys.columns name
        ' checks in UpdateDB.
        cmd.CommandText = "CREATE DATABASE [" & CleanSQL(DBName) & "] COLLATE Latin1_General_CI_AS"
        cmd.ExecuteNonQuery()

        'Create the tables for the new database
        trnDBUpgrade = con.BeginTransaction
        Try
          ' USE switches the connection's database inside the transaction, so the steps that
          ' follow create their objects in the new database rather than in the one named in
          ' conString.
          ChangeDB(con, DBName)
          CreateInitialDB(con)

          ' One commit covers every step. A new database therefore ends either at DBVER = appDBVer
          ' or with none of the step changes kept.
          trnDBUpgrade.Commit()
        Catch ex As Exception
          ' Undoes every step's changes; the empty database created above remains on the server.
          trnDBUpgrade.Rollback()

          'do an error here
          Common.PopupError("Error setting up new database '" & DBName & "'." & Chr(13) & Chr(10) & _
           "You may have to remove this database from the SQL server manually. " & Chr(13) & Chr(10) & _
           ex.Message, "Error setting up new database")
          Return False
        Finally
          ' Cleared on every path, including the early Return, so commands run after setup don't
          ' pick up a finished transaction.
          trnDBUpgrade = Nothing
        End Try

        Return True
      End Using
    Catch ex As Exception
      'do an error here
      Common.PopupError("Error while creating database '" & DBName & "'." & Chr(13) & Chr(10) & ex.Message, "Error creating database")
      Return False
    End Try
  End Function


  ' SETUP INITIAL DB - ONLY DO THIS WHEN CREATING A NEW DATABASE
  Public Function CreateInitialDB(ByVal con As SqlConnection) As Boolean
    ' Builds a full schema by replaying every upgrade step in order. Each step can depend on
    ' objects made by earlier ones; for example, step 5 alters the Users table from step 4. The
    ' connection must already point at the target database and trnDBUpgrade must be set, as
    ' CreateDB arranges.
    info("Creating initial database structure")

    Dim message As String = ""

    Try
      'For every version between 1 and the current DB version constant, run the DB upgrade code
      For ver As Integer = 1 To appDBVer
        UpdateDB(con, ver)
      Next

      Return True
    Catch ex As Exception
      ' An exception here comes from UpdateDBVer or from the direct data-access code of steps 48
      ' to 50. It propagates to CreateDB, which rolls back.
      Throw (ex)
    End Try
  End Function

  ''' <summary>
  ''' Runs one batch inside trnDBUpgrade and reports success as a Boolean. Any exception, such as a
  ''' syntax error or an object that already exists, is caught and turned into False. UpdateDB does
  ''' not check that result, so the step carries on and its version is still recorded.
  ''' </summary>
  Public Function ExecuteSQL(ByVal con As SqlConnection, ByVal SQLQuery As String) As Boolean
    Try
      Dim cmd As SqlClient.SqlCommand = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      ' The text may hold several statements, which SQL Server runs as one batch. Steps 6 and 62
      ' send multi-statement scripts this way.
      cmd.CommandText = SQLQuery
      cmd.Transaction = trnDBUpgrade
      cmd.ExecuteNonQuery()

      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  Public Function ExecuteSQL(ByVal con As SqlConnection, ByVal SQLQuery As String, ByVal ParamArray SQLParams As SqlClient.SqlParameter()) As Boolean
    Try
      Dim cmd As SqlClient.SqlCommand = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      cmd.CommandText = SQLQuery
      cmd.Transaction = trnDBUpgrade
      ' A SqlParameter can belong to only one command's collection at a time, so callers build
      ' fresh parameter objects for every call, as the per-row loops do. When no parameters are
      ' passed, SQLParams is an empty array and the loop is skipped.
      For i As Integer = 0 To SQLParams.Length - 1
        cmd.Parameters.Add(SQLParams(i))
      Next
      cmd.ExecuteNonQuery()

      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  ' SETUP INITIAL DB - ONLY DO THIS WHEN CREATING A NEW DATABASE
  Public Function ChangeDB(ByVal con As SqlConnection, ByVal DBName As String) As Boolean
    ' Makes the connection use DBName for all later commands. It returns False instead of
    ' throwing, and CreateDB does not check the result.
    Try
      Dim cmd As SqlClient.SqlCommand = New SqlCommand
      cmd.Connection = con
      cmd.CommandType = CommandType.Text
      ' Inside square brackets a closing bracket is escaped by doubling it, so the name ab]c
      ' becomes [ab]]c] and stays a single identifier.
      cmd.CommandText = "USE [" & Replace(DBName, "]", "]]") & "]"
      ' Attached because CreateDB calls this after BeginTransaction.
      cmd.Transaction = trnDBUpgrade
      cmd.ExecuteNonQuery()

      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function


  ''' <summary>
  ''' Runs the schema change for one step number and then records that number as DBVER. This
  ''' includes steps whose Case is empty (22, 37 to 41, 64, 99) and numbers with no Case at all.
  ''' Statements go through ExecuteSQL, so a failed statement does not stop the step. Only
  ''' UpdateDBVer or the direct data-access code of steps 48 to 50 can throw. Steps must run in
  ''' ascending order, since later ones alter or join objects created earlier.
  ''' </summary>
  Public Function UpdateDB(ByVal con As SqlConnection, ByVal version As Integer) As Boolean
    ' Scratch buffer that each Case resets or overwrites before building its statement.
    Dim sqlstatement As String = ""
    Select Case version
      ' System is created first because UpdateDBVer, called at the end of this same step, needs it
      ' to store DBVER = 1.
      Case 1
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[System](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[name] [varchar](50) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[value] [varchar](50) NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 2
        ' Positional INSERT that relies on System's column order of name, then value.
        ExecuteSQL(con, "INSERT INTO [dbo].[System] VALUES ('DBTYPE', '100')")
      Case 3
        ExecuteSQL(con, "INSERT INTO [dbo].[System] VALUES ('DBTYPENAME', 'SNAPSHOT')")
      Case 4
        'user management items
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Users](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[id] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[username] [varchar](50) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[password] [varchar](100) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[isadmin] [bit] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[displayname] [varchar](100) NULL," & vbCrLf
        ' Clustered primary key on id. Users and Roles (step 62) are the only tables these steps
        ' give a primary key.
        sqlstatement = sqlstatement & " CONSTRAINT [PK_Users] PRIMARY KEY CLUSTERED " & vbCrLf
        sqlstatement = sqlstatement & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[id] ASC" & vbCrLf
        sqlstatement = sqlstatement & ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 5
        ' The default applies only to inserts that omit isadmin; the column stays NOT NULL.
        ExecuteSQL(con, "ALTER TABLE [dbo].[Users] ADD  CONSTRAINT [DF_Users_isadmin]  DEFAULT ('0') FOR [isadmin]")
      Case 6
        'set up the admin user
        sqlstatement = ""
        ' IDENTITY_INSERT must be on to give the id column an explicit value, and only one table
        ' per session may have it on, so the same batch turns it off again. The row is marked
        ' isadmin=1, which steps 87 and 88 use to grant admin users the new permission flags.
        sqlstatement = sqlstatement & "SET IDENTITY_INSERT Users ON" & vbCrLf
        sqlstatement = sqlstatement & "INSERT INTO [dbo].[Users]" & vbCrLf
        sqlstatement = sqlstatement & "  ([id], [username] ,[password] ,[isadmin] ,[displayname])" & vbCrLf
        sqlstatement = sqlstatement & "  VALUES " & vbCrLf
        sqlstatement = sqlstatement & "  (1, 'admin', 'l4NMJbCPMUNjLv2JUEchOQ==', 1, 'Administrator')" & vbCrLf
        sqlstatement = sqlstatement & "SET IDENTITY_INSERT Users OFF" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 7
        'dashboard items
        sqlstatement = ""
        ' Dashboard gains more columns in steps 18, 25 and 65 to 72, and the views built in steps
        ' 27, 30 and 73 read from it.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Dashboard](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardName] [nchar](200) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardDescription] [nchar](400) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardYouTube] [nchar](200) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardFile] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardSQL] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[IsLive] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DefaultDashboard] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[Layout] [image] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 8
        sqlstatement = ""
        ' Link table between Dashboard and Views; the dashboard views of steps 27, 30 and 73 join
        ' through it.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[DashboardRequiredViews](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKViewID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKDashboardID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 9
        sqlstatement = ""
        ' ProductID has no IDENTITY, so each product row supplies its id explicitly, as in steps
        ' 15, 34, 52, 60, 97 and 101.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Product](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductName] [nchar](50) NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 10
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[ProductReportVersion](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[VersionID] [int] NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 11
        sqlstatement = ""
        ' ProductVersionID is referenced as FKProductVersionID by ViewProductVersion, ViewData and
        ' StoredProcData, and VersionString is what the views expose.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[ProductVersions](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductVersionID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[VersionString] [nchar](10) NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 12
        sqlstatement = ""
        ' Report counterpart of Dashboard; steps 19 and 45 later add the same extra columns that
        ' Dashboard received.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Report](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportName] [nchar](200) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportDescription] [nchar](400) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportYouTube] [nchar](200) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportFile] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportSQL] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[IsLive] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DefaultReport] [nchar](10) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[Layout] [image] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 13
        sqlstatement = ""
        ' Connection details; steps 33 and 100 add more sets of server, database, username and
        ' password columns to this table.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Settings](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductName] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQLServer] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQLDatabase] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQLAuthType] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQLUsername] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQLPassword] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FBServerAddress] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FBDatabasePath] [nchar](200) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FBUsername] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FBPassword] [nchar](100) NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 14
        sqlstatement = ""
        ' The SQL column holds view text that step 48 later rewrites through
        ' Encryption.Encrypt_Data.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Views](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ViewID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ViewName] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQL] [text] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 15
        ' Products 0, 1 and 2 are the ProductID values the category rows of step 17 refer to. Step
        ' 54 later removes one duplicate of each if present.
        ExecuteSQL(con, "INSERT INTO Product (ProductID, ProductName) VALUES (0, 'Sybiz Vision')")
        ExecuteSQL(con, "INSERT INTO Product (ProductID, ProductName) VALUES (1, 'Sage Pastel Evolution')")
        ExecuteSQL(con, "INSERT INTO Product (ProductID, ProductName) VALUES (2, 'Ostendo')")
      Case 16
        sqlstatement = ""
        ' CategoryID is an identity, but the seeded rows in steps 17, 35, 47, 53 and 61 supply
        ' their ids explicitly.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[Category](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[CategoryID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[CategoryName] [nchar](100) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 17
        ' Each ExecuteSQL call is a separate batch, but IDENTITY_INSERT stays set for the
        ' connection's session, so it covers the inserts below until the OFF statement. It must be
        ' switched off before any other table can have it on in this session.
        ExecuteSQL(con, "SET IDENTITY_INSERT Category ON")
        ' Ids 1 to 5 belong to product 0, 6 to 12 to product 1, and 13 to 20 to product 2. Later
        ' seed steps continue the numbering from 21.
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (1, 'General Ledger', 0)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (2, 'Sales', 0)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (3, 'Purchasing', 0)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (4, 'Inventory', 0)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (5, 'Assembly', 0)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (6, 'General Ledger', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (7, 'Sales', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (8, 'Purchasing', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (9, 'Inventory', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (10, 'Job Costing', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (11, 'BOM', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (12, 'Incidents', 1)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (13, 'Sales', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (14, 'Purchasing', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (15, 'Inventory', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (16, 'Job Costing', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (17, 'Assembly', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (18, 'Service', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (19, 'Labour', 2)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (20, 'CRM', 2)")
        ExecuteSQL(con, "SET IDENTITY_INSERT Category OFF")
      Case 18
        sqlstatement = ""
        ' This CategoryID is what the dashboard views' LEFT JOIN to Category uses.
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Dashboard ADD" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "CategoryID int NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 19
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Report ADD" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "CategoryID int NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 20
        sqlstatement = ""
        ' Sets the same value step 3 inserted, so on a database built by CreateDB this changes
        ' nothing. Where the row holds another value, it is replaced.
        sqlstatement = sqlstatement & "UPDATE System SET value='SNAPSHOT' WHERE name='DBTYPENAME'" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 21
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Views ADD" & vbCrLf
        ' Adding a NOT NULL column with a named DEFAULT lets SQL Server fill existing rows with 0,
        ' which a plain NOT NULL column could not do on a non-empty table.
        sqlstatement = sqlstatement & vbTab & "isCommon bit NOT NULL CONSTRAINT DF_Views_isCommon DEFAULT 0" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      ' Step 22 runs no statements; only its version number is recorded.
      Case 22
      Case 23
        sqlstatement = ""
        ' Licence is reshaped by steps 55 to 59: columns are added, the Licence column is renamed
        ' to License, and ID is replaced by an identity.
        sqlstatement = sqlstatement & "CREATE TABLE dbo.Licence" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ID int NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "Licence varchar(MAX) NULL" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")  ON [PRIMARY]" & vbCrLf
        sqlstatement = sqlstatement & vbTab & " TEXTIMAGE_ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 24
        sqlstatement = ""
        sqlstatement = sqlstatement & "INSERT INTO dbo.Licence VALUES (100, '')" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 25
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Dashboard ADD" & vbCrLf
        ' Same default-backed NOT NULL pattern as step 21; CustomerID stays nullable.
        sqlstatement = sqlstatement & vbTab & "isCustom bit NOT NULL CONSTRAINT DF_Dashboard_isCustom DEFAULT 0" & vbCrLf
        ExecuteSQL(con, sqlstatement)
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Dashboard ADD" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "CustomerID int NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 26
        ' The existence check lets this step pass on a database that already has the table. The
        ' sysobjects type 'U' filter limits the match to user tables.
        sqlstatement = "IF NOT EXISTS(SELECT Name FROM sysobjects WHERE type='U' AND Name='ViewProductVersion') "
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[ViewProductVersion](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKViewID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKProductVersionID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        sqlstatement = sqlstatement & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 27
        sqlstatement = ""
        ' The inner joins drop any dashboard that has no required view, no view product version or
        ' no version row. A dashboard whose views map to two versions appears twice, once per
        ' VersionString. Step 30 replaces this definition.
        sqlstatement = sqlstatement & "CREATE VIEW [dbo].[vDashboardsWithVersion] AS" & vbCrLf
        sqlstatement = sqlstatement & "  SELECT D.*, Category.CategoryName, PV.VersionString  FROM Dashboard D" & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN DashboardRequiredViews DRV ON DRV.FKDashboardID=D.DashboardID" & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN Views V ON DRV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN ViewProductVersion VPV ON VPV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID" & vbCrLf
        sqlstatement = sqlstatement & "  LEFT JOIN Category ON Category.CategoryID=D.CategoryID" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 28
        sqlstatement = ""
        ' Lists each view once per linked product version; views with no ViewProductVersion row do
        ' not appear.
        sqlstatement = sqlstatement & "  CREATE VIEW [dbo].[vViews] AS " & vbCrLf
        sqlstatement = sqlstatement & "  SELECT V.*, PV.VersionString FROM Views V " & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN ViewProductVersion VPV ON VPV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 29
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[ReportRequiredViews](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKViewID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKReportID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 30
        ' Drop then create replaces step 27's definition; step 73 later uses ALTER VIEW for the
        ' next change instead.
        ExecuteSQL(con, "DROP VIEW [dbo].[vDashboardsWithVersion]")
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE VIEW [dbo].[vDashboardsWithVersion] AS" & vbCrLf
        ' The outer query takes the category and version from the derived table DL and every other
        ' column from Dashboard, joined back on DashboardID.
        sqlstatement = sqlstatement & "  SELECT DL.DashboardID, D.DashboardName, D.DashboardDescription, D.DashboardYouTube, D.DashboardFile, D.DashboardSQL, D.IsLive, D.DefaultDashboard, D.Layout, D.ProductID, DL.CategoryID, D.isCustom, D.CustomerID, DL.CategoryName, DL.VersionString " & vbCrLf
        sqlstatement = sqlstatement & "  FROM (" & vbCrLf
        ' The LEFT JOINs keep dashboards with no required views, giving one row with VersionString
        ' NULL, and DISTINCT folds rows that repeat the same category and version. Example: a
        ' dashboard needing three views, two mapped to version A and one to version B, yields
        ' exactly two rows, A and B.
        sqlstatement = sqlstatement & "    SELECT DISTINCT D.DashboardID, Category.CategoryID, Category.CategoryName, PV.VersionString  FROM Dashboard D" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN DashboardRequiredViews DRV ON DRV.FKDashboardID=D.DashboardID" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN Views V ON DRV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN ViewProductVersion VPV ON VPV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "   LEFT JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "   LEFT JOIN Category ON Category.CategoryID=D.CategoryID" & vbCrLf
        sqlstatement = sqlstatement & "  ) DL " & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN Dashboard D on D.DashboardID=DL.DashboardID" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 31
        sqlstatement = ""
        ' Permission rows per dashboard and user; step 62 adds a nullable roleid column.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[DashboardPermissions](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardPermissionID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKDashboardID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[UserID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[Allowed] [bit] NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)

        ' Defaults Allowed to 0 when an insert omits it; the column itself remains NOT NULL.
        sqlstatement = "ALTER TABLE [dbo].[DashboardPermissions] ADD  CONSTRAINT [DF_DashboardPermissions_Allowed]  DEFAULT ((0)) FOR [Allowed]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 32
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[ReportPermissions](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ReportPermissionID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKReportID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[UserID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[Allowed] [bit] NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)

        sqlstatement = "ALTER TABLE [dbo].[ReportPermissions] ADD  CONSTRAINT [DF_ReportPermissions_Allowed]  DEFAULT ((0)) FOR [Allowed]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 33
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE [dbo].[Settings] ADD" & vbCrLf
        ' Second set of connection columns, placed beside those from step 13.
        sqlstatement = sqlstatement & vbTab & "[PSQLServer] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PSQLDatabase] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PSQLUsername] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PSQLPassword] [nchar](100) NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 34
        ' ProductID 3 is the product the category rows of step 35 (ids 21 to 25) refer to.
        ExecuteSQL(con, "INSERT INTO Product (ProductID, ProductName) VALUES (3, 'Sage Pastel Partner')")
      Case 35
        ExecuteSQL(con, "SET IDENTITY_INSERT Category ON")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (21, 'General Ledger', 3)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (22, 'Sales', 3)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (23, 'Purchasing', 3)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (24, 'Inventory', 3)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (25, 'BOM', 3)")
        ExecuteSQL(con, "SET IDENTITY_INSERT Category OFF")
      Case 36
        sqlstatement = ""
        ' No key or identity here; a favourite is just a user and dashboard pair, and nothing in
        ' this step prevents repeated pairs.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[DashboardFavorites](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKUserID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKDashboardID] [int] NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      ' Steps 37 to 41 make no schema change but still advance DBVER, because UpdateDB records the
      ' version after the Select.
      Case 37
      Case 38
      Case 39
      Case 40
      Case 41
      Case 42
        sqlstatement = ""
        ' Connection definitions attached to a dashboard through FKDashboardID.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[CustomConnections]" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ID int NOT NULL IDENTITY (1, 1)," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "FKDashboardID int NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ConnectionName varchar(100) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ConnectionString varchar(1024) NULL" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 43
        sqlstatement = ""
        ' Per-user name and value pairs keyed by FKUserID.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[CustomParameters]" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ID int NOT NULL IDENTITY (1, 1)," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "FKUserID int NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ParameterName varchar(255) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ParameterValue varchar(255) NULL" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 44
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[ReportFavorites](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKUserID] [int] NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKReportID] [int] NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 45
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Report ADD" & vbCrLf
        ' Gives Report the same isCustom and CustomerID columns that step 25 gave Dashboard; the
        ' report view of step 46 selects them.
        sqlstatement = sqlstatement & vbTab & "isCustom bit NOT NULL CONSTRAINT DF_Report_isCustom DEFAULT 0" & vbCrLf
        ExecuteSQL(con, sqlstatement)
        sqlstatement = ""
        sqlstatement = sqlstatement & "ALTER TABLE dbo.Report ADD" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "CustomerID int NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 46
        sqlstatement = ""
        ' Report counterpart of the step 30 dashboard view, built from ReportRequiredViews (step
        ' 29). The same LEFT JOIN and DISTINCT rules apply, so a report with no required views
        ' still appears once, with VersionString NULL.
        sqlstatement = sqlstatement & "CREATE VIEW [dbo].[vReportsWithVersion] AS" & vbCrLf
        sqlstatement = sqlstatement & "  SELECT RL.ReportID, R.ReportName, R.ReportDescription, R.ReportYouTube, R.ReportFile, R.ReportSQL, R.IsLive, R.DefaultReport, R.Layout, R.ProductID, RL.CategoryID, R.isCustom, R.CustomerID, RL.CategoryName, RL.VersionString " & vbCrLf
        sqlstatement = sqlstatement & "  FROM (" & vbCrLf
        sqlstatement = sqlstatement & "    SELECT DISTINCT R.ReportID, Category.CategoryID, Category.CategoryName, PV.VersionString  FROM Report R" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN ReportRequiredViews RRV ON RRV.FKReportID=R.ReportID" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN Views V ON RRV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN ViewProductVersion VPV ON VPV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "   LEFT JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "   LEFT JOIN Category ON Category.CategoryID=R.CategoryID" & vbCrLf
        sqlstatement = sqlstatement & "  ) RL " & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN Report R on R.ReportID=RL.ReportID" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 47
        ExecuteSQL(con, "SET IDENTITY_INSERT Category ON")
        ' The IF NOT EXISTS guard skips the insert when id 26 is already present, so the step
        ' passes on a database that already has that category.
        ExecuteSQL(con, "IF NOT EXISTS(SELECT * FROM Category WHERE CategoryID=26) INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (26, 'Job Costing', 0)")
        ExecuteSQL(con, "SET IDENTITY_INSERT Category OFF")
      Case 48
        'encrypt the SQL of every view

        Dim dt As New DataTable
        ' The select carries trnDBUpgrade like every other command on this connection.
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "SELECT ViewID, SQL FROM Views"
        cmd.Transaction = trnDBUpgrade
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = cmd
        ' Fill reads all rows and closes its reader before the loop. That lets the UPDATE commands
        ' below run on the same connection, which SqlClient refuses while a reader is open unless
        ' multiple active result sets are enabled.
        da.Fill(dt)

        ' Each row is rewritten separately, so an empty Views table means no updates. A failed
        ' UPDATE makes ExecuteSQL return False, and the loop moves on to the next row.
        For Each row As DataRow In dt.Rows
          Dim param1 As New SqlClient.SqlParameter
          param1.ParameterName = "Param1"
          param1.DbType = DbType.Double
          param1.Value = CInt(row.Item("ViewID"))

          Dim param2 As New SqlClient.SqlParameter
          param2.ParameterName = "Param2"
          param2.DbType = DbType.String
          ' Unlike steps 49 and 50, rows are not filtered for NULL here; every row's SQL value
          ' passes through ToString before Encryption.Encrypt_Data.
          param2.Value = Encryption.Encrypt_Data(row.Item("SQL").ToString)

          ' ViewID from the row selects the single view to overwrite.
          ExecuteSQL(con, "UPDATE Views SET SQL=@Param2 WHERE ViewID=@Param1", param1, param2)

          param1 = Nothing
          param2 = Nothing
        Next
        ' Releases the table, adapter and command before the step ends; the connection itself
        ' stays open for later steps.
        dt.Clear()
        dt.Dispose()
        dt = Nothing
        da.Dispose()
        da = Nothing
        cmd.Dispose()
        cmd = Nothing
      Case 49
        'encrypt the layout of every dashboard

        Dim dt As New DataTable

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        ' Layout is an image column, so non-null values arrive as Byte arrays.
        cmd.CommandText = "SELECT DashboardID, Layout FROM Dashboard"
        cmd.Transaction = trnDBUpgrade
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = cmd
        da.Fill(dt)

        For Each row As DataRow In dt.Rows
          ' DataRow column lookup ignores case by default, so 'layout' finds the Layout column.
          ' Rows with a NULL layout are left untouched and produce no UPDATE.
          If Not IsDBNull(row("layout")) Then
            Dim param1 As New SqlClient.SqlParameter
            param1.ParameterName = "Param1"
            param1.DbType = DbType.Double
            param1.Value = CInt(row.Item("DashboardID"))

            Dim param2 As New SqlClient.SqlParameter
            param2.ParameterName = "Param2"
            param2.DbType = DbType.Binary
            ' The cast passes the raw bytes to Encryption.Encrypt_Data, and param2 is typed Binary
            ' to match the image column.
            param2.Value = Encryption.Encrypt_Data(CType(row.Item("Layout"), Byte()))

            ExecuteSQL(con, "UPDATE Dashboard SET Layout=@Param2 WHERE DashboardID=@Param1", param1, param2)

            param1 = Nothing
            param2 = Nothing
          End If
        Next
        dt.Clear()
        dt.Dispose()
        dt = Nothing
        da.Dispose()
        da = Nothing
        cmd.Dispose()
        cmd = Nothing
      Case 50
        'encrypt the layout of every report

        Dim dt As New DataTable

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        ' Same flow as step 49, applied to Report.Layout and keyed by ReportID.
        cmd.CommandText = "SELECT ReportID, Layout FROM Report"
        cmd.Transaction = trnDBUpgrade
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = cmd
        da.Fill(dt)

        For Each row As DataRow In dt.Rows
          If Not IsDBNull(row("layout")) Then
            Dim param1 As New SqlClient.SqlParameter
            param1.ParameterName = "Param1"
            param1.DbType = DbType.Double
            param1.Value = CInt(row.Item("ReportID"))

            Dim param2 As New SqlClient.SqlParameter
            param2.ParameterName = "Param2"
            param2.DbType = DbType.Binary
            param2.Value = Encryption.Encrypt_Data(CType(row.Item("Layout"), Byte()))

            ExecuteSQL(con, "UPDATE Report SET Layout=@Param2 WHERE ReportID=@Param1", param1, param2)

            param1 = Nothing
            param2 = Nothing
          End If
        Next
        dt.Clear()
        dt.Dispose()
        dt = Nothing
        da.Dispose()
        da = Nothing
        cmd.Dispose()
        cmd = Nothing
      Case 51
        'create the login log table
        sqlstatement = ""
        ' One row per login. LoginLogID numbers rows automatically, and LoginTime is filled by the
        ' default added below when an insert omits it.
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[LoginLog]" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "LoginLogID int NOT NULL IDENTITY (1, 1)," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "AppUsername varchar(50) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "WindowsUsername varchar(50) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ComputerName varchar(50) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "AppVersion varchar(20) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "WindowsVersion varchar(20) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "WindowsVersionString varchar(100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "AppType varchar(20) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "LoginTime smalldatetime NULL" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")  ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)

        'set the default login time of login log as current time
        sqlstatement = "ALTER TABLE [dbo].[LoginLog] ADD " & _
                       "CONSTRAINT [DF_LoginLog_LoginTime] DEFAULT getdate() FOR [LoginTime]" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 52
        ' Guarded inserts, so ids 4 and 5 are added only when missing. Category rows 27 to 32 in
        ' step 53 refer to product 5.
        ExecuteSQL(con, "IF NOT EXISTS(SELECT * FROM Product WHERE ProductID=4) INSERT INTO Product (ProductID, ProductName) VALUES (4, 'Sybiz Visipay')")
        ExecuteSQL(con, "IF NOT EXISTS(SELECT * FROM Product WHERE ProductID=5) INSERT INTO Product (ProductID, ProductName) VALUES (5, 'Advanced Business Manager')")
      Case 53
        ExecuteSQL(con, "SET IDENTITY_INSERT Category ON")
        ' Unguarded inserts continuing the explicit numbering from 26; ids 27 to 32 all point at
        ' product 5.
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (27, 'General Ledger', 5)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (28, 'Sales', 5)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (29, 'Purchasing', 5)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (30, 'Inventory', 5)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (31, 'Job Costing', 5)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (32, 'Incidents', 5)")
        ExecuteSQL(con, "SET IDENTITY_INSERT Category OFF")
      Case 54
        'remove duplicate products
        ExecuteSQL(con, "DELETE TOP (1) FROM Product WHERE ProductID=0 and (SELECT COUNT(*) FROM Product WHERE ProductID=0) > 1")
        ExecuteSQL(con, "DELETE TOP (1) FROM Product WHERE ProductID=1 and (SELECT COUNT(*) FROM Product WHERE ProductID=1) > 1")
        ExecuteSQL(con, "DELETE TOP (1) FROM Product WHERE ProductID=2 and (SELECT COUNT(*) FROM Product WHERE ProductID=2) > 1")
      Case 55
        sqlstatement = ""
        ' Each column is added in its own batch, so one failing ALTER doesn't prevent the others.
        ExecuteSQL(con, "ALTER TABLE Licence ADD ProductName VARCHAR(100) NULL")
        ExecuteSQL(con, "ALTER TABLE Licence ADD CustomerName VARCHAR(100) NULL")
        ExecuteSQL(con, "ALTER TABLE Licence ADD SerialNumber VARCHAR(100) NULL")
        ExecuteSQL(con, "ALTER TABLE Licence ADD LastCheck VARCHAR(MAX) NULL")
      Case 56

        ' No WHERE clause, so every licence row gets the same ProductName.
        ExecuteSQL(con, "UPDATE Licence SET ProductName='Snapshot'")
      Case 57

        ' sp_rename takes 'table.column' as its first argument and the new name second. The
        ' 'COLUMN' type makes it rename the column rather than the table.
        ExecuteSQL(con, "SP_RENAME 'licence.Licence', 'License', 'COLUMN'")
      Case 58

        ' The plain int ID from step 23 is dropped so that step 59 can add a column of the same
        ' name as an identity.
        ExecuteSQL(con, "ALTER TABLE licence DROP COLUMN ID")
      Case 59

        ' Adding an identity column gives existing rows generated values; a table holding only the
        ' step 24 row gives it ID 1 instead of 100.
        ExecuteSQL(con, "ALTER TABLE licence ADD [ID] [int] IDENTITY(1,1) NOT NULL")
      Case 60

        ' ProductID 6 is referenced by category ids 33 to 37 in step 61.
        ExecuteSQL(con, "INSERT INTO Product (ProductID, ProductName) VALUES (6, 'Sage 300 ERP / Accpac')")
      Case 61

        ExecuteSQL(con, "SET IDENTITY_INSERT Category ON")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (33, 'General Ledger', 6)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (34, 'Inventory', 6)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (35, 'Job Costing', 6)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (36, 'Purchasing', 6)")
        ExecuteSQL(con, "INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (37, 'Sales', 6)")
        ExecuteSQL(con, "SET IDENTITY_INSERT Category OFF")
      Case 62

        'role management code
        sqlstatement = "IF not (EXISTS (SELECT * " & vbCrLf &
                       " FROM INFORMATION_SCHEMA.TABLES " & vbCrLf &
                       " WHERE TABLE_SCHEMA = 'dbo' " & vbCrLf &
                       " AND  TABLE_NAME = 'Roles'))" & vbCrLf &
                       "BEGIN" & vbCrLf &
                       "CREATE TABLE dbo.Roles" & vbCrLf &
                       vbTab & "(" & vbCrLf &
                       vbTab & "id int NOT NULL IDENTITY (1, 1)," & vbCrLf &
                       vbTab & "rolename nvarchar(100) NULL," & vbCrLf &
                       vbTab & "isadmin bit NOT NULL" & vbCrLf &
                       vbTab & ")  ON [PRIMARY]" & vbCrLf &
                       "END" & vbCrLf & vbCrLf &
                       "IF (EXISTS (SELECT * " & vbCrLf &
                       vbTab & vbTab & vbTab & vbTab & vbTab & "FROM INFORMATION_SCHEMA.TABLES " & vbCrLf &
                       vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE TABLE_SCHEMA = 'dbo' " & vbCrLf &
                       vbTab & vbTab & vbTab & vbTab & vbTab & "AND  TABLE_NAME = 'Roles'))" & vbCrLf &
                       "BEGIN" & vbCrLf &
                       "ALTER TABLE dbo.Roles ADD CONSTRAINT" & vbCrLf &
                       vbTab & "DF_Roles_isadmin DEFAULT 0 FOR isadmin" & vbCrLf &
                       "END" & vbCrLf & vbCrLf &
                       "IF (EXISTS (SELECT * " & vbCrLf &
                       vbTab & vbTab & vbTab & vbTab & vbTab & "FROM INFORMATION_SCHEMA.TABLES " & vbCrLf &
                       vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE TABLE_SCHEMA = 'dbo' " & vbCrLf &
                       vbTab & vbTab & vbTab & vbTab & vbTab & "AND  TABLE_NAME = 'Roles'))" & vbCrLf &
                       "BEGIN" & vbTab & vbCrLf &
                       "ALTER TABLE dbo.Roles ADD CONSTRAINT" & vbCrLf &
                       vbTab & "PK_Roles PRIMARY KEY CLUSTERED " & vbCrLf &
                       vbTab & "(" & vbCrLf &
                       vbTab & "id" & vbCrLf &
                       vbTab & ") WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" & vbCrLf &
                       "END"
        ' The script's first block creates Roles only when absent. The next two blocks, each run
        ' only when Roles exists, add the isadmin default and the clustered primary key on id.
        ExecuteSQL(con, sqlstatement)

        ' Nullable link from each user to a Roles row; existing users get NULL.
        sqlstatement = "ALTER TABLE dbo.Users ADD roleid Int NULL"
        ExecuteSQL(con, sqlstatement)

        ' Permissions can now target a role as well as a user; UserID stays NOT NULL.
        sqlstatement = "ALTER TABLE dbo.DashboardPermissions ADD roleid int NULL"
        ExecuteSQL(con, sqlstatement)
      Case 63
        sqlstatement = ""
        sqlstatement = sqlstatement & "CREATE TABLE dbo.Customers" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "CustomerID int NOT NULL IDENTITY (1, 1)," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "CustomerName varchar(100) NOT NULL" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")  ON [PRIMARY]" & vbCrLf
        ' CustomerID numbers customers automatically; steps 92 and 93 add serial number and server
        ' columns.
        ExecuteSQL(con, sqlstatement)
      Case 64
      Case 65
        sqlstatement = ""
        ' Checking sys.columns first means each of steps 65 to 72 adds its column only if it is
        ' missing, so these steps pass on a Dashboard that already has them.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='UniqueID') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD UniqueID VARCHAR(36)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 66
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='CreatedTimestamp') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD CreatedTimestamp VARBINARY(30)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 67
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='ModifiedTimestamp') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD ModifiedTimestamp VARBINARY(30)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 68
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='CreatedByUser') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD CreatedByUser VARCHAR(50)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 69
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='ModifiedByUser') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD ModifiedByUser VARCHAR(50)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 70
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='CreatedByCustomer') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD CreatedByCustomer INT" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 71
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='ModifiedByCustomer') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD ModifiedByCustomer INT" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 72
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Dashboard]') AND name='Migrate') "
        sqlstatement = sqlstatement & "ALTER TABLE Dashboard ADD Migrate BIT" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 73
        sqlstatement = ""
        ' ALTER VIEW keeps the step 30 logic and adds UniqueID, Migrate and ModifiedTimestamp to
        ' the output. Those columns must already exist, so this step depends on steps 65, 67 and
        ' 72.
        sqlstatement = sqlstatement & "ALTER VIEW vDashboardsWithVersion AS" & vbCrLf
        sqlstatement = sqlstatement & "  SELECT DL.DashboardID, D.DashboardName, D.DashboardDescription, D.DashboardYouTube, D.DashboardFile, D.DashboardSQL, D.IsLive, D.DefaultDashboard, D.Layout, D.ProductID, DL.CategoryID, D.isCustom, D.CustomerID, D.UniqueID, D.Migrate, D.ModifiedTimestamp, DL.CategoryName, DL.VersionString " & vbCrLf
        sqlstatement = sqlstatement & "  FROM (" & vbCrLf
        sqlstatement = sqlstatement & "    SELECT DISTINCT D.DashboardID, Category.CategoryID, Category.CategoryName, PV.VersionString  FROM Dashboard D" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN DashboardRequiredViews DRV ON DRV.FKDashboardID=D.DashboardID" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN Views V ON DRV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & "    LEFT JOIN ViewProductVersion VPV ON VPV.FKViewID=V.ViewID" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "   LEFT JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "   LEFT JOIN Category ON Category.CategoryID=D.CategoryID" & vbCrLf
        sqlstatement = sqlstatement & "  ) DL " & vbCrLf
        sqlstatement = sqlstatement & "  INNER JOIN Dashboard D on D.DashboardID=DL.DashboardID" & vbCrLf
        sqlstatement = sqlstatement & "" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 74 ' Set Migrate to 0 for all custom dashboards
        sqlstatement = ""
        ' Custom dashboards are set to 0 here; step 85 then sets 0 on any remaining NULLs, so
        ' after both steps every dashboard has a value.
        sqlstatement = sqlstatement & "UPDATE Dashboard SET Migrate=0 WHERE IsCustom=1" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 75
        sqlstatement = ""
        ' Steps 75 to 84 give Views the same tracking columns as Dashboard, each guarded the same
        ' way.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='UniqueID') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD UniqueID VARCHAR(36)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 76
        sqlstatement = ""
        ' The guard names IsCustom while the column is added as isCustom. On a database created by
        ' CreateDB, the case-insensitive collation lets the check match either spelling.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='IsCustom') "
        sqlstatement = sqlstatement & " ALTER TABLE Views ADD isCustom bit NOT NULL CONSTRAINT DF_Views_isCustom DEFAULT 0"
        ExecuteSQL(con, sqlstatement)
      Case 77
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='CustomerID') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD CustomerID INTEGER" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 78
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='CreatedTimestamp') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD CreatedTimestamp VARBINARY(30)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 79
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='ModifiedTimestamp') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD ModifiedTimestamp VARBINARY(30)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 80
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='CreatedByUser') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD CreatedByUser VARCHAR(50)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 81
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='ModifiedByUser') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD ModifiedByUser VARCHAR(50)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 82
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='CreatedByCustomer') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD CreatedByCustomer INT" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 83
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='ModifiedByCustomer') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD ModifiedByCustomer INT" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 84
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Views]') AND name='Migrate') "
        sqlstatement = sqlstatement & "ALTER TABLE Views ADD Migrate BIT" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 85
        sqlstatement = "UPDATE Dashboard SET Migrate=0 WHERE Migrate IS NULL"
        ExecuteSQL(con, sqlstatement)
      Case 86
        sqlstatement = ""
        ' The sys.tables check makes the create conditional. ViewData holds SQL text per view
        ' (FKViewID) and per product version (FKProductVersionID).
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.tables WHERE object_id=OBJECT_ID('[dbo].[ViewData]')) "
        sqlstatement = sqlstatement & "CREATE TABLE dbo.ViewData" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "ViewDataID int NOT NULL IDENTITY (1, 1)," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "FKViewID INT NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQL] TEXT," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "FKProductVersionID INT" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 87
        'ADDING DASHBOARDCREATOR, DASHBOARDEDITOR, AND DASHBOARDDELETOR PERMISSIONS
        sqlstatement = "ALTER TABLE Users ADD isDashCreator BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Users_isDashCreator DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        sqlstatement = "ALTER TABLE Users ADD isDashEditor BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Users_isDashEditor DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        sqlstatement = "ALTER TABLE Users ADD isDashDeletor BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Users_isDashDeletor DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        ' Roles must exist from step 62 for these three ALTERs to succeed.
        sqlstatement = "ALTER TABLE Roles ADD isDashCreator BIT NOT NULL "
        sqlstatement = sqlstatement & " CONSTRAINT DF_Roles_isDashCreator DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        sqlstatement = "ALTER TABLE Roles ADD isDashEditor BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Roles_isDashEditor DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        sqlstatement = "ALTER TABLE Roles ADD isDashDeletor BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Roles_isDashDeletor DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        ' Only rows with isadmin=1 get all three permissions, which includes the admin row from
        ' step 6.
        sqlstatement = "UPDATE Users SET isDashCreator=1, isDashEditor=1, isDashDeletor=1 WHERE isadmin=1"
        ExecuteSQL(con, sqlstatement)
      Case 88
        'ADDING DashboardMigrator
        sqlstatement = "ALTER TABLE Users ADD isDashMigrator BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Users_isDashMigrator DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        sqlstatement = "ALTER TABLE Roles ADD isDashMigrator BIT NOT NULL"
        sqlstatement = sqlstatement & " CONSTRAINT DF_Roles_isDashMigrator DEFAULT 0"
        ExecuteSQL(con, sqlstatement)

        ' Same rule as step 87: only admins get the migrator flag.
        sqlstatement = "UPDATE Users SET isDashMigrator=1 WHERE isadmin=1"
        ExecuteSQL(con, sqlstatement)
      Case 89
        sqlstatement = ""
        ' Created with every column Views acquired across steps 14, 21 and 75 to 84, so no
        ' follow-up ALTER steps are needed.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.tables WHERE object_id=OBJECT_ID('[dbo].[StoredProcs]')) "
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[StoredProcs](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[StoredProcID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[StoredProcName] [nchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ProductID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQL] [text] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[isCommon] [bit] NOT NULL CONSTRAINT [DF_StoredProcs_isCommon]  DEFAULT ((0))," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[UniqueID] [varchar](36) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[isCustom] [bit] NOT NULL CONSTRAINT [DF_StoredProcs_isCustom]  DEFAULT ((0))," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[CustomerID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[CreatedTimestamp] [varbinary](30) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ModifiedTimestamp] [varbinary](30) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[CreatedByUser] [varchar](50) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ModifiedByUser] [varchar](50) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[CreatedByCustomer] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ModifiedByCustomer] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[Migrate] [bit] NULL" & vbCrLf
        sqlstatement = sqlstatement & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 90
        sqlstatement = ""
        ' Counterpart of ViewData for stored procedures, keyed by FKStoredProcID.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.tables WHERE object_id=OBJECT_ID('[dbo].[StoredProcData]')) " & vbCrLf
        sqlstatement = sqlstatement & "CREATE TABLE dbo.StoredProcData" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "StoredProcDataID int NOT NULL IDENTITY (1, 1)," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "FKStoredProcID INT NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[SQL] TEXT," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "FKProductVersionID INT" & vbCrLf
        sqlstatement = sqlstatement & vbTab & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 91
        sqlstatement = ""
        ' Counterpart of DashboardRequiredViews, linking dashboards to stored procedures.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.tables WHERE object_id=OBJECT_ID('[dbo].[DashboardRequiredStoredProcs]')) " & vbCrLf
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[DashboardRequiredStoredProcs](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKStoredProcID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKDashboardID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 92
        sqlstatement = ""
        ' Guarded column add, using the same sys.columns check as steps 65 to 84.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Customers]') AND name='SerialNumber') "
        sqlstatement = sqlstatement & "ALTER TABLE Customers ADD SerialNumber VARCHAR(100)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 93
        sqlstatement = ""
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id=OBJECT_ID('[dbo].[Customers]') AND name='ServerAndInstanceName') "
        sqlstatement = sqlstatement & "ALTER TABLE Customers ADD ServerAndInstanceName VARCHAR(100)" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 94
        sqlstatement = ""
        ' Same NULL-to-0 normalisation that step 85 did for Dashboard, applied here to Views and
        ' in step 95 to StoredProcs.
        sqlstatement = sqlstatement & "UPDATE Views SET Migrate=0 WHERE Migrate IS NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 95
        sqlstatement = ""
        sqlstatement = sqlstatement & "UPDATE StoredProcs SET Migrate=0 WHERE Migrate IS NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 96
        sqlstatement = ""
        ' Only changes an existing FORCEUPDATENEXTSTARTUP row. None is inserted here, so where the
        ' row is absent the statement affects nothing.
        sqlstatement = sqlstatement & "UPDATE [system] SET value='1' WHERE name='FORCEUPDATENEXTSTARTUP'" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 97
        ' Guarded so products 7 and 8 are added only when missing.
        ExecuteSQL(con, "IF NOT EXISTS(SELECT * FROM Product WHERE ProductID=7) INSERT INTO Product (ProductID, ProductName) VALUES (7, 'EXO')")
        ExecuteSQL(con, "IF NOT EXISTS(SELECT * FROM Product WHERE ProductID=8) INSERT INTO Product (ProductID, ProductName) VALUES (8, 'SAP B1')")

      Case 98
        sqlstatement = ""
        ' Per-user default dashboard link, created only if the table is absent.
        sqlstatement = sqlstatement & "IF NOT EXISTS (SELECT * FROM sys.tables WHERE object_id=OBJECT_ID('[dbo].[DefaultDashboard]')) "
        sqlstatement = sqlstatement & "CREATE TABLE dbo.DefaultDashboard(" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DefaultId] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[UserId_Fk] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[DashboardId_Fk] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ")" & vbCrLf
        ExecuteSQL(con, sqlstatement)

      ' Step 99 runs no statements, but its number is still written to DBVER.
      Case 99

      Case 100
        sqlstatement = ""
        ' Unlike the guarded steps, this ALTER has no existence check on the columns it adds.
        sqlstatement = sqlstatement & "ALTER TABLE [dbo].[Settings] ADD" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PostgresServer] [varchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PostgresDatabase] [varchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PostgresUsername] [varchar](100) NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[PostgresPassword] [varchar](100) NULL" & vbCrLf
        ExecuteSQL(con, sqlstatement)
      Case 101
        ' ProductID 9 is guarded the same way as the inserts in steps 52 and 97.
        ExecuteSQL(con, "IF NOT EXISTS(SELECT * FROM Product WHERE ProductID=9) INSERT INTO Product (ProductID, ProductName) VALUES (9, 'Odoo')")
      Case 102
        ' frmStoredProcs reads the compatible versions of a stored procedure from this table, the
        ' counterpart of ViewProductVersion (step 26).
        sqlstatement = "IF NOT EXISTS(SELECT Name FROM sysobjects WHERE type='U' AND Name='StoredProcProductVersion') "
        sqlstatement = sqlstatement & "CREATE TABLE [dbo].[StoredProcProductVersion](" & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKStoredProcID] [int] NULL," & vbCrLf
        sqlstatement = sqlstatement & vbTab & "[FKProductVersionID] [int] NULL" & vbCrLf
        sqlstatement = sqlstatement & ") ON [PRIMARY]" & vbCrLf
        ExecuteSQL(con, sqlstatement)

    End Select

    'Update the DB version
    UpdateDBVer(con, version)

    ' Returns True whatever the individual statements returned; only exceptions signal failure to
    ' the caller.
    Return True
  End Function

End Module
