Namespace EVRETIX_Frameworks.CommonClasses
    ''' <summary>The typed tables the program and the providers pass around. Columns: see TypedTable.</summary>
    Partial Public Class CommonTables
        Inherits DataSet

        ''' <summary>Rows of the list tables (accounts, names, classes, combo lists).</summary>
        Public Class ListRow
            Inherits TypedRow
            ''' <summary>
            ''' The owning table supplies the DataRowBuilder, so rows come from a table's NewRow or
            ''' New...Row method, never from New.
            ''' </summary>
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            ''' <summary>
            ''' Each ListRow property reads and writes its column by name. Every table whose rows
            ''' derive from ListRow must therefore declare ID, DisplayName, SubLevel, SortOrder,
            ''' FullName and Name; all seven list tables below do, though ComboDisplay orders them
            ''' differently.
            ''' </summary>
            Public Property ID As String
                Get
                    Return ColumnValue("ID")
                End Get
                Set(v As String)
                    ' The DataRow indexer throws ArgumentException when the table has no column of
                    ' that name, as every setter here does.
                    Me("ID") = v
                End Set
            End Property
            ''' <summary>
            ''' AcctSoftBaseClass.CreateDisplayName builds this text by putting four spaces per
            ''' SubLevel before the name, so Name "Fuel" at SubLevel 2 becomes eight spaces followed
            ''' by "Fuel".
            ''' </summary>
            Public Property DisplayName As String
                Get
                    Return ColumnValue("DisplayName")
                End Get
                Set(v As String)
                    Me("DisplayName") = v
                End Set
            End Property
            Public Property SubLevel As Integer
                Get
                    ' The value ColumnValue gives back is converted to the property type on
                    ' return, as in every getter here.
                    Return ColumnValue("SubLevel")
                End Get
                Set(v As Integer)
                    Me("SubLevel") = v
                End Set
            End Property
            Public Property SortOrder As Integer
                Get
                    Return ColumnValue("SortOrder")
                End Get
                Set(v As Integer)
                    Me("SortOrder") = v
                End Set
            End Property
            Public Property FullName As String
                Get
                    Return ColumnValue("FullName")
                End Get
                Set(v As String)
                    Me("FullName") = v
                End Set
            End Property
            Public Property Name As String
                Get
                    Return ColumnValue("Name")
                End Get
                Set(v As String)
                    Me("Name") = v
                End Set
            End Property
        End Class

        ''' <summary>
        ''' One transaction per row. Charges are negative and payments positive, the way the
        ''' statement reader and GetCreditCardTransactions produce them.
        ''' </summary>
        Public Class BankTransactionsDataTable
            Inherits TypedTable(Of BankTransactionsRow)
            Public Sub New()
                MyBase.New("BankTransactions", "TranDate:T,Amount:D,Payee,Account,Memo,RefNo,TranType,Status,Message,TxnID,AcctSoftID,AcctSoftMatchID,EditSequence,ClearStatus,TranClass,Location,ItemRef,CustomerJob,Billable:B,TranItems,BankAcct,AutoApply:B,ToBePrinted:B,PayeeAcctNbr,Quantity:D,Addr1,Addr2,City,State,Country,Postal,Currency")
            End Sub
            Public Function NewBankTransactionsRow() As BankTransactionsRow
                ' The cast to BankTransactionsRow succeeds only when the table builds rows of that
                ' class.
                Return NewRow()
            End Function
            Public Sub AddBankTransactionsRow(r As BankTransactionsRow)
                ' Rows.Add throws ArgumentException for a row that already belongs to this or
                ' another table.
                Rows.Add(r)
            End Sub
        End Class

        Public Class BankTransactionsRow
            Inherits TypedRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            ''' <summary>
            ''' BankAccountTransactions stores the date part only.
            ''' </summary>
            Public Property TranDate As Date
                Get
                    Return ColumnValue("TranDate")
                End Get
                Set(v As Date)
                    Me("TranDate") = v
                End Set
            End Property
            ''' <summary>
            ''' The sign carries the direction; BankAccountTransactions adds negative amounts to
            ''' DebitAmt and positive or zero ones to CreditAmt.
            ''' </summary>
            Public Property Amount As Decimal
                Get
                    Return ColumnValue("Amount")
                End Get
                Set(v As Decimal)
                    Me("Amount") = v
                End Set
            End Property
            ''' <summary>
            ''' Filled from the mapped payee column, or from the description column when no payee
            ''' column is mapped.
            ''' </summary>
            Public Property Payee As String
                Get
                    Return ColumnValue("Payee")
                End Get
                Set(v As String)
                    Me("Payee") = v
                End Set
            End Property
            ''' <summary>
            ''' Filled from a QIF record's L line; the other statement readers leave it empty.
            ''' </summary>
            Public Property Account As String
                Get
                    Return ColumnValue("Account")
                End Get
                Set(v As String)
                    Me("Account") = v
                End Set
            End Property
            Public Property Memo As String
                Get
                    Return ColumnValue("Memo")
                End Get
                Set(v As String)
                    Me("Memo") = v
                End Set
            End Property
            ''' <summary>
            ''' For OFX this is the CHECKNUM value, or REFNUM when there is none.
            ''' </summary>
            Public Property RefNo As String
                Get
                    Return ColumnValue("RefNo")
                End Get
                Set(v As String)
                    Me("RefNo") = v
                End Set
            End Property
            ''' <summary>
            ''' BankAccountTransactions writes "Check" for a negative amount and "Deposit"
            ''' otherwise, zero included.
            ''' </summary>
            Public Property TranType As String
                Get
                    Return ColumnValue("TranType")
                End Get
                Set(v As String)
                    Me("TranType") = v
                End Set
            End Property
            ''' <summary>
            ''' Reading a statement sets "Unmatched"; InsertCreditCardTransaction later sets
            ''' "Imported" or "Error".
            ''' </summary>
            Public Property Status As String
                Get
                    Return ColumnValue("Status")
                End Get
                Set(v As String)
                    Me("Status") = v
                End Set
            End Property
            ''' <summary>
            ''' Holds the error text when InsertCreditCardTransaction sets Status to "Error".
            ''' </summary>
            Public Property Message As String
                Get
                    Return ColumnValue("Message")
                End Get
                Set(v As String)
                    Me("Message") = v
                End Set
            End Property
            ''' <summary>
            ''' Set together with AcctSoftID when InsertCreditCardTransaction imports the row.
            ''' </summary>
            Public Property TxnID As String
                Get
                    Return ColumnValue("TxnID")
                End Get
                Set(v As String)
                    Me("TxnID") = v
                End Set
            End Property
            Public Property AcctSoftID As String
                Get
                    Return ColumnValue("AcctSoftID")
                End Get
                Set(v As String)
                    Me("AcctSoftID") = v
                End Set
            End Property
            Public Property AcctSoftMatchID As String
                Get
                    Return ColumnValue("AcctSoftMatchID")
                End Get
                Set(v As String)
                    Me("AcctSoftMatchID") = v
                End Set
            End Property
            Public Property EditSequence As String
                Get
                    Return ColumnValue("EditSequence")
                End Get
                Set(v As String)
                    Me("EditSequence") = v
                End Set
            End Property
            ''' <summary>
            ''' Stored as text, while SetClearStatus takes the AcctSoftCommon.ClearStatus enum; this
            ''' class converts nothing between them.
            ''' </summary>
            Public Property ClearStatus As String
                Get
                    Return ColumnValue("ClearStatus")
                End Get
                Set(v As String)
                    Me("ClearStatus") = v
                End Set
            End Property
            Public Property TranClass As String
                Get
                    Return ColumnValue("TranClass")
                End Get
                Set(v As String)
                    Me("TranClass") = v
                End Set
            End Property
            Public Property Location As String
                Get
                    Return ColumnValue("Location")
                End Get
                Set(v As String)
                    Me("Location") = v
                End Set
            End Property
            Public Property ItemRef As String
                Get
                    Return ColumnValue("ItemRef")
                End Get
                Set(v As String)
                    Me("ItemRef") = v
                End Set
            End Property
            Public Property CustomerJob As String
                Get
                    Return ColumnValue("CustomerJob")
                End Get
                Set(v As String)
                    Me("CustomerJob") = v
                End Set
            End Property
            ''' <summary>
            ''' Billable, AutoApply and ToBePrinted are the :B columns, which is why they are
            ''' Boolean properties.
            ''' </summary>
            Public Property Billable As Boolean
                Get
                    Return ColumnValue("Billable")
                End Get
                Set(v As Boolean)
                    Me("Billable") = v
                End Set
            End Property
            Public Property TranItems As String
                Get
                    Return ColumnValue("TranItems")
                End Get
                Set(v As String)
                    Me("TranItems") = v
                End Set
            End Property
            Public Property BankAcct As String
                Get
                    Return ColumnValue("BankAcct")
                End Get
                Set(v As String)
                    Me("BankAcct") = v
                End Set
            End Property
            Public Property AutoApply As Boolean
                Get
                    Return ColumnValue("AutoApply")
                End Get
                Set(v As Boolean)
                    Me("AutoApply") = v
                End Set
            End Property
            Public Property ToBePrinted As Boolean
                Get
                    Return ColumnValue("ToBePrinted")
                End Get
                Set(v As Boolean)
                    Me("ToBePrinted") = v
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Like the other list tables, this one declares the six ListRow columns first and its own
        ''' columns after them.
        ''' </summary>
        Public Class AccountsDataTable
            Inherits TypedTable(Of AccountsRow)
            Public Sub New()
                ' AcctType and AccountNumber are the only columns beyond the ListRow ones.
                MyBase.New("Accounts", "ID,DisplayName,SubLevel:I,SortOrder:I,FullName,Name,AcctType,AccountNumber")
            End Sub
            Public Function NewAccountsRow() As AccountsRow
                Return NewRow()
            End Function
            Public Sub AddAccountsRow(r As AccountsRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class AccountsRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property AcctType As String
                Get
                    Return ColumnValue("AcctType")
                End Get
                Set(v As String)
                    Me("AcctType") = v
                End Set
            End Property
            Public Property AccountNumber As String
                Get
                    Return ColumnValue("AccountNumber")
                End Get
                Set(v As String)
                    Me("AccountNumber") = v
                End Set
            End Property
        End Class

        Public Class VendorsDataTable
            Inherits TypedTable(Of VendorsRow)
            Public Sub New()
                ' Company, Phone and Email have no property and are read by column name.
                MyBase.New("Vendors", "ID,DisplayName,SubLevel:I,SortOrder:I,FullName,Name,AccountNumber,PrefillAccount,Company,Phone,Email")
            End Sub
            Public Function NewVendorsRow() As VendorsRow
                Return NewRow()
            End Function
            Public Sub AddVendorsRow(r As VendorsRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class VendorsRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property AccountNumber As String
                Get
                    Return ColumnValue("AccountNumber")
                End Get
                Set(v As String)
                    Me("AccountNumber") = v
                End Set
            End Property
            Public Property PrefillAccount As String
                Get
                    Return ColumnValue("PrefillAccount")
                End Get
                Set(v As String)
                    Me("PrefillAccount") = v
                End Set
            End Property
        End Class

        Public Class CustomersDataTable
            Inherits TypedTable(Of CustomersRow)
            Public Sub New()
                ' Company, Phone, Email, the billing address columns and Country have no property
                ' and are read by column name.
                MyBase.New("Customers", "ID,DisplayName,SubLevel:I,SortOrder:I,FullName,Name,AccountNumber,Company,Phone,Email,BillAddr1,BillAddr2,BillCity,BillState,BillPostalCode,Country")
            End Sub
            Public Function NewCustomersRow() As CustomersRow
                Return NewRow()
            End Function
            Public Sub AddCustomersRow(r As CustomersRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class CustomersRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property AccountNumber As String
                Get
                    Return ColumnValue("AccountNumber")
                End Get
                Set(v As String)
                    Me("AccountNumber") = v
                End Set
            End Property
        End Class

        Public Class EmployeesDataTable
            Inherits TypedTable(Of EmployeesRow)
            Public Sub New()
                ' Employees, OtherNames and Classes declare only the six ListRow columns, so their
                ' rows add nothing to ListRow.
                MyBase.New("Employees", "ID,DisplayName,SubLevel:I,SortOrder:I,FullName,Name")
            End Sub
            Public Function NewEmployeesRow() As EmployeesRow
                Return NewRow()
            End Function
            Public Sub AddEmployeesRow(r As EmployeesRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class EmployeesRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
        End Class

        Public Class OtherNamesDataTable
            Inherits TypedTable(Of OtherNamesRow)
            Public Sub New()
                MyBase.New("OtherNames", "ID,DisplayName,SubLevel:I,SortOrder:I,FullName,Name")
            End Sub
            Public Function NewOtherNamesRow() As OtherNamesRow
                Return NewRow()
            End Function
            Public Sub AddOtherNamesRow(r As OtherNamesRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class OtherNamesRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
        End Class

        Public Class ClassesDataTable
            Inherits TypedTable(Of ClassesRow)
            Public Sub New()
                MyBase.New("Classes", "ID,DisplayName,SubLevel:I,SortOrder:I,FullName,Name")
            End Sub
            Public Function NewClassesRow() As ClassesRow
                Return NewRow()
            End Function
            Public Sub AddClassesRow(r As ClassesRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class ClassesRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
        End Class

        ''' <summary>
        ''' The open bills GetBills returns, optionally for one vendor and one payables account.
        ''' </summary>
        Public Class BillsDataTable
            Inherits TypedTable(Of BillsRow)
            Public Sub New()
                ' DueDate and AmountDue have no property. AmountDue and OpenAmount are separate
                ' Decimal columns, and only OpenAmount has a property.
                MyBase.New("Bills", "TxnID,Vendor,RefNo,BillDate:T,DueDate:T,AmountDue:D,OpenAmount:D,Memo,EditSequence")
            End Sub
            Public Function NewBillsRow() As BillsRow
                Return NewRow()
            End Function
            Public Sub AddBillsRow(r As BillsRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class BillsRow
            Inherits TypedRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property TxnID As String
                Get
                    Return ColumnValue("TxnID")
                End Get
                Set(v As String)
                    Me("TxnID") = v
                End Set
            End Property
            Public Property Vendor As String
                Get
                    Return ColumnValue("Vendor")
                End Get
                Set(v As String)
                    Me("Vendor") = v
                End Set
            End Property
            Public Property RefNo As String
                Get
                    Return ColumnValue("RefNo")
                End Get
                Set(v As String)
                    Me("RefNo") = v
                End Set
            End Property
            ''' <summary>
            ''' A Date property over the :T column.
            ''' </summary>
            Public Property BillDate As Date
                Get
                    Return ColumnValue("BillDate")
                End Get
                Set(v As Date)
                    Me("BillDate") = v
                End Set
            End Property
            Public Property OpenAmount As Decimal
                Get
                    Return ColumnValue("OpenAmount")
                End Get
                Set(v As Decimal)
                    Me("OpenAmount") = v
                End Set
            End Property
            Public Property Memo As String
                Get
                    Return ColumnValue("Memo")
                End Get
                Set(v As String)
                    Me("Memo") = v
                End Set
            End Property
            Public Property EditSequence As String
                Get
                    Return ColumnValue("EditSequence")
                End Get
                Set(v As String)
                    Me("EditSequence") = v
                End Set
            End Property
        End Class

        ''' <summary>
        ''' The rows derive from ListRow, so this table also declares all six list columns, in its
        ''' own order.
        ''' </summary>
        Public Class ComboDisplayDataTable
            Inherits TypedTable(Of ComboDisplayRow)
            Public Sub New()
                ' GetItems returns this table; GetLocations and GetCheckPayees return it too but
                ' may return Nothing instead.
                MyBase.New("ComboDisplay", "DisplayName,FullName,DataType,SubLevel:I,SortOrder:I,ID,Name,AcctType,AccountNumber,Description,Extra")
            End Sub
            Public Function NewComboDisplayRow() As ComboDisplayRow
                Return NewRow()
            End Function
            Public Sub AddComboDisplayRow(r As ComboDisplayRow)
                Rows.Add(r)
            End Sub
            ''' <summary>
            ''' Rows.Add with values fills the columns by position, so this parameter order must
            ''' match the column spec: DisplayName first, ID sixth, Extra last.
            ''' </summary>
            Public Function AddComboDisplayRow(DisplayName As String, FullName As String, DataType As String, SubLevel As Integer, SortOrder As Integer, ID As String, Name As String, AcctType As String, AccountNumber As String, Description As String, Extra As String) As ComboDisplayRow
                ' Rows.Add returns the new DataRow, which is converted to ComboDisplayRow on
                ' return.
                Return Rows.Add(DisplayName, FullName, DataType, SubLevel, SortOrder, ID, Name, AcctType, AccountNumber, Description, Extra)
            End Function
        End Class

        Public Class ComboDisplayRow
            Inherits ListRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property DataType As String
                Get
                    Return ColumnValue("DataType")
                End Get
                Set(v As String)
                    Me("DataType") = v
                End Set
            End Property
            Public Property AcctType As String
                Get
                    Return ColumnValue("AcctType")
                End Get
                Set(v As String)
                    Me("AcctType") = v
                End Set
            End Property
            Public Property AccountNumber As String
                Get
                    Return ColumnValue("AccountNumber")
                End Get
                Set(v As String)
                    Me("AccountNumber") = v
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
            Public Property Extra As String
                Get
                    Return ColumnValue("Extra")
                End Get
                Set(v As String)
                    Me("Extra") = v
                End Set
            End Property
        End Class

        Public Class ImportSettingsDataTable
            Inherits TypedTable(Of ImportSettingsRow)
            Public Sub New()
                ' The spec gives some columns a value after "=", such as MatchRange=21 and
                ' QBPrevDays=30. ShowLocation and ShowItems carry "=False" but no :B, so unlike
                ' the other Show flags their properties are String; AutoApplyPayment and
                ' MatchRefNo are Boolean with "=True".
                MyBase.New("ImportSettings", "ConfigID:I,QIFFormat=0,MatchRange=21,CleaingStatus=1,QBPrevDays=30,ShowAcctNbr:B,ShowClasses:B,ShowCustomers:B,ShowLocation=False,ShowItems=False,AutoApplyPayment:B=True,MatchRefNo:B=True,MatchAccount:B,MatchMemo:B,MatchPayee:B,ClearMatched:B,UseVAT:B,DefaultPayee,DefaultAccount,DefaultIncAccount,DefaultClass")
            End Sub
            Public Function NewImportSettingsRow() As ImportSettingsRow
                Return NewRow()
            End Function
            Public Sub AddImportSettingsRow(r As ImportSettingsRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class ImportSettingsRow
            Inherits TypedRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property ConfigID As Integer
                Get
                    Return ColumnValue("ConfigID")
                End Get
                Set(v As Integer)
                    Me("ConfigID") = v
                End Set
            End Property
            ''' <summary>
            ''' Text holding the QIFDateFormat digit, in which "0" means the machine's culture.
            ''' </summary>
            Public Property QIFFormat As String
                Get
                    Return ColumnValue("QIFFormat")
                End Get
                Set(v As String)
                    Me("QIFFormat") = v
                End Set
            End Property
            ''' <summary>
            ''' A String property, although the spec's value is numeric.
            ''' </summary>
            Public Property MatchRange As String
                Get
                    Return ColumnValue("MatchRange")
                End Get
                Set(v As String)
                    Me("MatchRange") = v
                End Set
            End Property
            ''' <summary>
            ''' The property and the column share the name CleaingStatus, so renaming one without
            ''' the other breaks this accessor.
            ''' </summary>
            Public Property CleaingStatus As String
                Get
                    Return ColumnValue("CleaingStatus")
                End Get
                Set(v As String)
                    Me("CleaingStatus") = v
                End Set
            End Property
            Public Property QBPrevDays As String
                Get
                    Return ColumnValue("QBPrevDays")
                End Get
                Set(v As String)
                    Me("QBPrevDays") = v
                End Set
            End Property
            Public Property ShowAcctNbr As Boolean
                Get
                    Return ColumnValue("ShowAcctNbr")
                End Get
                Set(v As Boolean)
                    Me("ShowAcctNbr") = v
                End Set
            End Property
            Public Property ShowClasses As Boolean
                Get
                    Return ColumnValue("ShowClasses")
                End Get
                Set(v As Boolean)
                    Me("ShowClasses") = v
                End Set
            End Property
            Public Property ShowCustomers As Boolean
                Get
                    Return ColumnValue("ShowCustomers")
                End Get
                Set(v As Boolean)
                    Me("ShowCustomers") = v
                End Set
            End Property
            ''' <summary>
            ''' A String property, so it holds "False" or "True" as text rather than a Boolean.
            ''' </summary>
            Public Property ShowLocation As String
                Get
                    Return ColumnValue("ShowLocation")
                End Get
                Set(v As String)
                    Me("ShowLocation") = v
                End Set
            End Property
            Public Property ShowItems As String
                Get
                    Return ColumnValue("ShowItems")
                End Get
                Set(v As String)
                    Me("ShowItems") = v
                End Set
            End Property
            ''' <summary>
            ''' A Boolean column whose spec carries "=True".
            ''' </summary>
            Public Property AutoApplyPayment As Boolean
                Get
                    Return ColumnValue("AutoApplyPayment")
                End Get
                Set(v As Boolean)
                    Me("AutoApplyPayment") = v
                End Set
            End Property
            Public Property MatchRefNo As Boolean
                Get
                    Return ColumnValue("MatchRefNo")
                End Get
                Set(v As Boolean)
                    Me("MatchRefNo") = v
                End Set
            End Property
            Public Property MatchAccount As Boolean
                Get
                    Return ColumnValue("MatchAccount")
                End Get
                Set(v As Boolean)
                    Me("MatchAccount") = v
                End Set
            End Property
            Public Property MatchMemo As Boolean
                Get
                    Return ColumnValue("MatchMemo")
                End Get
                Set(v As Boolean)
                    Me("MatchMemo") = v
                End Set
            End Property
            Public Property MatchPayee As Boolean
                Get
                    Return ColumnValue("MatchPayee")
                End Get
                Set(v As Boolean)
                    Me("MatchPayee") = v
                End Set
            End Property
            Public Property ClearMatched As Boolean
                Get
                    Return ColumnValue("ClearMatched")
                End Get
                Set(v As Boolean)
                    Me("ClearMatched") = v
                End Set
            End Property
            Public Property UseVAT As Boolean
                Get
                    Return ColumnValue("UseVAT")
                End Get
                Set(v As Boolean)
                    Me("UseVAT") = v
                End Set
            End Property
            Public Property DefaultPayee As String
                Get
                    Return ColumnValue("DefaultPayee")
                End Get
                Set(v As String)
                    Me("DefaultPayee") = v
                End Set
            End Property
            Public Property DefaultAccount As String
                Get
                    Return ColumnValue("DefaultAccount")
                End Get
                Set(v As String)
                    Me("DefaultAccount") = v
                End Set
            End Property
            Public Property DefaultIncAccount As String
                Get
                    Return ColumnValue("DefaultIncAccount")
                End Get
                Set(v As String)
                    Me("DefaultIncAccount") = v
                End Set
            End Property
            Public Property DefaultClass As String
                Get
                    Return ColumnValue("DefaultClass")
                End Get
                Set(v As String)
                    Me("DefaultClass") = v
                End Set
            End Property
        End Class

        Public Class CompanyFilesDataTable
            Inherits TypedTable(Of CompanyFilesRow)
            Public Sub New()
                ' ConfigID is the only integer column; all the others are text.
                MyBase.New("CompanyFiles", "ConfigID:I,CompanyName,Description,FullFileName,Version,Year,Country")
            End Sub
            Public Function NewCompanyFilesRow() As CompanyFilesRow
                Return NewRow()
            End Function
            Public Sub AddCompanyFilesRow(r As CompanyFilesRow)
                Rows.Add(r)
            End Sub
        End Class

        Public Class CompanyFilesRow
            Inherits TypedRow
            Protected Friend Sub New(b As DataRowBuilder)
                MyBase.New(b)
            End Sub
            Public Property ConfigID As Integer
                Get
                    Return ColumnValue("ConfigID")
                End Get
                Set(v As Integer)
                    Me("ConfigID") = v
                End Set
            End Property
            Public Property CompanyName As String
                Get
                    Return ColumnValue("CompanyName")
                End Get
                Set(v As String)
                    Me("CompanyName") = v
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
            Public Property FullFileName As String
                Get
                    Return ColumnValue("FullFileName")
                End Get
                Set(v As String)
                    Me("FullFileName") = v
                End Set
            End Property
            ''' <summary>
            ''' Version, Year and Country are plain text. GetAcctSoftFactory takes the same three as
            ''' strings and throws NotSupportedException for a version containing "Online".
            ''' </summary>
            Public Property Version As String
                Get
                    Return ColumnValue("Version")
                End Get
                Set(v As String)
                    Me("Version") = v
                End Set
            End Property
            Public Property Year As String
                Get
                    Return ColumnValue("Year")
                End Get
                Set(v As String)
                    Me("Year") = v
                End Set
            End Property
            Public Property Country As String
                Get
                    Return ColumnValue("Country")
                End Get
                Set(v As String)
                    Me("Country") = v
                End Set
            End Property
        End Class
    End Class
End Namespace
