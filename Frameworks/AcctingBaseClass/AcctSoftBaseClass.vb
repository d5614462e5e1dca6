Imports EVRETIX_Frameworks.CommonClasses
Imports EVRETIX_Frameworks.CommonClasses.CommonTables

Namespace AcctingBaseClass
    Public Class AcctSoftCommon
        Public Enum ClearStatus
            NonCleared
            Pending
            Cleared
        End Enum

        Public Enum QuickAddTypes
            Vendor
            Customer
            OtherName
            [Class]
        End Enum
    End Class

    ''' <summary>An accounting program the import reads lists and transactions from and writes them to.</summary>
    Public MustInherit Class AcctSoftBaseClass
        Implements IDisposable

        Public Shared SoftwareKey As String
        Public Shared UseProvidedKeys As Boolean
        Public Shared TokenLocation As String

        Public MustOverride Sub BeginSession()
        Public MustOverride Function GetCreditCardAccts() As AccountsDataTable
        Public MustOverride Function GetAllAccounts() As AccountsDataTable
        Public MustOverride Function GetVendors() As VendorsDataTable
        Public MustOverride Function GetCustomerJobs(includeJobs As Boolean) As CustomersDataTable
        Public MustOverride Function GetEmployees() As EmployeesDataTable
        Public MustOverride Function GetOtherNames() As OtherNamesDataTable
        Public MustOverride Function GetClasses() As ClassesDataTable
        Public MustOverride Function GetItems() As ComboDisplayDataTable
        ''' <summary>Open bills, optionally of one vendor and one payables account.</summary>
        Public MustOverride Function GetBills(vendor As String, apAccount As String) As BillsDataTable
        Public MustOverride Sub GetCompanyInfo(ByRef busRegInfo As CommonStructs.BusinessRegInfo, ByRef addr As Address)
        ''' <summary>Charges (negative), credits and payments of one credit-card account within the dates.</summary>
        Public MustOverride Function GetCreditCardTransactions(account As String, fromDate As Date, toDate As Date) As BankTransactionsDataTable
        ''' <summary>Sets Status "Imported" with TxnID/AcctSoftID, or Status "Error" with Message.</summary>
        Public MustOverride Sub InsertCreditCardTransaction(ByRef tran As BankTransactionsRow, vatIncluded As Boolean)
        Public MustOverride Sub SetClearStatus(txnId As String, status As AcctSoftCommon.ClearStatus)
        Public MustOverride Sub AddVendor(vendor As VendorsRow)
        Public MustOverride Sub AddCustomer(customer As CustomersRow)
        Public MustOverride Function QuickAdd(name As String, type As AcctSoftCommon.QuickAddTypes) As Boolean

        ''' <summary>Nothing when the program has no locations (the column stays free text).</summary>
        Public Overridable Function GetLocations() As ComboDisplayDataTable
            Return Nothing
        End Function

        ''' <summary>One list of every payee; Nothing where the program has none (the caller builds it).</summary>
        Public Overridable Function GetCheckPayees() As ComboDisplayDataTable
            Return Nothing
        End Function

        Public Overridable ReadOnly Property SupportsBillPayments As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>The name indented under its parent for the drop-downs.</summary>
        Public Shared Function CreateDisplayName(name As String, subLevel As Integer, dataType As String) As String
            Return New String(" "c, 4 * Math.Max(subLevel, 0)) & name
        End Function
    End Class
End Namespace
