Imports System.Reflection

Namespace EVRETIX_Frameworks.CommonClasses
    ''' <summary>
    ''' Base of the typed tables. Columns come from a spec "Name[:type][=default],...", type I Integer,
    ''' D Decimal, B Boolean, T Date, none String; every column but dates has a default.
    ''' </summary>
    Public MustInherit Class TypedTable(Of R As DataRow)
        Inherits DataTable
        Implements IEnumerable(Of R)

        ''' <summary>
        ''' Parses the spec one comma-separated entry at a time. For example, "Active:B=True" splits
        ''' on "=" into "Active:B" and "True", then on ":" into "Active" and "B", which gives a
        ''' Boolean column whose default is True.
        ''' </summary>
        Protected Sub New(name As String, spec As String)
            TableName = name
            For Each s As String In spec.Split(","c)
                Dim p = s.Split("="c), n = p(0).Split(":"c)
                ' An entry with no ":type" part, or with a letter not listed below, stays a String
                ' column with default "".
                Dim t As Type = GetType(String), d As Object = ""
                If n.Length > 1 Then
                    Select Case n(1)
                        Case "I" : t = GetType(Integer) : d = 0
                        Case "D" : t = GetType(Decimal) : d = 0D
                        Case "B" : t = GetType(Boolean) : d = False
                        ' Date columns default to DBNull, so they stay null until a value is set.
                        Case "T" : t = GetType(Date) : d = DBNull.Value
                    End Select
                End If
                ' The text after "=" is converted to the column's type, and a text that does not
                ' convert throws. "MatchType=Contains" stays the string "Contains".
                If p.Length > 1 Then d = Convert.ChangeType(p(1), t)
                ' Setting DefaultValue makes each row built by NewRow start with these values.
                Columns.Add(n(0), t).DefaultValue = d
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder builds every row of this table as an R.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As R
            Get
                Return Rows(index)
            End Get
        End Property

        ''' <summary>
        ''' Lets For Each and LINQ (Select, FirstOrDefault) run over the table as typed rows instead
        ''' of as DataRow.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator(Of R) Implements IEnumerable(Of R).GetEnumerator
            Return Rows.Cast(Of R)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        ''' <summary>
        ''' GetRowType and NewRowFromBuilder together make the DataTable create R rows instead of
        ''' plain DataRow rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(R)
        End Function

        Protected Overrides Function NewRowFromBuilder(b As DataRowBuilder) As DataRow
            ' The NonPublic flag lets this reach R's Protected Friend constructor that takes the
            ' builder.
            Return Activator.CreateInstance(GetType(R), BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {b}, Nothing)
        End Function
    End Class

    ''' <summary>Base of the typed rows: G reads a column, giving "" for a null text and Nothing otherwise.</summary>
    Public Class TypedRow
        Inherits DataRow

        Protected Friend Sub New(b As DataRowBuilder)
            MyBase.New(b)
        End Sub

        ''' <summary>
        ''' Lets callers compare text with "" without checking for null. A null non-text value gives
        ''' Nothing, which becomes 0 or False when assigned to Integer or Boolean.
        ''' </summary>
        Protected Function ColumnValue(c As String) As Object
            Dim v = Me(c)
            If Not IsDBNull(v) Then Return v
            Return If(Table.Columns(c).DataType Is GetType(String), "", Nothing)
        End Function
    End Class
End Namespace
