Imports EVRETIX_Frameworks.CommonClasses

Namespace EVRETIX.DataMap
    ''' <summary>
    ''' Keeps the company configurations (DataMapFile.xml) and each configuration's aliases
    ''' (DataMap_{GroupID}.xml) in one folder, and applies the aliases to imported transactions.
    ''' </summary>
    Public Class DataMapper
        Public Const GroupsFile As String = "DataMapFile.xml"
        Public ReadOnly Folder As String
        Public Property DataMapFile_TB As New DataMap.DMGroupsDataTable
        Public Property DataMap_TB As New DataMap.DataMapsDataTable
        Private _group As DataMap.DMGroupsRow

        ''' <summary>Reads the configurations in folder; a first run gets one active configuration.</summary>
        Public Sub New(folder As String)
            Me.Folder = folder
            Dim f = Path.Combine(folder, GroupsFile)
            If File.Exists(f) Then DataMapFile_TB.ReadXml(f)
            If DataMapFile_TB.Count = 0 Then
                Dim r = DataMapFile_TB.NewDMGroupsRow
                r.GroupID = 1
                r.DisplayName = "Company 1"
                DataMapFile_TB.AddDMGroupsRow(r)
                SaveDataMapFile()
            End If
        End Sub

        ''' <summary>Loads the aliases of configuration groupId into DataMap_TB.</summary>
        Public Sub ReadDataMapFile(groupId As String)
            _group = DataMapFile_TB.Rows.Cast(Of DataMap.DMGroupsRow).First(Function(g) g.GroupID = CInt(groupId))
            DataMap_TB = New DataMap.DataMapsDataTable
            Dim f = AliasFile()
            If File.Exists(f) Then DataMap_TB.ReadXml(f)
        End Sub

        Public Sub SaveDataMap()
            Configuration.Save(Folder, Path.GetFileName(AliasFile()), DataMap_TB)
        End Sub

        ''' <summary>Saves the configurations, naming the alias file of any new one.</summary>
        Public Sub SaveDataMapFile()
            Dim ids = DataMapFile_TB.Select(Function(g) g.GroupID).Where(Function(i) i > 0).ToList
            For Each g In DataMapFile_TB
                If g.GroupID <= 0 Then
                    g.GroupID = If(ids.Count = 0, 1, ids.Max + 1)
                    ids.Add(g.GroupID)
                End If
                If g.FileName = "" Then g.FileName = "DataMap_" & g.GroupID & ".xml"
            Next
            Configuration.Save(Folder, GroupsFile, DataMapFile_TB)
        End Sub

        ''' <summary>Gives configuration groupId the company name as its description (and name when it has none).</summary>
        Public Sub UpdateDescription(groupId As Integer, description As String)
            Dim g = DataMapFile_TB.FirstOrDefault(Function(x) x.GroupID = groupId)
            If g Is Nothing Then
                g = DataMapFile_TB.NewDMGroupsRow
                g.GroupID = groupId
                DataMapFile_TB.AddDMGroupsRow(g)
            End If
            g.Description = description
            If g.DisplayName = "" Then g.DisplayName = description
            SaveDataMapFile()
        End Sub

        ''' <summary>
        ''' Applies the aliases, then the defaults to what is still empty: payee, expense account for a
        ''' negative amount or income account otherwise, and class when classes are shown.
        ''' </summary>
        Public Sub MatchTransactions(table As CommonTables.BankTransactionsDataTable, payee As String, account As String,
                                     incomeAccount As String, tranClass As String, showClasses As Boolean)
            MapTransactions(table)
            For Each t In table
                If t.Status = "Imported" Then Continue For
                If t.Payee = "" Then t.Payee = payee
                If t.Account = "" Then t.Account = If(t.Amount < 0, account, incomeAccount)
                If showClasses AndAlso t.TranClass = "" Then t.TranClass = tranClass
            Next
        End Sub

        ''' <summary>
        ''' Every alias whose memo pieces (separated by %) all occur in a transaction's memo, ignoring
        ''' case, sets that transaction's non-empty fields; a later alias overrides an earlier one.
        ''' </summary>
        Public Sub MapTransactions(table As CommonTables.BankTransactionsDataTable)
            If table Is Nothing Then Exit Sub
            For Each t In table
                ' A row holding a split or bills keeps its hand-set payee and marker.
                If t.Status = "Imported" OrElse t.TranItems <> "" Then Continue For
                Dim memo = t.Memo.ToUpper
                For Each a As DataRow In DataMap_TB.Rows
                    If Not a("Memo").ToString.ToUpper.Split("%"c).All(Function(p) memo.Contains(p)) Then Continue For
                    For Each c In {"Payee", "Account", "TranClass", "CustomerJob", "Location", "ItemRef"}
                        If a(c).ToString <> "" Then t(c) = a(c)
                    Next
                Next
            Next
        End Sub

        Private Function AliasFile() As String
            If _group Is Nothing Then ReadDataMapFile(DataMapFile_TB(0).GroupID)
            If _group.FileName = "" Then SaveDataMapFile()
            Return Path.Combine(Folder, _group.FileName)
        End Function
    End Class
End Namespace
