Namespace EVRETIX_Frameworks.CommonClasses
    Public Class CommonStructs
        Public Enum ImportType
            TYPE_BANK
            TYPE_CC
        End Enum

        ''' <summary>The business and contact a registration or a company file names.</summary>
        Public Structure BusinessRegInfo
            ''' <summary>
            ''' BusinessRegInfo is a Structure, so it is copied on assignment. GetCompanyInfo takes
            ''' it ByRef so that the provider's values reach the caller's variable.
            ''' </summary>
            Public BusinessName, BusinessType, ContactTitle, ContactFirstName, ContactLastName, ContactSuffix As String
            Public Email, PhoneNbr, PhoneExt, SoftwareVersion, SoftwareYear As String
        End Structure
    End Class

    Public Class CommonEnums
    End Class

    Public Class Address
        Public Addr1, Addr2, City, State, PostalCode, Country As String

        Public Sub SetFullAddress(addr1 As String, addr2 As String, city As String, state As String, postalCode As String, country As String)
            ' The parameters share the fields' names apart from case, which VB ignores, so Me. is
            ' needed to reach the fields.
            Me.Addr1 = addr1 : Me.Addr2 = addr2 : Me.City = city
            Me.State = state : Me.PostalCode = postalCode : Me.Country = country
        End Sub
    End Class

    Namespace CommonFucntions
        Public Module CommonFunctions
            ''' <summary>Escapes text for a DataView filter inside quotes: quotes doubled, like wildcards bracketed.</summary>
            Public Function FilterSafeString(s As String) As String
                Dim b As New Text.StringBuilder
                ' Nothing is treated as empty text.
                For Each c As Char In If(s, "")
                    Select Case c
                        ' Doubling the quote keeps a value inside '...' in a filter: O'Brien
                        ' becomes O''Brien.
                        Case "'"c : b.Append("''")
                        ' Bracketing makes LIKE wildcards and brackets literal: 50% becomes 50[%].
                        Case "*"c, "%"c, "["c, "]"c : b.Append("[" & c & "]")
                        Case Else : b.Append(c)
                    End Select
                Next
                Return b.ToString
            End Function
        End Module
    End Namespace
End Namespace
