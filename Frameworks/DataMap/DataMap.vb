Imports EVRETIX_Frameworks.CommonClasses

Namespace EVRETIX.DataMap
    ''' <summary>The company configurations (DMGroups) and the aliases of one configuration (DataMaps).</summary>
    Public Class DataMap
        Inherits DataSet

        ''' <summary>
        ''' Holds one row per company configuration, keyed by GroupID.
        ''' </summary>
        Public Class DMGroupsDataTable
            Inherits TypedTable(Of DMGroupsRow)
            Public Sub New()
                ' A new row has GroupID 0, empty texts and Active True. SaveDataMapFile gives any
                ' GroupID of 0 or less the next free number and fills an empty FileName.
                MyBase.New("DMGroups", "GroupID:I,FileName,DisplayName,Description,Active:B=True")
            End Sub
            Public Function NewDMGroupsRow() As DMGroupsRow
                ' NewRow builds the row through NewRowFromBuilder, so it is a DMGroupsRow with the
                ' spec defaults. It joins the table only through AddDMGroupsRow.
                Return NewRow()
            End Function
            Public Sub AddDMGroupsRow(r As DMGroupsRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class DMGroupsRow
            Inherits TypedRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property GroupID As Integer
                Get
                    ' A null GroupID reads as 0, because ColumnValue returns Nothing for a
                    ' non-text column.
                    Return ColumnValue("GroupID")
                End Get
                Set(v As Integer)
                    Me("GroupID") = v
                End Set
            End Property
            Public Property FileName As String
                Get
                    ' A null FileName reads as "", which SaveDataMapFile and AliasFile treat as
                    ' not yet named.
                    Return ColumnValue("FileName")
                End Get
                Set(v As String)
                    Me("FileName") = v
                End Set
            End Property
            Public Property DisplayName As String
                Get
                    Return ColumnValue("DisplayName")
                End Get
                Set(v As String)
                    Me("DisplayName") = v
                End Set
            End Property
            Public Property Description As String
                Get
                    Return ColumnValue("Description")
                End Get
                Set(v As String)
                    Me("Description") = v
                End Set
            End Property
            Public Property Active As Boolean
                Get
                    ' A null Active reads as False, even though new rows default to True.
                    Return ColumnValue("Active")
                End Get
                Set(v As Boolean)
                    Me("Active") = v
                End Set
            End Property
        End Class

        ''' <summary>Aliases: a memo text (pieces separated by %) and what a matching transaction gets.</summary>
        Public Class DataMapsDataTable
            Inherits TypedTable(Of DataMapsRow)
            ''' <summary>
            ''' Every column is text, and MatchType defaults to "Contains". AddDataMapsRow depends
            ''' on this column order.
            ''' </summary>
            Public Const Spec As String = "Memo,Payee,Account,TranClass,CustomerJob,MatchType=Contains,Location,ItemRef,Billable,Description,ID"
            Public Sub New()
                MyBase.New("DataMaps", Spec)
            End Sub
            Public Function AddDataMapsRow(Memo As String, Payee As String, Account As String, TranClass As String, CustomerJob As String, MatchType As String,
                                           Location As String, ItemRef As String, Billable As String, Description As String, ID As String) As DataMapsRow
                ' Rows.Add assigns the values by position in Spec order. The row it returns is a
                ' DataMapsRow because NewRowFromBuilder creates it.
                Return Rows.Add(Memo, Payee, Account, TranClass, CustomerJob, MatchType, Location, ItemRef, Billable, Description, ID)
            End Function
        End Class

        ''' <summary>
        ''' Has no typed properties; MapTransactions reads its columns by name.
        ''' </summary>
        Public Class DataMapsRow
            Inherits TypedRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
        End Class
    End Class
End Namespace
