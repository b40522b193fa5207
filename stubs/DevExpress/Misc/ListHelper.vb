' Stand-in support: reads rows and fields of any data source (DataTable, BindingSource, list of objects).
Imports System.ComponentModel

Namespace DevExpress

    Friend Module ListHelper

        ''' <summary>The rows of a data source as a list (a DataTable gives its default view).</summary>
        Friend Function GetList(dataSource As Object) As IList
            If dataSource Is Nothing Then Return New ArrayList()
            Dim resolved = ListBindingHelper.GetList(dataSource)
            Dim l = TryCast(resolved, IList)
            If l IsNot Nothing Then Return l
            Dim e = TryCast(resolved, IEnumerable)
            Dim result As New ArrayList()
            If e IsNot Nothing Then
                For Each o In e
                    result.Add(o)
                Next
            ElseIf resolved IsNot Nothing Then
                result.Add(resolved)
            End If
            Return result
        End Function

        Friend Function GetItemProperties(dataSource As Object) As PropertyDescriptorCollection
            If dataSource Is Nothing Then Return New PropertyDescriptorCollection(Nothing)
            Return ListBindingHelper.GetListItemProperties(dataSource)
        End Function

        ''' <summary>A field of a row by name (case-insensitive); the row itself when no name is given.</summary>
        Friend Function GetValue(row As Object, member As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(member) Then Return row
            Dim p = TypeDescriptor.GetProperties(row).Find(member, True)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(row)
        End Function

        ''' <summary>Loose equality for editor values (Short 1 equals Integer 1, "1" equals 1).</summary>
        Friend Function ValuesEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return b Is Nothing OrElse TypeOf b Is DBNull
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            If a.Equals(b) Then Return True
            If TypeOf a Is IConvertible AndAlso TypeOf b Is IConvertible AndAlso IsNumericValue(a) AndAlso IsNumericValue(b) Then
                Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            End If
            Return String.Equals(a.ToString(), b.ToString(), StringComparison.Ordinal)
        End Function

        Private Function IsNumericValue(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    Return True
            End Select
            Return False
        End Function

    End Module

End Namespace
