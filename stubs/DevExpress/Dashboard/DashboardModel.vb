' Stand-in for DevExpress.DashboardCommon: a dashboard (title, parameters, SQL/Excel data sources, grid items)
' kept in the stand-in's own XML layout.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql

Namespace DevExpress.DashboardCommon

    Public Enum DataProcessingMode
        Client = 0
        Server = 1
    End Enum

    Public Enum DashboardStateExportPosition
        Below = 0
        Excluded = 1
    End Enum

    Public Interface IDashboardDataSource
        Property Name As String
        ReadOnly Property ComponentName As String
    End Interface

    Public Class DashboardSqlDataSource
        Inherits SqlDataSource
        Implements IDashboardDataSource

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(connectionName As String, parameters As DataConnectionParametersBase)
            MyBase.New(connectionName, parameters)
            Name = connectionName
        End Sub

        ''' <summary>
        ''' The mode is only stored and written back to XML, and the stub viewer runs every query
        ''' the same way. In DevExpress, Server mode makes the database compute aggregates instead
        ''' of loading all rows into memory.
        ''' </summary>
        Public Property DataProcessingMode As DataProcessingMode
        Public Property ComponentName As String = "" Implements IDashboardDataSource.ComponentName

        Public Property DataSourceName As String Implements IDashboardDataSource.Name
            Get
                Return Name
            End Get
            Set(value As String)
                Name = value
            End Set
        End Property
    End Class

    Public Class DashboardExcelDataSource
        Implements IDashboardDataSource

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property Name As String = "" Implements IDashboardDataSource.Name
        Public Property ComponentName As String = "" Implements IDashboardDataSource.ComponentName
        ''' <summary>
        ''' Only the file name is kept. Neither this stub nor its viewer ever reads the workbook,
        ''' unlike DevExpress, which loads the sheet's data from this file.
        ''' </summary>
        Public Property FileName As String = ""
    End Class

    Public Class DataSourceCollection
        Inherits Collection(Of IDashboardDataSource)

        Default Public Overloads ReadOnly Property Item(name As String) As IDashboardDataSource
            Get
                Return Me.FirstOrDefault(Function(d) String.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase) OrElse
                                                     String.Equals(d.ComponentName, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As IDashboardDataSource)
            If String.IsNullOrEmpty(item.ComponentName) Then
                Dim n = Count + 1
                While Me.Any(Function(d) d.ComponentName = "dataSource" & n)
                    n += 1
                End While
                If TypeOf item Is DashboardSqlDataSource Then DirectCast(item, DashboardSqlDataSource).ComponentName = "dataSource" & n
                If TypeOf item Is DashboardExcelDataSource Then DirectCast(item, DashboardExcelDataSource).ComponentName = "dataSource" & n
            End If
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>A dashboard parameter: its value is used for "@Name" in the data sources' queries.</summary>
    Public Class DashboardParameter
        Public Sub New()
        End Sub

        Public Sub New(name As String, type As Type, value As Object)
            Me.Name = name
            Me.Type = type
            Me.Value = value
        End Sub

        Public Property Name As String = ""
        Public Property Description As String
        Public Property Type As Type = GetType(String)
        Public Property Value As Object
        Public Property Visible As Boolean = True
        Public Property AllowMultiselect As Boolean
        Public Property SelectAllValues As Boolean
        ''' <summary>A list of values to pick from; the stand-in keeps none (Nothing).</summary>
        Public Property LookUpSettings As Object
    End Class

    Public Class DashboardParameterCollection
        Inherits Collection(Of DashboardParameter)

        Default Public Overloads ReadOnly Property Item(name As String) As DashboardParameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class DashboardTitle
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>A dashboard item: a grid of the rows of one query of one data source.</summary>
    Public Class DashboardItem
        Public Property ComponentName As String = ""
        Public Property Name As String = ""
        Public Property DataSource As IDashboardDataSource
        Public Property DataMember As String = ""
    End Class

    Public Class GridDashboardItem
        Inherits DashboardItem
    End Class

    Public Class DashboardItemCollection
        Inherits Collection(Of DashboardItem)
    End Class

    ''' <summary>A dashboard: title, parameters, data sources and items, saved as XML.</summary>
    Public Class Dashboard
        Inherits System.ComponentModel.Component

        Public ReadOnly Property Title As New DashboardTitle()
        Public ReadOnly Property Parameters As New DashboardParameterCollection()
        Public ReadOnly Property DataSources As New DataSourceCollection()
        Public ReadOnly Property Items As New DashboardItemCollection()

        Public Sub LoadFromXml(stream As Stream)
            If stream.CanSeek AndAlso stream.Position >= stream.Length Then stream.Position = 0
            Dim doc As New XmlDocument()
            doc.Load(stream)
            ReadXml(doc)
        End Sub

        Public Sub LoadFromXml(fileName As String)
            Dim doc As New XmlDocument()
            doc.Load(fileName)
            ReadXml(doc)
        End Sub

        Public Sub SaveToXml(stream As Stream)
            WriteXml().Save(stream)
        End Sub

        Public Sub SaveToXml(fileName As String)
            WriteXml().Save(fileName)
        End Sub

#Region "XML"

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Private Shared Function Attr(e As XmlElement, name As String, Optional fallback As String = "") As String
            Return If(e.HasAttribute(name), e.GetAttribute(name), fallback)
        End Function

        Private Sub ReadXml(doc As XmlDocument)
            Parameters.Clear()
            DataSources.Clear()
            Items.Clear()
            Dim root = doc.DocumentElement
            If root Is Nothing Then Return
            Dim titleNode = TryCast(root.SelectSingleNode("Title"), XmlElement)
            Title.Text = If(titleNode Is Nothing, "", Attr(titleNode, "Text"))
            Title.Visible = titleNode Is Nothing OrElse Attr(titleNode, "Visible", "true") <> "false"

            Dim connections As New Dictionary(Of String, XmlElement)(StringComparer.OrdinalIgnoreCase)
            For Each c As XmlElement In root.SelectNodes("DataConnections/DataConnection")
                connections(Attr(c, "Name")) = c
            Next

            For Each ds As XmlElement In root.SelectNodes("DataSources/*")
                If ds.Name = "SqlDataSource" Then
                    Dim connName = Attr(ds, "Connection")
                    Dim connNode As XmlElement = Nothing
                    connections.TryGetValue(connName, connNode)
                    Dim sql As New DashboardSqlDataSource(connName, ReadParameters(connNode))
                    sql.Name = Attr(ds, "Name")
                    sql.ComponentName = Attr(ds, "ComponentName")
                    sql.DataProcessingMode = If(Attr(ds, "DataProcessingMode") = "Server", DataProcessingMode.Server, DataProcessingMode.Client)
                    If ds.HasAttribute("CommandTimeout") Then sql.ConnectionOptions.CommandTimeout = Integer.Parse(ds.GetAttribute("CommandTimeout"), Inv)
                    For Each q As XmlElement In ds.SelectNodes("Query")
                        sql.Queries.Add(New CustomSqlQuery(Attr(q, "Name"), q.InnerText))
                    Next
                    DataSources.Add(sql)
                ElseIf ds.Name = "ExcelDataSource" Then
                    DataSources.Add(New DashboardExcelDataSource(Attr(ds, "Name")) With {.ComponentName = Attr(ds, "ComponentName"), .FileName = Attr(ds, "FileName")})
                End If
            Next

            For Each p As XmlElement In root.SelectNodes("Parameters/Parameter")
                Dim t = If(Type.GetType(Attr(p, "Type", "System.String"), False), GetType(String))
                Dim param As New DashboardParameter With {
                    .Name = Attr(p, "Name"),
                    .Type = t,
                    .Visible = Attr(p, "Visible", "true") <> "false",
                    .AllowMultiselect = Attr(p, "AllowMultiselect") = "true",
                    .SelectAllValues = Attr(p, "SelectAllValues") = "true"}
                If p.HasAttribute("Description") Then param.Description = p.GetAttribute("Description")
                Dim values = p.SelectNodes("Value")
                If param.AllowMultiselect AndAlso values.Count > 0 Then
                    Dim list = Array.CreateInstance(t, values.Count)
                    For i = 0 To values.Count - 1
                        list.SetValue(ParseValue(values(i).InnerText, t), i)
                    Next
                    param.Value = list
                ElseIf values.Count > 0 Then
                    param.Value = ParseValue(values(0).InnerText, t)
                Else
                    param.Value = DefaultValue(t)
                End If
                Parameters.Add(param)
            Next

            ' Every element under Items becomes a GridDashboardItem whatever its tag. DevExpress
            ' instead restores charts, pivots, cards and its other item types from their own
            ' elements.
            For Each it As XmlElement In root.SelectNodes("Items/*")
                Dim item As New GridDashboardItem With {
                    .ComponentName = Attr(it, "ComponentName"),
                    .Name = Attr(it, "Name"),
                    .DataSource = DataSources(Attr(it, "DataSource")),
                    .DataMember = Attr(it, "DataMember")}
                Items.Add(item)
            Next
        End Sub

        Private Shared Function ReadParameters(c As XmlElement) As DataConnectionParametersBase
            If c Is Nothing Then Return New CustomStringConnectionParameters()
            Dim kind = Attr(c, "Kind", GetType(CustomStringConnectionParameters).Name)
            Dim server As ServerConnectionParameters
            Select Case kind
                Case GetType(MsSqlConnectionParameters).Name
                    server = New MsSqlConnectionParameters With {
                        .AuthorizationType = If(Attr(c, "AuthorizationType") = "Windows", MsSqlAuthorizationType.Windows, MsSqlAuthorizationType.SqlServer)}
                Case GetType(PostgreSqlConnectionParameters).Name
                    server = New PostgreSqlConnectionParameters With {.PortNumber = Integer.Parse(Attr(c, "PortNumber", "5432"), Inv)}
                Case GetType(FireBirdConnectionParameters).Name
                    server = New FireBirdConnectionParameters With {
                        .ConnectionType = If(Attr(c, "ConnectionType") = "Embedded", FireBirdConnectionType.Embedded, FireBirdConnectionType.Local)}
                Case GetType(PervasiveSqlConnectionParameters).Name
                    server = New PervasiveSqlConnectionParameters()
                Case Else
                    Return New CustomStringConnectionParameters(Attr(c, "ConnectionString"))
            End Select
            server.ServerName = Attr(c, "ServerName")
            server.DatabaseName = Attr(c, "DatabaseName")
            server.UserName = Attr(c, "UserName")
            server.Password = Attr(c, "Password")
            Return server
        End Function

        Private Shared Function ParseValue(text As String, t As Type) As Object
            Try
                If t Is GetType(Date) Then Return Date.Parse(text, Inv, DateTimeStyles.RoundtripKind)
                If t Is GetType(String) Then Return text
                Return Convert.ChangeType(text, t, Inv)
            Catch ex As FormatException
                Return DefaultValue(t)
            End Try
        End Function

        Private Shared Function FormatValue(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Date Then Return DirectCast(v, Date).ToString("o", Inv)
            If TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(Nothing, Inv)
            Return v.ToString()
        End Function

        Private Shared Function DefaultValue(t As Type) As Object
            If t Is GetType(String) Then Return ""
            If t Is GetType(Date) Then Return Date.Today
            If t.IsValueType Then Return Activator.CreateInstance(t)
            Return Nothing
        End Function

        Private Function WriteXml() As XmlDocument
            Dim doc As New XmlDocument()
            Dim root = doc.AppendChild(doc.CreateElement("Dashboard"))
            Dim titleEl = DirectCast(root.AppendChild(doc.CreateElement("Title")), XmlElement)
            titleEl.SetAttribute("Text", Title.Text)
            If Not Title.Visible Then titleEl.SetAttribute("Visible", "false")

            Dim conns = root.AppendChild(doc.CreateElement("DataConnections"))
            Dim sources = root.AppendChild(doc.CreateElement("DataSources"))
            For Each ds In DataSources
                If TypeOf ds Is DashboardSqlDataSource Then
                    Dim sql = DirectCast(ds, DashboardSqlDataSource)
                    Dim connName = If(String.IsNullOrEmpty(sql.ConnectionName), sql.ComponentName & "Connection", sql.ConnectionName)
                    Dim c = DirectCast(conns.AppendChild(doc.CreateElement("DataConnection")), XmlElement)
                    c.SetAttribute("Name", connName)
                    Dim p = sql.ConnectionParameters
                    c.SetAttribute("Kind", If(p Is Nothing, GetType(CustomStringConnectionParameters).Name, p.GetType().Name))
                    Dim server = TryCast(p, ServerConnectionParameters)
                    If server IsNot Nothing Then
                        c.SetAttribute("ServerName", server.ServerName)
                        c.SetAttribute("DatabaseName", server.DatabaseName)
                        c.SetAttribute("UserName", server.UserName)
                        c.SetAttribute("Password", server.Password)
                        If TypeOf p Is MsSqlConnectionParameters Then c.SetAttribute("AuthorizationType", DirectCast(p, MsSqlConnectionParameters).AuthorizationType.ToString())
                        If TypeOf p Is PostgreSqlConnectionParameters Then c.SetAttribute("PortNumber", DirectCast(p, PostgreSqlConnectionParameters).PortNumber.ToString(Inv))
                        If TypeOf p Is FireBirdConnectionParameters Then c.SetAttribute("ConnectionType", DirectCast(p, FireBirdConnectionParameters).ConnectionType.ToString())
                    End If
                    If sql.Connection.ConnectionString IsNot Nothing Then c.SetAttribute("ConnectionString", sql.Connection.ConnectionString)

                    Dim e = DirectCast(sources.AppendChild(doc.CreateElement("SqlDataSource")), XmlElement)
                    e.SetAttribute("Name", sql.Name)
                    e.SetAttribute("ComponentName", sql.ComponentName)
                    e.SetAttribute("Connection", connName)
                    e.SetAttribute("DataProcessingMode", sql.DataProcessingMode.ToString())
                    If sql.ConnectionOptions.CommandTimeout.HasValue Then e.SetAttribute("CommandTimeout", sql.ConnectionOptions.CommandTimeout.Value.ToString(Inv))
                    For Each q In sql.Queries
                        Dim qe = DirectCast(e.AppendChild(doc.CreateElement("Query")), XmlElement)
                        qe.SetAttribute("Name", q.Name)
                        qe.AppendChild(doc.CreateCDataSection(q.Sql))
                    Next
                ElseIf TypeOf ds Is DashboardExcelDataSource Then
                    Dim x = DirectCast(ds, DashboardExcelDataSource)
                    Dim e = DirectCast(sources.AppendChild(doc.CreateElement("ExcelDataSource")), XmlElement)
                    e.SetAttribute("Name", x.Name)
                    e.SetAttribute("ComponentName", x.ComponentName)
                    e.SetAttribute("FileName", x.FileName)
                End If
            Next

            Dim pars = root.AppendChild(doc.CreateElement("Parameters"))
            For Each p In Parameters
                Dim e = DirectCast(pars.AppendChild(doc.CreateElement("Parameter")), XmlElement)
                e.SetAttribute("Name", p.Name)
                e.SetAttribute("Type", If(p.Type, GetType(String)).FullName)
                If p.Description IsNot Nothing Then e.SetAttribute("Description", p.Description)
                e.SetAttribute("Visible", If(p.Visible, "true", "false"))
                e.SetAttribute("AllowMultiselect", If(p.AllowMultiselect, "true", "false"))
                If p.SelectAllValues Then e.SetAttribute("SelectAllValues", "true")
                Dim arr = TryCast(p.Value, Array)
                If arr IsNot Nothing Then
                    For Each v In arr
                        e.AppendChild(doc.CreateElement("Value")).InnerText = FormatValue(v)
                    Next
                ElseIf p.Value IsNot Nothing Then
                    e.AppendChild(doc.CreateElement("Value")).InnerText = FormatValue(p.Value)
                End If
            Next

            Dim its = root.AppendChild(doc.CreateElement("Items"))
            For Each item In Items
                ' Each item is written as a Grid element holding only its names, source and
                ' member. DevExpress also saves an item's columns, data bindings and layout.
                Dim e = DirectCast(its.AppendChild(doc.CreateElement("Grid")), XmlElement)
                e.SetAttribute("ComponentName", item.ComponentName)
                e.SetAttribute("Name", item.Name)
                If item.DataSource IsNot Nothing Then e.SetAttribute("DataSource", item.DataSource.ComponentName)
                e.SetAttribute("DataMember", item.DataMember)
            Next
            Return doc
        End Function

#End Region

    End Class

#Region "Event arguments"

    Public Class DashboardConfigureDataConnectionEventArgs
        Inherits EventArgs

        Public Sub New(connectionName As String, dataSourceName As String, parameters As DataConnectionParametersBase)
            Me.ConnectionName = connectionName
            Me.DataSourceName = dataSourceName
            ConnectionParameters = parameters
        End Sub

        Public ReadOnly Property ConnectionName As String
        Public ReadOnly Property DataSourceName As String
        Public Property ConnectionParameters As DataConnectionParametersBase
    End Class

    Public Class DashboardConnectionErrorEventArgs
        Inherits EventArgs

        Public Sub New(connectionName As String, dataSourceName As String, parameters As DataConnectionParametersBase, ex As Exception)
            Me.ConnectionName = connectionName
            Me.DataSourceName = dataSourceName
            ConnectionParameters = parameters
            Exception = ex
        End Sub

        Public ReadOnly Property ConnectionName As String
        Public ReadOnly Property DataSourceName As String
        Public Property ConnectionParameters As DataConnectionParametersBase
        Public ReadOnly Property Exception As Exception
        Public Property Handled As Boolean
        Public Property Cancel As Boolean
    End Class

    Public Class DataLoadingError
        Public Sub New(dataSourceName As String, [error] As String)
            Me.DataSourceName = dataSourceName
            Me.Error = [error]
        End Sub

        Public ReadOnly Property DataSourceName As String
        Public ReadOnly Property [Error] As String
    End Class

    Public Class DataLoadingErrorEventArgs
        Inherits EventArgs

        Public Sub New(errors As IList(Of DataLoadingError))
            Me.Errors = errors
        End Sub

        Public ReadOnly Property Errors As IList(Of DataLoadingError)
        Public Property Handled As Boolean
    End Class

    Public Class DataLoadingEventArgs
        Inherits EventArgs

        Public Sub New(dataSourceName As String, dataSourceComponentName As String)
            Me.DataSourceName = dataSourceName
            Me.DataSourceComponentName = dataSourceComponentName
        End Sub

        Public ReadOnly Property DataSourceName As String
        Public ReadOnly Property DataSourceComponentName As String
        Public Property Data As Object
    End Class

    Public Class CustomParametersEventArgs
        Inherits EventArgs

        Public Sub New(parameters As IList(Of DashboardParameter))
            Me.Parameters = parameters
        End Sub

        Public ReadOnly Property Parameters As IList(Of DashboardParameter)
    End Class

#End Region

End Namespace
