Imports EVRETIX_Frameworks.CommonClasses

Namespace AuditLog
    ''' <summary>
    ''' Rows are plain TypedRow, so Write and Read address entries by column name, as r("ID") does.
    ''' </summary>
    Public Class AuditLogDataTable
        Inherits TypedTable(Of TypedRow)
        Public Sub New()
            ' ID is declared integer (:I), which Write's maximum relies on. The column order here
            ' is the order in which Write passes its values to Rows.Add.
            MyBase.New("AuditLog", "ID:I,SessionID,UserID,Severity:I,MachineName,TimeStamp:T,Action,Title,BusinessID:I,FSPID:I,FK_TRNID,Details")
        End Sub
    End Class

    ''' <summary>The audit log, an XML file (AuditLog.xml) in the program's data folder.</summary>
    Public Class AuditLogFile
        Public ReadOnly FileName As String

        Public Sub New(folder As String)
            ' The path is fixed once, and Read and Write both use it.
            FileName = Path.Combine(folder, "AuditLog.xml")
        End Sub

        ''' <summary>Adds one entry and saves the log.</summary>
        Public Sub Write(sessionID As String, userID As String, severity As Integer, machineName As String, timeStamp As Date,
                         action As String, title As String, businessID As Integer, fspID As Integer, fkTrnID As String, details As String)
            Dim t = Read()
            ' Every Write reloads and resaves the whole file. The new ID is the highest stored ID
            ' plus one, or 1 for an empty log: stored IDs 1, 2 and 5 give 6.
            Dim id = If(t.Count = 0, 1, t.Max(Function(r) CInt(r("ID"))) + 1)
            t.Rows.Add(id, sessionID, userID, severity, machineName, timeStamp, action, title, businessID, fspID, fkTrnID, details)
            Configuration.Save(Path.GetDirectoryName(FileName), Path.GetFileName(FileName), t)
        End Sub

        ''' <summary>All entries, oldest first.</summary>
        Public Function Read() As AuditLogDataTable
            Dim t As New AuditLogDataTable
            ' With no file yet the table stays empty, so the first Write numbers its entry 1 and
            ' creates the file.
            If File.Exists(FileName) Then t.ReadXml(FileName)
            Return t
        End Function
    End Class
End Namespace
