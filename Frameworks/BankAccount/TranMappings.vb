Namespace BankAccount
    ''' <summary>
    ''' A CSV/Excel format file (this set written as XML): one Mapping row naming the columns by header text
    ''' or 1-based number. HeaderRow is the header's line number (0: none), DateFormat a .NET format
    ''' (empty: the QIF date setting). Amount, or Debit (charges) and Credit (payments), give the amount.
    ''' </summary>
    Public Class TranMappings
        Inherits DataSet

        Public Class ExcelCSVMappingFilesDataTable
            Inherits DataTable
            Public Sub New()
                MyBase.New("ExcelCSVMappingFiles")
                Columns.Add("Description")
                Columns.Add("FileName")
            End Sub
            Public Sub AddExcelCSVMappingFilesRow(description As String, fileName As String)
                Rows.Add(description, fileName)
            End Sub
        End Class

        Public ReadOnly Mapping As DataTable

        ''' <summary>Reads fileName; empty gives the standard format.</summary>
        Public Sub New(Optional fileName As String = "")
            DataSetName = "TranMappings"
            Mapping = Tables.Add("Mapping")
            For Each s In "Description=EVRETIX-Standard Format,HeaderRow=1,DateCol=Date,DateFormat=,AmountCol=Amount,DebitCol=,CreditCol=,DescriptionCol=Description,PayeeCol=Payee,RefNoCol=Reference".Split(","c)
                Dim kv = s.Split("="c)
                Mapping.Columns.Add(kv(0)).DefaultValue = kv(1)
            Next
            If Not String.IsNullOrEmpty(fileName) Then ReadXml(BankAcctCommon.FixPath(fileName))
            If Mapping.Rows.Count = 0 Then Mapping.Rows.Add(Mapping.NewRow())
        End Sub

        Public Function Field(name As String) As String
            Dim v = Mapping.Rows(0)(name)
            Return If(IsDBNull(v), Mapping.Columns(name).DefaultValue, v).ToString.Trim
        End Function
    End Class
End Namespace
