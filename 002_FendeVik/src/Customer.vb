' Represents customers from the Customers table and keeps a cached list of them on a shared
' Customers instance. A Customer can be filled from one row by ID, while Customers.GetCustomers
' builds the whole list at once. LoadCustomersList loads that list on first use or on request, and
' GetCustomerByID searches it. A failed lookup returns a placeholder customer instead of Nothing.
Imports System.Data.SqlClient
Imports System.Reflection.Assembly

Public Class Customer
    Dim oDatabase As Database = Database.Instance
    Dim oCustomers As Customers = Customers.Instance

    ''' <summary>
    ''' -1 marks a customer not read from the database; the ID constructor leaves it there for IDs
    ''' of zero or less.
    ''' </summary>
    Private _ID As Integer = -1
    ''' <summary>
    ''' Starts empty so the trimming Name getter works on a customer that was never loaded.
    ''' </summary>
    Private _Name As String = ""
    Private _EmailAddress As String
    Private _ExpiryDate As Date
    Private _isActive As Boolean
    Private _SerialNumber As String
    Private _ServerAndInstanceName As String


    Public Enum CustomerTypes
        EndUser
        Partner
    End Enum

    Public Enum SubscriptionTypes
        Monthly
        Yearly
    End Enum


    Public Property ID As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    Public Property Name As String
        Get
            Return _Name.Trim
        End Get
        Set(value As String)
            _Name = value.Trim
        End Set
    End Property

    ''' <summary>
    ''' Read-only alias of Name, so it returns the same trimmed text.
    ''' </summary>
    Public ReadOnly Property CustomerName As String
        Get
            Return Me.Name
        End Get
    End Property

    Public Property EmailAddress As String
        Get
            Return _EmailAddress
        End Get
        Set(value As String)
            _EmailAddress = value
        End Set
    End Property

    Public Property ExpiryDate As Date
        Get
            Return _ExpiryDate
        End Get
        Set(value As Date)
            _ExpiryDate = value
        End Set
    End Property


    Property isActive As Boolean
        Get
            Return _isActive
        End Get
        Set(value As Boolean)
            _isActive = value
        End Set
    End Property

    Public Property SerialNumber As String
        Get
            Return _SerialNumber
        End Get
        Set(value As String)
            _SerialNumber = value
        End Set
    End Property

    Public Property ServerAndInstanceName As String
        Get
            Return _ServerAndInstanceName
        End Get
        Set(value As String)
            _ServerAndInstanceName = value
        End Set
    End Property


    Public Sub New()

    End Sub

    Public Sub New(ByVal CustomerID As Integer)
        ' IDs of zero or below skip the query and give an empty customer with ID -1.
        If CustomerID > 0 Then GetCustomerFromDB(CustomerID)
    End Sub

    ''' <summary>
    ''' Reads only name, serial number and server/instance name; email, expiry date and active flag
    ''' keep their defaults. With no matching row the object is unchanged.
    ''' </summary>
    Public Sub GetCustomerFromDB(ByVal CustomerID As Integer)
        Dim Customer As DataTable
        Customer = oDatabase.SQLExecuteDataTable("SELECT * FROM Customers WHERE CustomerID=@CustomerID", _
                                                 oDatabase.Parameter("CustomerID", CustomerID))
        For Each dr As DataRow In Customer.Rows
            _ID = CustomerID
            _Name = dr("CustomerName")
            _SerialNumber = dr("SerialNumber")
            _ServerAndInstanceName = dr("ServerAndInstanceName")
        Next
    End Sub

End Class

Public Class Customers
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance

    Private Shared singleInstance As Customers
    Public Shared ReadOnly Property Instance As Customers
        Get
            If singleInstance Is Nothing Then
                singleInstance = New Customers()
            End If
            Return singleInstance
        End Get
    End Property


    Private _CustomerList As List(Of Customer)
    ''' <summary>
    ''' ForceRefresh reloads even when a list is cached; otherwise the query runs only when no list
    ''' exists yet.
    ''' </summary>
    Public ReadOnly Property LoadCustomersList(Optional ByVal ForceRefresh As Boolean = False) As List(Of Customer)
        Get
            If ForceRefresh Then
                GetCustomers()
            End If

            If IsNothing(_CustomerList) Then
                GetCustomers()
            End If

            Return _CustomerList
        End Get
    End Property


    Public Sub GetCustomers()
        Dim dt As DataTable
        Dim sql As String = "select C.* FROM Customers C"
        Dim NewCustomerList As New List(Of Customer)
        dt = oDatabase.SQLExecuteDataTable("SELECT C.* FROM Customers C")

        ' ToString turns null column values into empty strings before they are assigned.
        For Each r As DataRow In dt.Rows
            Dim oCustomer As New Customer
            oCustomer.ID = r.Item("CustomerID")
            oCustomer.Name = r.Item("CustomerName").ToString
            oCustomer.SerialNumber = r.Item("SerialNumber").ToString
            oCustomer.ServerAndInstanceName = r.Item("ServerAndInstanceName").ToString
            NewCustomerList.Add(oCustomer)
        Next
        ' The new list replaces the cached one only after all rows are read.
        _CustomerList = NewCustomerList
    End Sub


    ''' <summary>
    ''' Searches the cached list without refreshing it, so customers added since the last load are
    ''' not found.
    ''' </summary>
    Public ReadOnly Property GetCustomerByID(ByVal CustomerID As Integer) As Customer
        Get
            For Each c As Customer In Me.LoadCustomersList(False)
                If c.ID = CustomerID Then
                    Return c
                End If
            Next

            ' When nothing is found, returns a new Customer with ID -1 and an error text as its
            ' name, so callers get an object rather than Nothing and should check the ID.
            Dim oCustomer As New Customer
            oCustomer.Name = "Error - Customer Not Found!"
            Return oCustomer
        End Get
    End Property

End Class
