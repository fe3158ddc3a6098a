Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Reads the database that web.config's "OutPatient" connection string names.</summary>
    Friend Module Database
        ''' <summary>Runs sql with values as its parameters @p0, @p1, ...</summary>
        Function Query(sql As String, ParamArray values() As Object) As DataTable
            ' The provider and the connection string both come from the "OutPatient" setting on
            ' each call, so any configured ADO.NET provider works without code changes.
            Dim setting = System.Configuration.ConfigurationManager.ConnectionStrings("OutPatient")
            Dim factory = System.Data.Common.DbProviderFactories.GetFactory(setting.ProviderName)
            ' The connection is not opened here because Fill opens a closed connection and closes
            ' it again; Using then disposes both the connection and the adapter.
            Using connection = factory.CreateConnection(), adapter = factory.CreateDataAdapter()
                connection.ConnectionString = setting.ConnectionString
                adapter.SelectCommand = connection.CreateCommand()
                adapter.SelectCommand.CommandText = sql
                For i = 0 To values.Length - 1
                    Dim parameter = adapter.SelectCommand.CreateParameter()
                    parameter.ParameterName = "@p" & i
                    ' Parameter i is named @p plus i, and Nothing is sent as DBNull, so a caller
                    ' can pass Nothing to mean a SQL NULL.
                    parameter.Value = If(values(i), DBNull.Value)
                    adapter.SelectCommand.Parameters.Add(parameter)
                Next
                Dim table As New DataTable
                adapter.Fill(table)
                Return table
            End Using
        End Function

        ''' <summary>Runs sql with the criteria's conditions as its WHERE.</summary>
        Function QueryWhere(sql As String, criteria As Core.Criteria) As DataTable
            ' Condition i uses @p plus i, which lines up with value i below. For example,
            ' (DocName, =, x) and (MH_Code, =, y) give "DocName = @p0 AND MH_Code = @p1".
            Dim conditions = criteria.Items.Select(Function(c, i) c.Item1 & " " & c.Item2 & " @p" & i).ToArray()
            ' With no items the sql runs unchanged and returns every row.
            If conditions.Length > 0 Then sql &= " WHERE " & String.Join(" AND ", conditions)
            Return Query(sql, criteria.Items.Select(Function(c) c.Item3).ToArray())
        End Function

        ''' <summary>One T a row, each property set from the column of its name.</summary>
        Function ToList(Of T As New)(table As DataTable) As List(Of T)
            Dim list As New List(Of T)
            For Each row As DataRow In table.Rows
                Dim item As New T
                For Each column As DataColumn In table.Columns
                    ' The lookup uses the exact, case-sensitive name, so a column aliased DOC_NAME
                    ' does not fill DocName, and columns with no matching property are skipped.
                    Dim prop = GetType(T).GetProperty(column.ColumnName)
                    If prop IsNot Nothing AndAlso Not IsDBNull(row(column)) Then
                        ' Converts the provider's value to the property's type, for example an
                        ' Int64 15 to an Integer; NULL cells were skipped above, leaving the
                        ' default.
                        prop.SetValue(item, Convert.ChangeType(row(column), prop.PropertyType))
                    End If
                Next
                list.Add(item)
            Next
            Return list
        End Function
    End Module
End Namespace
