' Loads category rows from the Category table into Category objects and keeps them in a list
' cached on one shared Categories instance. LoadCategoriesList queries the database only on its
' first read, and GetCategoryByID scans that cached list. Categories added to the table later are
' seen only after GetCategories is called again.
Imports System.Data
Imports System.Data.SqlClient

Public Class Category
    Private _ID As Integer = -1
    Private _Name As String

    Public Property ID As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    Public Property Name As String
        Get
            ' Trimmed on both read and write, so surrounding spaces never reach callers whichever
            ' path set the value.
            Return _Name.Trim
        End Get
        Set(ByVal value As String)
            _Name = value.Trim
        End Set
    End Property
End Class

Public Class Categories

    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance

    Private Shared singleInstance As Categories
    Public Shared ReadOnly Property Instance As Categories
        Get
            If singleInstance Is Nothing Then
                singleInstance = New Categories()
            End If
            Return singleInstance
        End Get
    End Property


    Private _CategoryList As List(Of Category)
    Public ReadOnly Property LoadCategoriesList As List(Of Category)
        Get
            If IsNothing(_CategoryList) Then
                GetCategories()
            End If

            Return _CategoryList
        End Get
    End Property


    ''' <summary>
    ''' Builds a fresh list and swaps it in only after every row is read, so readers keep the
    ''' previous list until the load completes.
    ''' </summary>
    Public Sub GetCategories()
        Dim oCategoryList As New List(Of Category)
        Dim sql As String = "SELECT * FROM Category"
        Dim dt As DataTable = oDatabase.SQLExecuteDataTable(sql)

        For Each r As DataRow In dt.Rows
            Dim oCategory As New Category
            oCategory.ID = r.Item("CategoryID")
            oCategory.Name = r.Item("CategoryName")
            oCategoryList.Add(oCategory)
        Next

        _CategoryList = oCategoryList
    End Sub


    Public ReadOnly Property GetCategoryByID(ByVal CategoryID As Integer) As Category
        Get
            Dim Cat As Category

            For Each c As Category In Me.LoadCategoriesList
                If c.ID = CategoryID Then
                    Cat = c
                    Exit For
                End If
            Next

            ' Returns Nothing when no cached category has the given ID; if IDs repeat, the first
            ' match in list order wins.
            Return Cat
        End Get
    End Property

End Class
