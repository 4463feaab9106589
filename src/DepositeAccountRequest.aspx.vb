' Runs a web page where help-desk staff request a new deposit account for the customer held in
' session. On first load it fills the deposit type, currency and statement frequency lists from
' the help-desk request service. Picking a deposit type shows the rows that type needs, and
' picking a currency reloads the linked checking accounts in that currency. Save checks the fields
' for the chosen type, reads the customer and account ids from session, sends one request and
' resets the form. Each service call opens its own client and closes it after that one call.
Imports System.Data
Imports System.ServiceModel
Imports System.Web
Imports MelleLio.WsHelpDesk.Proxy
Imports System.Web.UI
Imports Pelravia.Bank
Imports Pelravia.UserControls

Public Class DepositeAccountRequest
    Inherits System.Web.UI.Page

#Region "Page Events" 
    ''' <summary>
    ''' The lists are loaded only on the first request, so the selections made before a postback are
    ''' kept rather than rebound to their defaults.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            PopulateDepositeType()
            PopulateCurrencyType()
            PopulateAccountStatementFrequency()
            ' Update and Delete stay hidden; this page only creates requests.
            uxUpdate.Visible = False
            uxDelete.Visible = False
            uxDepositeType.Focus()
        End If
        ' Runs on every request, postbacks included, so the page is never kept in the browser
        ' history.
        Response.Cache.SetCacheability(HttpCacheability.Server)
        Response.Cache.SetAllowResponseInBrowserHistory(False)
    End Sub

#End Region


#Region "Methods"
    ''' <summary>
    ''' The list shows Description and posts CodeId. ValidateDepositDetails treats index 0 as no
    ''' choice, so the first row the service returns acts as the placeholder.
    ''' </summary>
    Private Sub PopulateDepositeType()
        Try
            Dim dsDepositeType As DataSet
            Dim objRequestClient As New MelleLio.WsHelpDesk.Proxy.RequestClient

            dsDepositeType = objRequestClient.GetDepositeType()
            ' The client is closed before binding because the DataSet is already fully returned.
            objRequestClient.Close()

            uxDepositeType.DataSource = dsDepositeType
            uxDepositeType.DataTextField = "Description"
            uxDepositeType.DataValueField = "CodeId"
            uxDepositeType.DataBind()

        Catch ex As Exception
            ' A failed call leaves the list empty and shows the error instead of failing the page.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateCurrencyType()
        Try
            Dim dsCurrencyType As DataSet
            Dim objRequestClient As New MelleLio.WsHelpDesk.Proxy.RequestClient

            dsCurrencyType = objRequestClient.GetCurrencyType()
            objRequestClient.Close()

            ' The list shows CurrencyDescription and posts CurrencyID, which the currency handlers
            ' read as a number.
            uxCurrencyType.DataSource = dsCurrencyType
            uxCurrencyType.DataTextField = "CurrencyDescription"
            uxCurrencyType.DataValueField = "CurrencyID"
            uxCurrencyType.DataBind()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateAccountStatementFrequency()
        Try
            Dim dsAccountStatementFrequency As DataSet
            Dim objRequestClient As New MelleLio.WsHelpDesk.Proxy.RequestClient

            dsAccountStatementFrequency = objRequestClient.GetAccStatementFrequency()
            objRequestClient.Close()

            uxAccStatementFrequency.DataSource = dsAccountStatementFrequency
            uxAccStatementFrequency.DataTextField = "Description"
            uxAccStatementFrequency.DataValueField = "CodeId"
            uxAccStatementFrequency.DataBind()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Called only after the currency changes, to list the user's checking accounts in that
    ''' currency.
    ''' </summary>
    Private Sub PopulateCurrentAccountList()
        Try
            Dim dsCheckingAccounts As DataSet

            ' A value of 0 means no currency is chosen. A value that is not a number throws here
            ' and is shown as a message.
            If CDbl(uxCurrencyType.SelectedValue) <> 0 Then
                Dim objRequestClient As New MelleLio.WsHelpDesk.Proxy.RequestClient

                dsCheckingAccounts = objRequestClient.GetCheckingAccounts(SessionHelper.User.UserId, uxCurrencyType.SelectedValue)
                objRequestClient.Close()

                ' The list is reset to a single "select" item at index 0, and the accounts of this
                ' currency, if any, are appended after it. Validation for type 75 rejects "select".
                uxLinkCheckingAccount.Items.Clear()
                uxLinkCheckingAccount.Items.Add(New System.Web.UI.WebControls.ListItem("select", 0))
                ' Guards an empty result: with no table or no rows, only the "select" item
                ' remains.
                If dsCheckingAccounts.Tables.Count > 0 AndAlso dsCheckingAccounts.Tables(0).Rows.Count > 0 Then
                    uxLinkCheckingAccount.DataSource = dsCheckingAccounts
                    uxLinkCheckingAccount.DataTextField = "AccountNumber"
                    uxLinkCheckingAccount.DataValueField = "AccountID"
                    uxLinkCheckingAccount.DataBind()
                End If
            Else
                MessageBox.Show("Please select Currency Type.")
                uxLinkCheckingAccount.Items.Clear()
                uxLinkCheckingAccount.Items.Add(New System.Web.UI.WebControls.ListItem("select", 0))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "Control Events"
    ''' <summary>
    ''' Nothing is sent unless validation passes. Any exception, from session, parsing or the
    ''' service, is shown as a message and leaves the form as it was.
    ''' </summary>
    Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSave.Click

        Try
            Dim AccountNumber As String
            Dim AccountId As Integer
            If ValidateDepositDetails() Then
                Dim CustomerId As String
                ' A missing session key fails on ToString, and a non-numeric value fails in
                ' Convert.ToInt32. Both are caught below.
                CustomerId = Session.Item("HelpDesk_CustomerId").ToString()
                Dim iCustomerId As Integer = Convert.ToInt32(CustomerId)

                Dim LoginId As String = SessionHelper.User.UserId
                Dim iLoginid As Integer = Convert.ToInt32(LoginId)

                AccountNumber = Session.Item("HelpDesk_AccountId").ToString()
                AccountId = Convert.ToInt32(AccountNumber)

                Dim objRequestClient As New MelleLio.WsHelpDesk.Proxy.RequestClient
                ' The amount is read in the page's culture, separators included: one that is not a
                ' number is caught and shown as a message, and nothing is sent. Val reads only the
                ' leading number of the period. The cheque book flag is sent as 1 or 0.
                Dim RequestId As Integer = objRequestClient.SaveDepositeRequest(iLoginid, SessionHelper.SelectedAccountOrgElementId, uxDepositeType.SelectedValue, uxCurrencyType.SelectedValue, uxAccStatementFrequency.SelectedValue, CType(IIf(uxChequeBookrequired.Checked, 1, 0), Short), uxRemarks.Text, Double.Parse(uxDepositAmount.Text, System.Globalization.NumberStyles.Number), Val(uxPeriodInMonths.Text), uxLinkCheckingAccount.SelectedValue, uxLinkCheckingAccount.SelectedItem.Text, Date.Now, AccountId)
                objRequestClient.Close()
                ' The service returns a positive id for a new request; zero or less is taken to
                ' mean one is already in process.
                If RequestId > 0 Then
                    MessageBox.Show("Application Accepted Successfully and your Request Id is " & Convert.ToString(RequestId) & " ")
                Else
                    MessageBox.Show("Deposit Account Request already in process.")
                End If
                ' The form is cleared after either answer from the service, but not when
                ' validation fails or an exception occurs.
                Clear()
                uxDepositeType.SelectedIndex = 0
                uxDepositeType.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one message is shown. Type and
    ''' currency are always required. Types 78 and 79 need a statement frequency, type 75 needs a
    ''' linked account, a period and an amount, and any other type passes.
    ''' </summary>
    Private Function ValidateDepositDetails() As Boolean
        If uxDepositeType.SelectedIndex = 0 Then
            MessageBox.Show("Select Deposit Type")
            Return False
        ElseIf uxCurrencyType.SelectedIndex = 0 Then
            MessageBox.Show("Select Currency")
            Return False
        End If

        Select Case uxDepositeType.SelectedValue
            Case 78, 79
                If uxAccStatementFrequency.SelectedIndex = 0 Then
                    MessageBox.Show("Select Account Statement Frequency")
                    Return False
                End If
            Case 75
                If uxLinkCheckingAccount.SelectedIndex = 0 Then
                    MessageBox.Show("Select Link Checking Account")
                    Return False
                ElseIf uxPeriodInMonths.Text = String.Empty Then
                    MessageBox.Show("Select Period in Months")
                    Return False
                ElseIf uxDepositAmount.Text = String.Empty Then
                    MessageBox.Show("Select Deposit Amount")
                    Return False
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Row visibility is left unchanged. Setting SelectedIndex from code raises no
    ''' SelectedIndexChanged, so the rows shown still follow the last type the user picked.
    ''' </summary>
    Private Sub Clear()

        Try
            uxDepositeType.SelectedIndex = 0
            uxCurrencyType.SelectedIndex = 0
            uxAccStatementFrequency.SelectedIndex = 0
            uxLinkCheckingAccount.SelectedIndex = 0
            uxPeriodInMonths.Text = ""
            uxDepositAmount.Text = ""
            uxChequeBookrequired.Checked = False
            uxRemarks.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click
        Clear()
    End Sub
    ''' <summary>
    ''' The guard skips the case where nothing is selected. The rows shown for each type match the
    ''' fields ValidateDepositDetails requires for it.
    ''' </summary>
    Private Sub uxDepositeType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxDepositeType.SelectedIndexChanged
        If uxDepositeType.SelectedIndex <> -1 Then
            Select Case uxDepositeType.SelectedValue
                Case 78, 79
                    uxAccFreqRow.Visible = True
                    uxChequebookRow.Visible = True
                    uxLinkAccRow.Visible = False
                    uxPeriodRow.Visible = False
                    uxDepAmountRow.Visible = False
                Case 75
                    uxAccFreqRow.Visible = False
                    uxChequebookRow.Visible = False
                    uxLinkAccRow.Visible = True
                    uxPeriodRow.Visible = True
                    uxDepAmountRow.Visible = True
                Case Else
                    uxAccFreqRow.Visible = False
                    uxChequebookRow.Visible = False
                    uxLinkAccRow.Visible = False
                    uxPeriodRow.Visible = False
                    uxDepAmountRow.Visible = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Populate methods, this conversion is not inside a Try. A zero currency resets the
    ''' linked accounts to the single "select" item, so an account from another currency cannot stay
    ''' selected.
    ''' </summary>
    Private Sub uxCurrencyType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCurrencyType.SelectedIndexChanged
        If CDbl(uxCurrencyType.SelectedValue) <> 0 Then
            PopulateCurrentAccountList()
        Else
            uxLinkCheckingAccount.Items.Clear()
            uxLinkCheckingAccount.Items.Add(New System.Web.UI.WebControls.ListItem("select", 0))
        End If
    End Sub


#End Region
End Class
