Namespace AcctSoftFactory
    Public Class AcctSoftFactory
        ''' <summary>The provider for a desktop accounting version (QuickBooks Pro, Premier, Enterprise; any year and country).</summary>
        Public Shared Function GetAcctSoftFactory(productName As String, version As String, year As String, country As String) As AcctingBaseClass.AcctSoftBaseClass
            If version IsNot Nothing AndAlso version.Contains("Online") Then Throw New NotSupportedException(version & " has its own provider.")
            Return New QBClass.QBProvider(productName, country)
        End Function
    End Class
End Namespace
