' Part of the stand-ins for the program's two web services (licensing and reporting), which cannot
' be had here: reads and writes the stand-ins' data files. One file holds one table:
'   <AnyRoot><AnyRow><Column>value</Column>...</AnyRow>...</AnyRoot>
' Every child of the root is a row; a missing column element takes the column's default value.
' Integers and text as written, booleans true/false (or 1/0), byte arrays in base64.
Imports System.IO
Imports System.Xml

Public Module XmlTables

    ''' <summary>The data folder given to the host (StandInHost's third argument).</summary>
    Public Function DataFolder() As String
        Dim folder = CStr(AppDomain.CurrentDomain.GetData("StandIn.DataFolder"))
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A new table with these columns; each column is "Name:type" (int, bool, bytes, text if no type).</summary>
    Public Function NewTable(name As String, ParamArray columns As String()) As DataTable
        Dim table As New DataTable(name)
        For Each spec In columns
            Dim parts = spec.Split(":"c)
            Dim kind = If(parts.Length > 1, parts(1), "text")
            Dim column As DataColumn
            Select Case kind
                Case "int" : column = table.Columns.Add(parts(0), GetType(Integer)) : column.DefaultValue = 0
                Case "bool" : column = table.Columns.Add(parts(0), GetType(Boolean)) : column.DefaultValue = False
                Case "bytes" : column = table.Columns.Add(parts(0), GetType(Byte()))
                Case Else : column = table.Columns.Add(parts(0), GetType(String)) : column.DefaultValue = ""
            End Select
        Next
        Return table
    End Function

    ''' <summary>Fills the table from DATA/fileName; a missing file leaves it empty.</summary>
    Public Function Load(table As DataTable, fileName As String) As DataTable
        Dim file = Path.Combine(DataFolder(), fileName)
        If Not IO.File.Exists(file) Then Return table
        Dim doc As New XmlDocument()
        doc.Load(file)
        If doc.DocumentElement Is Nothing Then Return table
        For Each node As XmlNode In doc.DocumentElement.ChildNodes
            If node.NodeType <> XmlNodeType.Element Then Continue For
            Dim row = table.NewRow()
            For Each column As DataColumn In table.Columns
                Dim cell = node.Item(column.ColumnName)
                If cell Is Nothing Then Continue For
                Dim text = cell.InnerText.Trim()
                If column.DataType Is GetType(String) Then
                    row(column) = cell.InnerText
                ElseIf text = "" Then
                    Continue For
                ElseIf column.DataType Is GetType(Integer) Then
                    row(column) = Integer.Parse(text, Globalization.CultureInfo.InvariantCulture)
                ElseIf column.DataType Is GetType(Boolean) Then
                    row(column) = (text = "1" OrElse text.Equals("true", StringComparison.OrdinalIgnoreCase))
                Else
                    row(column) = Convert.FromBase64String(text)
                End If
            Next
            table.Rows.Add(row)
        Next
        table.AcceptChanges()
        Return table
    End Function

    ''' <summary>Writes the table to DATA/fileName (root = file name, one element per row named after the table).</summary>
    Public Sub Save(table As DataTable, fileName As String)
        Dim file = Path.Combine(DataFolder(), fileName)
        Dim temp = file & ".tmp"
        Dim settings As New XmlWriterSettings With {.Indent = True, .Encoding = New Text.UTF8Encoding(False)}
        Using writer = XmlWriter.Create(temp, settings)
            writer.WriteStartElement(Path.GetFileNameWithoutExtension(fileName))
            For Each row As DataRow In table.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                writer.WriteStartElement(table.TableName)
                For Each column As DataColumn In table.Columns
                    If row.IsNull(column) Then Continue For
                    Dim value = row(column)
                    Dim text As String
                    If TypeOf value Is Byte() Then
                        text = Convert.ToBase64String(CType(value, Byte()))
                    ElseIf TypeOf value Is Boolean Then
                        text = If(CBool(value), "true", "false")
                    Else
                        text = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
                    End If
                    writer.WriteElementString(column.ColumnName, text)
                Next
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
        End Using
        If IO.File.Exists(file) Then IO.File.Delete(file)
        IO.File.Move(temp, file)
    End Sub

End Module
