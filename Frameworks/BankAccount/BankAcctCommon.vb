Namespace BankAccount
    Public Class BankAcctCommon
        Public Class EmptyFileException
            Inherits Exception
            Public Sub New()
                MyBase.New("The file holds no transactions.")
            End Sub
        End Class

        ''' <summary>Date order of QIF (and CSV) dates; the settings keep the digit, 0 being the machine's culture.</summary>
        Public Enum QIFDateFormat
            NoSpecialFormat = 0
            LocalSetting = 0
            USFormat = 1
            US = 1
            UKFormat = 2
            UK = 2
            SAFormat = 3
            ZA = 3
        End Enum

        ''' <summary>The digits are those SetClearStatus reads: 0 non-cleared, 1 pending, 2 cleared.</summary>
        Public Enum CCTransactionStatus
            New_T_Status = 0
            NotCleared = 1
            Cleared = 2
        End Enum

        ''' <summary>The format files (pattern & ".evretix") in each folder and its formats subfolder.</summary>
        Public Shared Function GetCSVExcelFormats(paths() As String, pattern As String) As TranMappings.ExcelCSVMappingFilesDataTable
            Dim tb As New TranMappings.ExcelCSVMappingFilesDataTable, seen As New HashSet(Of String)
            For Each p In paths
                p = FixPath(p)
                For Each d In {p, Path.Combine(p, "formats")}
                    If Not Directory.Exists(d) Then Continue For
                    For Each f In Directory.GetFiles(d, pattern & ".evretix")
                        If seen.Add(Path.GetFullPath(f)) Then tb.AddExcelCSVMappingFilesRow(New TranMappings(f).Field("Description"), f)
                    Next
                Next
            Next
            Return tb
        End Function

        ''' <summary>Callers build paths with "\"; other systems need their own separator.</summary>
        Friend Shared Function FixPath(p As String) As String
            Return If(p, "").Replace("\"c, Path.DirectorySeparatorChar)
        End Function
    End Class
End Namespace
