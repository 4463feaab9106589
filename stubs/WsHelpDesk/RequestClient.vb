' Stand-in for the bank's help-desk web service client, which is not part of this project. It answers
' from HelpDesk.xml, embedded in this assembly, and keeps the deposit requests it is sent for as long
' as the site runs.
Imports System.Data

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class RequestClient

        Private Shared ReadOnly Data As DataSet = LoadData()
        Private Shared ReadOnly Requests As DataTable = NewRequestsTable()

        Private Shared Function LoadData() As DataSet
            Dim ds As New DataSet()
            Using stream = GetType(RequestClient).Assembly.GetManifestResourceStream("HelpDesk.xml")
                ds.ReadXml(stream)
            End Using
            Return ds
        End Function

        Private Shared Function NewRequestsTable() As DataTable
            Dim table As New DataTable("DepositeRequest")
            table.Columns.Add("RequestId", GetType(Integer))
            table.Columns.Add("LoginId", GetType(Integer))
            table.Columns.Add("OrgElementId", GetType(Integer))
            table.Columns.Add("DepositeTypeId", GetType(Integer))
            table.Columns.Add("CurrencyId", GetType(Integer))
            table.Columns.Add("StatementFrequencyId", GetType(Integer))
            table.Columns.Add("ChequeBookRequired", GetType(Short))
            table.Columns.Add("Remarks", GetType(String))
            table.Columns.Add("DepositAmount", GetType(Double))
            table.Columns.Add("PeriodInMonths", GetType(Integer))
            table.Columns.Add("LinkAccountId", GetType(Integer))
            table.Columns.Add("LinkAccountNumber", GetType(String))
            table.Columns.Add("RequestDate", GetType(Date))
            table.Columns.Add("AccountId", GetType(Integer))
            Return table
        End Function

        Public Sub Close()
        End Sub

        ''' <summary>
        ''' A copy of one table of the data, with only the rows that match, so callers never hold the
        ''' shared rows.
        ''' </summary>
        Private Shared Function Answer(tableName As String, match As Func(Of DataRow, Boolean)) As DataSet
            Dim table As DataTable = Data.Tables(tableName).Clone()
            For Each row As DataRow In Data.Tables(tableName).Rows
                If match(row) Then table.ImportRow(row)
            Next
            Dim ds As New DataSet()
            ds.Tables.Add(table)
            Return ds
        End Function

        Public Function GetDepositeType() As DataSet
            Return Answer("DepositeType", Function(row) True)
        End Function

        Public Function GetCurrencyType() As DataSet
            Return Answer("CurrencyType", Function(row) True)
        End Function

        Public Function GetAccStatementFrequency() As DataSet
            Return Answer("AccStatementFrequency", Function(row) True)
        End Function

        ''' <summary>
        ''' The user's checking accounts in the currency: a table with no rows when there are none.
        ''' </summary>
        Public Function GetCheckingAccounts(userId As String, currencyId As String) As DataSet
            Return Answer("CheckingAccount", Function(row) CStr(row("UserId")) = userId AndAlso CStr(row("CurrencyID")) = currencyId)
        End Function

        ''' <summary>
        ''' Stores the request and returns its new number. Returns 0, storing nothing, when a request
        ''' of the same deposit type for the same account is already stored.
        ''' </summary>
        Public Function SaveDepositeRequest(loginId As Integer, orgElementId As Integer, depositeTypeId As Integer, currencyId As Integer, statementFrequencyId As Integer, chequeBookRequired As Short, remarks As String, depositAmount As Double, periodInMonths As Integer, linkAccountId As Integer, linkAccountNumber As String, requestDate As Date, accountId As Integer) As Integer
            SyncLock Requests
                For Each row As DataRow In Requests.Rows
                    If CInt(row("DepositeTypeId")) = depositeTypeId AndAlso CInt(row("AccountId")) = accountId Then Return 0
                Next
                Dim requestId As Integer = Requests.Rows.Count + 1
                Requests.Rows.Add(requestId, loginId, orgElementId, depositeTypeId, currencyId, statementFrequencyId, chequeBookRequired, remarks, depositAmount, periodInMonths, linkAccountId, linkAccountNumber, requestDate, accountId)
                Return requestId
            End SyncLock
        End Function

    End Class

End Namespace
