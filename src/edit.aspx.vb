Imports System.ComponentModel
Imports System.DirectoryServices
Imports System.DirectoryServices.Protocols
Imports System.DirectoryServices.AccountManagement
Imports System.Globalization
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports Telerik.Web.UI.Barcode.Modes
Imports System.Web.UI
Imports System.Diagnostics.Eventing.Reader
Imports System.Xml

Public Class admin_passwordresetportal_users_edit
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page controls bound from the markup; WithEvents lets the Handles clauses on the handlers
    ''' below attach to their Click, SelectedIndexChanged, AjaxRequest and NeedDataSource events.
    ''' </summary>
    Protected WithEvents litHead As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents RadCodeBlock1 As Global.Telerik.Web.UI.RadCodeBlock
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents RadScriptManager1 As Global.Telerik.Web.UI.RadScriptManager
    Protected WithEvents RadAjaxManager1 As Global.Telerik.Web.UI.RadAjaxManager
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents UserLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents RadCodeBlock2 As Global.Telerik.Web.UI.RadCodeBlock
    Protected WithEvents RadTabStrip1 As Global.Telerik.Web.UI.RadTabStrip
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents UserID As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents FirstName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Surname As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents EmailAddress As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents UserPrincipalName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Office As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Department As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents EnrolledImage As Global.System.Web.UI.WebControls.Image
    Protected WithEvents EnrolledLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents AccountDisabledLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents badPwdCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents PasswordNeverExpiresLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents CannotChangePasswordLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents LastLogon As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents PwdLastSet As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents UnlockAccountCheckbox As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents AccountLockoutLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Password As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ConfirmPassword As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Reason list whose item value "0" marks the Other entry; ResetReasons_SelectedIndexChanged,
    ''' SaveButton_Click and the audit text in ResetUserPassword all test for that value.
    ''' </summary>
    Protected WithEvents ResetReasons As Global.Telerik.Web.UI.RadComboBox
    Protected WithEvents OtherReason As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ChangePasswordFirstLoginCheckbox As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents AccountDetailsPage As Global.Telerik.Web.UI.RadPageView
    Protected WithEvents PINNumber As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Values "0" and "2" are treated as time-based and every other value as counter-based when the
    ''' TOTP and HOTP boxes are enabled, and each of "0", "1" and "2" picks its own otpauth URI
    ''' form.
    ''' </summary>
    Protected WithEvents OTPType As Global.Telerik.Web.UI.RadComboBox
    Protected WithEvents TOTPTimeStep As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TOTPClockDrift As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HOTPUserCounter As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HOTPOTPDigits As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents OTPSecretKey As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ShowOTPSecretButton As Global.Telerik.Web.UI.RadButton
    Protected WithEvents GenerateOTPSecretButton As Global.Telerik.Web.UI.RadButton
    Protected WithEvents ClearOTPSecretButton As Global.Telerik.Web.UI.RadButton
    Protected WithEvents OTPBarcode As Global.Telerik.Web.UI.RadBarcode
    Protected WithEvents OneTimePasswordSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SecretKeyLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents SecretKey As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ShowGoogleKeyButton As Global.Telerik.Web.UI.RadButton
    Protected WithEvents GenerateGoogleKeyButton As Global.Telerik.Web.UI.RadButton
    Protected WithEvents ClearGoogleKeyButton As Global.Telerik.Web.UI.RadButton
    Protected WithEvents RadBarcode1 As Global.Telerik.Web.UI.RadBarcode
    Protected WithEvents GoogleAuthenticatorSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents RADIUSUserName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents RADIUSSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SecurIDUserID As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SecurIDSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents AuthAnvilUsername As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents AuthAnvilSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DuoUsername As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DuoSecuritySettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SafeNetUserName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SafeNetSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents TempPinCodeEmailAddress As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents EmailTempPinCodeSettings As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents VerificationsPage As Global.Telerik.Web.UI.RadPageView
    Protected WithEvents QueryEventLogsButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents loadingImage1 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents EventLogLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents RadGrid2 As Global.Telerik.Web.UI.RadGrid
    Protected WithEvents RadPageView1 As Global.Telerik.Web.UI.RadPageView
    Protected WithEvents RadMultiPage1 As Global.Telerik.Web.UI.RadMultiPage
    Protected WithEvents SaveButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents CancelButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents RegularExpressionValidator3 As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator4 As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator5 As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator6 As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RequiredFieldValidator3 As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RequiredFieldValidator4 As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RequiredFieldValidator5 As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RequiredFieldValidator6 As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidationSummary1 As Global.System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents MainPanel As Global.Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents QueryEventLogsButton2 As Global.System.Web.UI.WebControls.LinkButton
    ''' <summary>
    ''' Holds the Base32 form of the byte key kept in Session GoogleTFSecretKey; PopulateFields and
    ''' GenerateGoogleKeyButton_Click build the QR text from it and copy it into SecretKey.
    ''' </summary>
    Protected WithEvents HiddenGoogleSecretKey As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Privileged directory password loaded by QueryDomainDetails. As an instance field it is
    ''' Nothing at the start of every request, so any request that binds to the directory must call
    ''' QueryDomainDetails first; cancel and save set it back to Nothing.
    ''' </summary>
    Private pw As System.Security.SecureString = Nothing
    ''' <summary>
    ''' Password of the event-log account, loaded by QueryDomainDomainControllers and passed as a
    ''' SecureString to EventLogSession in CheckEventLogs; like pw it does not carry over between
    ''' requests.
    ''' </summary>
    Private pwEventLog As System.Security.SecureString = Nothing

    ''' <summary>
    ''' Only the first request runs the access check and the full load; postbacks just re-seed the
    ''' value attribute of the masked text boxes.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)
            litHead.Text = System.Environment.NewLine + Passwordstate.Common.ReturnCSSStyling()

            ' Users without the PR User Account Management role are redirected, and passing True
            ' ends the response so none of the loading below runs for them.
            If Passwordstate.SecurityAdmin.QueryIfSecurityAdminRole("PR User Account Management") = False Then
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If

            ' Order matters: PopulateFields sets ForSID, QueryDomainDetails must fill pw and the
            ' FQDN values before QueryUsersADDetails binds, and QueryDomainDomainControllers must
            ' set DomainControllers before UpdateEventLogFieldsButton tests it.
            PopulateFields()
            PopulateResetReasons()
            QueryDomainDetails()
            QueryDomainDomainControllers()
            QueryUsersADDetails()
            UpdateEventLogFieldsButton()


            ' When Session marks this node as passive, the save link is disabled and its client
            ' script removed, so edits cannot be submitted from it.
            If Session("PassiveNode") = True Then
                SaveButton.Enabled = False
                SaveButton.OnClientClick = Nothing
                SaveButton.CssClass = "stLink2_Disabled"
            End If
        Else
            ' A TextBox in Password mode does not render its Text back to the browser, so copying
            ' Text into the value attribute keeps typed or loaded secrets, the PIN and both
            ' password fields filled across postbacks.
            SecretKey.Attributes.Add("value", SecretKey.Text)
            OTPSecretKey.Attributes.Add("value", OTPSecretKey.Text)
            PINNumber.Attributes.Add("value", PINNumber.Text)
            Password.Attributes.Add("value", Password.Text)
            ConfirmPassword.Attributes.Add("value", ConfirmPassword.Text)
        End If
    End Sub

    ''' <summary>
    ''' Builds the reason list from QueryResetReasons in table order, appends an Other item with
    ''' value "0", then sorts by text, so Other lands in alphabetical position rather than last.
    ''' Example: rows "Locked" and "Forgot" plus Other end up as Forgot, Locked, Other.
    ''' </summary>
    Public Sub PopulateResetReasons()
        Dim i As Integer = 0
        Dim dt As System.Data.DataTable = PasswordResetPortal.User.QueryResetReasons()
        For Each dr As System.Data.DataRow In dt.Rows
            Dim ReasonRow As New RadComboBoxItem()
            ReasonRow.Text = dr("Reason")
            ReasonRow.Value = dr("ReasonID")
            ' The counter i always points one past the last inserted item, so rows keep their
            ' table order until SortItems runs.
            ResetReasons.Items.Insert(i, ReasonRow)
            i = i + 1
        Next
        Dim otherRow As New RadComboBoxItem()
        otherRow.Text = "Other"
        otherRow.Value = "0"
        ResetReasons.Items.Insert(i, otherRow)

        ResetReasons.DataBind()
        ResetReasons.SortItems()
    End Sub

    ''' <summary>
    ''' Sets the event-log link and status label from three states: no domain controllers (link
    ''' disabled), a sync flagged as running (link disabled), or idle, where the label shows when
    ''' logs were last queried. It must run after QueryDomainDomainControllers, which sets
    ''' DomainControllers.
    ''' </summary>
    Public Sub UpdateEventLogFieldsButton()
        ' With late binding an unset Session value also compares equal to an empty string, so both
        ' a missing and an empty controller list disable the link.
        If Session("DomainControllers") = "" Then
            QueryEventLogsButton.Enabled = False
            QueryEventLogsButton.OnClientClick = Nothing
            QueryEventLogsButton.CssClass = "stLink2_Disabled"
            EventLogLabel.Text = "There are no Domain Controllers associated with the domain for this user, preventing querying of Event Logs."
            EventLogLabel.ForeColor = Drawing.Color.Red
            Exit Sub
        Else
            ' Called before the sync flag and last-check time are read from Session below, so
            ' those reads see whatever this call loads.
            PasswordResetPortal.SystemSetting.QuerySystemSettingsSessionVariables()

            If Session("EventLogSyncInProgress") = True Then
                QueryEventLogsButton.Enabled = False
                QueryEventLogsButton.OnClientClick = Nothing
                QueryEventLogsButton.CssClass = "stLink2_Disabled"
                EventLogLabel.Text = "Query of Event Log(s) is currently in progress, preventing querying on this page."
                EventLogLabel.ForeColor = Drawing.Color.Red
            Else
                If System.Web.HttpContext.Current.Session("LastEventLogCheck") = "" Then
                    EventLogLabel.Text = "Event Log(s) have not being queried yet."
                    EventLogLabel.ForeColor = Drawing.Color.Red
                Else
                    ' A non-empty UserCultureInfo overrides the site CultureInfo for date
                    ' formatting; both Session values must be present, because ToString is called
                    ' on each.
                    Dim objDateTimeFormat As DateTimeFormatInfo = New CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
                    If Session("UserCultureInfo").ToString() <> "" Then
                        objDateTimeFormat = New CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
                    End If

                    ' LastEventLogCheck is converted to DateTime here, so the Session value must
                    ' be a date or text that converts to one.
                    Dim lastCheckTime As DateTime = System.Web.HttpContext.Current.Session("LastEventLogCheck")
                    EventLogLabel.Text = "Querying of Event Log(s) was last performed at " & lastCheckTime.ToString(objDateTimeFormat) & "."
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the target user's NetBIOS domain from ForUserID and loads that domain's settings
    ''' and privileged credentials into Session and pw. If several rows come back the last one wins;
    ''' with none, Session values and pw keep what they held, and pw is Nothing on a fresh request.
    ''' </summary>
    Public Sub QueryDomainDetails()
        Dim ForUserNetBIOSName As String = ""
        ' QueryDomainDomainControllers repeats this same lookup, so both methods key on the same
        ' domain.
        ForUserNetBIOSName = Passwordstate.User.GetDomainNetBIOSFromUserID(Session("ForUserID"))

        Dim dt As New System.Data.DataTable
        dt = PasswordResetPortal.ActiveDirectory.QueryDomainAndPrivAccount(ForUserNetBIOSName)

        For Each dr As System.Data.DataRow In dt.Rows
            Session("PrivilegedAccountUserName") = dr("UserName").ToString
            ' The password is kept only as a SecureString in pw, not in Session; it becomes plain
            ' text again only at the moment a directory bind needs it.
            pw = Passwordstate.Common.ConvertToSecureString(dr("Password"))
            Session("ADDomainLDAP") = dr("ADDomainLDAP").ToString
            Session("ADDomainNetBIOS") = dr("ADDomainNetBIOS").ToString
            Session("FQDN") = dr("FQDN").ToString
            ' A non-empty DomainControllerFQDN is preferred over FQDN as the bind target in both
            ' QueryUsersADDetails and ResetUserPassword.
            Session("DomainControllerFQDN") = dr("DomainControllerFQDN").ToString
        Next

        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the domain's controller list and the event-log account for CheckEventLogs. The list is
    ''' stored as one string, split on line breaks later; with no rows it is set to empty, which
    ''' UpdateEventLogFieldsButton treats as no controllers.
    ''' </summary>
    Public Sub QueryDomainDomainControllers()
        Dim ForUserNetBIOSName As String = ""
        ForUserNetBIOSName = Passwordstate.User.GetDomainNetBIOSFromUserID(Session("ForUserID"))

        Dim dt As New System.Data.DataTable
        dt = PasswordResetPortal.ActiveDirectory.QueryDomainControllers(ForUserNetBIOSName)

        'This will only be empty if we cannot determine of a domain controller via NLTest.exe
        If dt.Rows.Count > 0 Then
            For Each dr As System.Data.DataRow In dt.Rows
                Session("DomainControllers") = dr("DomainControllers").ToString
                Session("EventLogPrivilegedAccountUserName") = dr("UserName").ToString
                ' With several rows only the last row's controller string, account and password
                ' are kept.
                pwEventLog = Passwordstate.Common.ConvertToSecureString(dr("Password"))
            Next
        Else
            Session("DomainControllers") = ""
        End If

        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Looks the user up live in the directory over LDAPS with the privileged account and fills the
    ''' read-only detail labels and their status colours. Every exception is caught: a bad-password
    ''' message sends the browser to the domain error page, and anything else is stored in Session
    ''' and logged, leaving the labels partly filled.
    ''' </summary>
    Public Sub QueryUsersADDetails()
        Try
            Dim dateTimeFormats As DateTimeFormatInfo
            Dim domain, username As String
            Dim ShowFields As Boolean = False

            Dim sArray As String() = LCase(Session("ForUserID")).Split(New Char() {"\"c})

            domain = sArray(0)
            username = sArray(1)

            dateTimeFormats = New CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
            If Session("UserCultureInfo").ToString() <> "" Then
                dateTimeFormats = New CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
            End If

            Dim directoryPath As String = ""

            ' Binds to the configured controller when there is one, otherwise to the domain FQDN;
            ' either way ":636" is appended so the context reaches the LDAPS port used with the
            ' SecureSocketLayer option.
            If Session("DomainControllerFQDN") = "" Then
                directoryPath = Session("FQDN")
            Else
                directoryPath = Session("DomainControllerFQDN")
            End If

            ' Negotiate together with SecureSocketLayer makes the bind authenticate and encrypt
            ' over SSL; pw is turned into plain text only for this constructor call.
            Using context As PrincipalContext = New PrincipalContext(ContextType.Domain, directoryPath & ":636", Nothing, ContextOptions.Negotiate Or ContextOptions.SecureSocketLayer, Session("PrivilegedAccountUserName").ToString(), Passwordstate.Common.ConvertSecureStringToString(pw))
                ' The search is by sAMAccountName in the bound domain, using the lowercased name
                ' from ForUserID. Nothing means no match and leaves ShowFields False.
                Using foundUser As UserPrincipal = UserPrincipal.FindByIdentity(context, IdentityType.SamAccountName, username)
                    'If user has been found in the Currentdomain, that means the user is current in AD, we are good to continue
                    If Not (foundUser Is Nothing) Then
                        ShowFields = True

                        Dim givenname As String = foundUser.GivenName
                        Dim userSurname As String = foundUser.Surname

                        ' The displayed ID is rebuilt from ADDomainNetBIOS and the sAMAccountName
                        ' the directory returned, then lowercased.
                        username = LCase(Session("ADDomainNetBIOS") & "\" & foundUser.SamAccountName)

                        ' Directory values are HTML-encoded before going into labels, because a
                        ' Label renders its Text as raw markup.
                        UserID.Text = Server.HtmlEncode(username)
                        FirstName.Text = Server.HtmlEncode(givenname)
                        Surname.Text = Server.HtmlEncode(userSurname)
                        badPwdCount.Text = foundUser.BadLogonCount

                        ' Need to do the following to retrieve a couple of attributes not in UserPrincipal object
                        Dim underlyingObject As DirectoryEntry = TryCast(foundUser.GetUnderlyingObject(), DirectoryEntry)

                        ' Office and department come from the raw entry and are set only when the
                        ' attribute exists, so a missing attribute leaves the label as the markup
                        ' set it.
                        If underlyingObject.Properties.Contains("physicalDeliveryOfficeName") Then
                            Office.Text = Server.HtmlEncode(underlyingObject.Properties("physicalDeliveryOfficeName").Value.ToString())
                        End If
                        If underlyingObject.Properties.Contains("department") Then
                            Department.Text = Server.HtmlEncode(underlyingObject.Properties("department").Value.ToString())
                        End If

                        ' Account Disabled
                        '-----------------
                        If foundUser.Enabled = False Then
                            AccountDisabledLabel.Text = "Yes"
                            AccountDisabledLabel.ForeColor = System.Drawing.Color.Red
                        Else
                            AccountDisabledLabel.Text = "No"
                            AccountDisabledLabel.ForeColor = System.Drawing.Color.MediumSeaGreen
                        End If

                        ' Password Never Expries
                        '-----------------------
                        If foundUser.PasswordNeverExpires = True Then
                            ' This is only enabled for non-enabled OTP Types, Note that if the password is set to never expire, then the 
                            ' checkbox is disabled in the CreateAccount() method, we do this because we are responsibily enforcing this option
                            ' and we cannot unlock it at first login - this is a function of Microsoft's AD Implementation only, not ours in the code
                            ChangePasswordFirstLoginCheckbox.Enabled = False
                            ChangePasswordFirstLoginCheckbox.ToolTip = "You cannot use this option when the option Password Never Expires is set for the account"

                            PasswordNeverExpiresLabel.Text = "Option is set (not recommended)"
                            PasswordNeverExpiresLabel.ForeColor = System.Drawing.Color.Red
                        Else
                            PasswordNeverExpiresLabel.Text = "Option is not set"
                            PasswordNeverExpiresLabel.ForeColor = System.Drawing.Color.MediumSeaGreen
                        End If

                        ' User Cannot Change Password
                        '----------------------------
                        If foundUser.UserCannotChangePassword = True Then
                            ' This is only enabled for non-enabled OTP Types, Note that if the user cannot change password, then the 
                            ' checkbox is disabled in the CreateAccount() method, we do this because we are responsibily enforcing this option
                            ' and we cannot unlock it at first login - this is a function of Microsoft's AD Implementation only, not ours in the code
                            ChangePasswordFirstLoginCheckbox.Enabled = False
                            ' Either flag disables the checkbox; with both set, the tooltip ends
                            ' up as this cannot-change text, because it is assigned after the
                            ' never-expires one.
                            ChangePasswordFirstLoginCheckbox.ToolTip = "You cannot use this option when the option User Cannot Change Password is set for the account"

                            CannotChangePasswordLabel.Text = "Option is set (not recommended)"
                            CannotChangePasswordLabel.ForeColor = System.Drawing.Color.Red
                        Else
                            CannotChangePasswordLabel.Text = "Option is not set"
                            CannotChangePasswordLabel.ForeColor = System.Drawing.Color.MediumSeaGreen
                        End If

                        ' Last Logon
                        '-----------
                        If (foundUser.LastLogon.ToString() <> "") Then
                            ' LastLogon is a nullable date. An empty value gives an empty string
                            ' from ToString and falls to the else branch, and a value whose
                            ' default text contains year 0001 is also shown as never; real values
                            ' are shifted to local time and formatted with the chosen culture.
                            Dim lastLogonTime As DateTime = CType(foundUser.LastLogon, DateTime)
                            If lastLogonTime.ToString().ToLower() = "12:00:00 am" Or lastLogonTime.ToString().Contains("0001") Then
                                LastLogon.Text = "Never Logged On"
                            Else
                                LastLogon.Text = lastLogonTime.ToLocalTime().ToString(dateTimeFormats)
                            End If
                        Else
                            LastLogon.Text = "Never Logged On"
                        End If

                        ' PWD Last Set
                        '-------------
                        If (foundUser.LastPasswordSet.ToString() <> "") Then
                            ' Same handling as LastLogon, applied to LastPasswordSet.
                            Dim pwdLastSetTime As DateTime = CType(foundUser.LastPasswordSet, DateTime)
                            If pwdLastSetTime.ToString().ToLower() = "12:00:00 am" Or pwdLastSetTime.ToString().Contains("0001") Then
                                PwdLastSet.Text = "Password Never Set"
                            Else
                                PwdLastSet.Text = pwdLastSetTime.ToLocalTime().ToString(dateTimeFormats)
                            End If
                        Else
                            PwdLastSet.Text = "Password Never Set"
                        End If

                        ' Account Lockout Time
                        '---------------------
                        If foundUser.IsAccountLockedOut() Then
                            ' AccountLockoutTime is read only inside the branch where
                            ' IsAccountLockedOut returned True.
                            Dim lockoutTime As DateTime = CType(foundUser.AccountLockoutTime, DateTime)
                            AccountLockoutLabel.Text = " Locked at " & lockoutTime.ToLocalTime().ToString(dateTimeFormats)
                            AccountLockoutLabel.ForeColor = System.Drawing.Color.Red
                        Else
                            AccountLockoutLabel.Text = " (Account is not locked)"
                            AccountLockoutLabel.ForeColor = System.Drawing.Color.MediumSeaGreen
                        End If
                    End If
                End Using
            End Using

            ' ShowFields stays False when the search found nothing, so the admin sees an alert
            ' rather than blank labels.
            If ShowFields = False Then
                RadAjaxManager1.Alert("There appears to be an issue qyering Active Directory for this user's account details - user could not be found in Active Directory.")
                Exit Sub
            End If
        Catch ex As Exception
            ' The message is matched case-insensitively on "password is incorrect" to tell a bad
            ' privileged password from other failures; Redirect with True ends the request.
            If ex.Message.ToLower.Contains("password is incorrect") Then
                Response.Redirect("/error/ssdomainerror.aspx", True)
            Else
                System.Web.HttpContext.Current.Session("ErrorCode") = ex.Message
                System.Web.HttpContext.Current.Session("stacktrace") = ex.StackTrace.ToString
                Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace.ToString, "Error")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Picking Other (value "0") clears and enables the free-text box; any other reason disables it
    ''' and fills it with a grey italic placeholder. Clearing matters because SaveButton_Click
    ''' requires OtherReason to be non-empty only for value "0", and the placeholder text would
    ''' otherwise pass that test.
    ''' </summary>
    Private Sub ResetReasons_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles ResetReasons.SelectedIndexChanged
        If ResetReasons.SelectedValue = "0" Then
            OtherReason.Enabled = True
            OtherReason.Text = ""
            OtherReason.Font.Italic = False
            OtherReason.ForeColor = Drawing.Color.Empty
            OtherReason.Focus()
        Else
            OtherReason.Enabled = False
            OtherReason.Text = "-- Specify other reason --"
            OtherReason.Font.Italic = True
            OtherReason.ForeColor = Drawing.Color.DimGray
        End If
    End Sub

    ''' <summary>
    ''' Converts the userAccountControl integer to a UserFlags name. The enum has no Flags
    ''' attribute, so ToString names only exact member values: 512 gives "NormalAccount" and 66048
    ''' gives "PasswordDoesNotExpireEnabled", but 514 (512 + 2) matches no member and comes back as
    ''' "514". An entry with no NativeGuid returns an empty string.
    ''' </summary>
    Private Function QueryUACFlags(ByVal de As DirectoryEntry) As String
        If de.NativeGuid Is Nothing Then
            Return ""
        End If

        Dim PasswordFlags As UserFlags = CType(de.Properties("userAccountControl").Value, UserFlags)
        Return PasswordFlags.ToString()
    End Function

    ''' <summary>
    ''' Reads one integer attribute by running a base-scope search on the entry itself with a
    ''' presence filter; attr "pwdLastSet" gives the filter "(pwdLastSet=*)". It returns -1 when
    ''' nothing is found or the attribute is absent, so -1 must lie outside the attribute's real
    ''' values for callers to tell the cases apart.
    ''' </summary>
    Public Function GetInt64(ByVal entry As DirectoryEntry, ByVal attr As String) As Long
        Dim filter As String = String.Format("({0}=*)", attr)
        Dim propertiesToLoad As String() = New String() {attr}

        Dim ds As New DirectorySearcher(entry, filter, propertiesToLoad, System.DirectoryServices.SearchScope.Base)
        Dim sr As SearchResult = ds.FindOne()

        If sr IsNot Nothing AndAlso sr.Properties.Contains(attr) Then
            ' Only the first value of a multi-valued attribute is returned, converted with CLng.
            Return CLng(sr.Properties(attr)(0))
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Client-triggered AJAX refresh that repeats Page_Load's loading sequence in the same order,
    ''' without the role check and without rebuilding the reason list.
    ''' </summary>
    Protected Sub RadAjaxManager1_AjaxRequest(sender As Object, e As AjaxRequestEventArgs) Handles RadAjaxManager1.AjaxRequest
        PopulateFields()
        QueryDomainDetails()
        QueryDomainDomainControllers()
        QueryUsersADDetails()
        UpdateEventLogFieldsButton()
    End Sub

    ''' <summary>
    ''' Drops the target-user and domain Session values this page set, and pw, before returning to
    ''' the list. DomainControllers and the event-log account are left in Session.
    ''' </summary>
    Protected Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Session.Remove("PINNumber")
        Session.Remove("GoogleTFSecretKey")
        Session.Remove("OTPSecretKey")
        Session.Remove("PrivilegedAccountUserName")
        Session.Remove("ADDomainLDAP")
        Session.Remove("ADDomainNetBIOS")
        Session.Remove("FQDN")
        Session.Remove("ForSID")
        pw = Nothing
        Response.Redirect("default.aspx")
    End Sub

    ''' <summary>
    ''' Fills the form from the portal record for the lowercased ForUserID and sets ForSID, then
    ''' prepares the OTP and second-key widgets from Session. With no record it redirects with
    ''' endResponse False, so the rest of this method and the calls after it in Page_Load still run
    ''' on this request.
    ''' </summary>
    Public Sub PopulateFields()
        Dim dt As New System.Data.DataTable
        dt = PasswordResetPortal.User.QueryUser(LCase(Session("ForUserID")))

        If dt.Rows.Count = 0 Then
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each dr As System.Data.DataRow In dt.Rows
                Session("ForSID") = dr("SID").ToString()
                ' QueryUsersPasswordsKeys runs with the new ForSID before the PIN and OTP secret
                ' are read from Session further down.
                PasswordResetPortal.Authenticate.QueryUsersPasswordsKeys(Session("ForSID"))

                UserLabel.Text = HttpUtility.HtmlEncode(dr("FirstName").ToString() & " " & dr("Surname").ToString() & " (" & dr("UserID").ToString & ")")

                EmailAddress.Text = dr("EmailAddress").ToString()
                UserPrincipalName.Text = dr("UserPrincipalName").ToString()

                ' Enrolled is compared with the text "True", so under late binding a stored
                ' Boolean True matches as well as the string.
                If dr("Enrolled") = "True" Then
                    EnrolledImage.ImageUrl = "/images/yes.png"
                    EnrolledLabel.Text = "User is enrolled"
                Else
                    EnrolledImage.ImageUrl = "/images/no.png"
                    EnrolledLabel.Text = "User has not enrolled yet"
                End If
                ' The PIN box is masked, so the value goes into the value attribute as well as
                ' Text; the ToString call needs Session PINNumber to be present.
                PINNumber.Text = Session("PINNumber")
                PINNumber.Attributes.Add("value", Session("PINNumber").ToString)

                SecurIDUserID.Text = dr("SecurIDUserID").ToString()
                AuthAnvilUsername.Text = dr("AuthAnvilUsername").ToString()
                TempPinCodeEmailAddress.Text = dr("TempPinCodeEmailAddress")
                DuoUsername.Text = dr("DuoUserName").ToString()
                SafeNetUserName.Text = dr("SafeNetUserName").ToString()

                ' OTP Details
                OTPType.SelectedValue = dr("OTPType").ToString
                TOTPTimeStep.Text = dr("TOTPTimeStep").ToString()
                TOTPClockDrift.Text = dr("TOTPClockDrift").ToString()
                HOTPUserCounter.Text = dr("HOTPUserCounter").ToString()
                HOTPOTPDigits.Text = dr("HOTPOTPDigits").ToString()

                OTPBarcode.Visible = False
                ' With no stored OTP secret only Generate is usable. With one, the field is masked
                ' and Generate is disabled, so an existing secret must be cleared before a new one
                ' is made.
                If Session("OTPSecretKey") = "" Then
                    ShowOTPSecretButton.Enabled = False
                    ClearOTPSecretButton.Enabled = False
                    GenerateOTPSecretButton.Enabled = True
                    OTPBarcode.Visible = False
                    ShowOTPSecretButton.Text = "Show"
                    ShowOTPSecretButton.Enabled = False
                Else
                    OTPSecretKey.Attributes.Add("value", Session("OTPSecretKey").ToString())
                    OTPSecretKey.TextMode = TextBoxMode.Password
                    GenerateOTPSecretButton.Enabled = False

                    Dim name As String = "Passwordstate-" & Session("ForUserID")
                    name = name.Replace("\", "-")
                    Dim QRCode As String = ""

                    ' The QR format depends on the OTP type. "0" gives a totp URI with a period,
                    ' "1" gives an hotp URI with the counter, and "2" gives a totp URI
                    ' without a period. Any other value leaves QRCode empty.
                    Select Case OTPType.SelectedValue
                        Case "0"
                            ' With type "0" and a stored time step of 30 the URI ends
                            ' "&period=30"; here the period and counter come from the database
                            ' row, not from the text boxes.
                            QRCode = String.Format("otpauth://totp/{0}?secret={1}&period={2}", name, Session("OTPSecretKey").ToString(), dr("TOTPTimeStep").ToString())
                        Case "1"
                            QRCode = String.Format("otpauth://hotp/{0}?secret={1}&counter={2}", name, Session("OTPSecretKey").ToString(), dr("HOTPUserCounter").ToString())
                        Case "2"
                            QRCode = String.Format("otpauth://totp/{0}?secret={1}", name, Session("OTPSecretKey").ToString())
                    End Select

                    OTPBarcode.Text = QRCode
                    ' Medium error correction in byte mode, drawn as SVG/VML with dot size 5; both
                    ' Generate handlers apply the same settings.
                    OTPBarcode.QRCodeSettings.ErrorCorrectionLevel = ErrorCorrectionLevel.M
                    OTPBarcode.QRCodeSettings.Mode = CodeMode.Byte
                    ' QR version 6 is the smallest size used. The barcode moves to a larger
                    ' version when a long user ID or secret makes the URI too long for it.
                    OTPBarcode.QRCodeSettings.Version = 6
                    OTPBarcode.OutputType = BarcodeOutputType.SVG_VML
                    OTPBarcode.QRCodeSettings.DotSize = 5
                End If

                ' Types "0" and "2" enable the time-step and drift boxes and disable the counter
                ' and digit boxes; any other value does the reverse. OTPType_SelectedIndexChanged
                ' repeats this rule, and the two must stay in step.
                If OTPType.SelectedValue = "0" Or OTPType.SelectedValue = "2" Then
                    TOTPTimeStep.Enabled = True
                    TOTPClockDrift.Enabled = True
                    HOTPUserCounter.Enabled = False
                    HOTPOTPDigits.Enabled = False
                Else
                    TOTPTimeStep.Enabled = False
                    TOTPClockDrift.Enabled = False
                    HOTPUserCounter.Enabled = True
                    HOTPOTPDigits.Enabled = True
                End If
                ' Type "2" forces the time step to 30, matching its QR URI, which carries no
                ' period.
                If OTPType.SelectedValue = "2" Then
                    TOTPTimeStep.Text = "30"
                End If

                RADIUSUserName.Text = dr("RADIUSUserName").ToString()

            Next
        End If

        dt.Dispose()

        ' GoogleTFSecretKey holds a byte array. When it is missing or DBNull the Show and Clear
        ' buttons are disabled and the barcode hidden, while Generate stays as the markup set it.
        If Session("GoogleTFSecretKey") Is Nothing OrElse IsDBNull(Session("GoogleTFSecretKey")) Then
            ShowGoogleKeyButton.Enabled = False
            ClearGoogleKeyButton.Enabled = False
            RadBarcode1.Visible = False
        Else
            ' The key bytes are Base32-encoded for the otpauth secret parameter.
            HiddenGoogleSecretKey.Text = TwoFactor.Transcoder.Base32Encode(CType(Session("GoogleTFSecretKey"), Byte()))
            Dim name As String = "Passwordstate-" & Session("ForUserID")
            name = name.Replace("\", "-")

            Dim barCodeText As String = String.Format("otpauth://totp/{0}?secret={1}", name, HiddenGoogleSecretKey.Text)
            RadBarcode1.Text = barCodeText

            Dim startIndex As Integer = RadBarcode1.Text.IndexOf("?")
            Dim strSecretKey As String = RadBarcode1.Text.Substring(startIndex + 8, RadBarcode1.Text.Length - startIndex - 8)
            SecretKey.Text = strSecretKey
            SecretKey.Attributes.Add("value", strSecretKey)
            SecretKey.TextMode = TextBoxMode.Password

            RadBarcode1.Visible = False
            GenerateGoogleKeyButton.Enabled = False
            SecretKey.TextMode = TextBoxMode.Password
        End If

        Session("MobileAccessPin") = Nothing
    End Sub

    ''' <summary>
    ''' Returns one asterisk per character, built by repeated concatenation: "abc" gives "***" and
    ''' an empty string gives "".
    ''' </summary>
    Protected Function MaskPassword(ByVal strPassword As String) As String
        Dim PWLength As Integer = strPassword.Length
        Dim i As Integer = 0
        Dim strMasked As String = ""

        For i = 1 To PWLength
            strMasked = strMasked & "*"
        Next

        Return strMasked
    End Function

    ''' <summary>
    ''' Validates in a fixed order, and several failing checks can each raise their own alert. A
    ''' hex-looking OTP secret stops the save at once; a new password needs a matching confirmation
    ''' and a reason; an unlock needs a reason. Directory changes run only when a password or unlock
    ''' was requested and every check passed, and the portal record is saved only if those changes
    ''' also succeeded.
    ''' </summary>
    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim ValidationPassed As Boolean = True
        Dim Updated As Boolean = False
        Dim ResetPassword As Boolean = False

        ' IsHex is tested only when the OTP secret is non-empty, and this check returns before any
        ' other validation runs.
        If OTPSecretKey.Text <> "" And Passwordstate.Common.IsHex(OTPSecretKey.Text) = True Then
            RadAjaxManager1.Alert("The One-Time Password Secret Key appears to be specified in hexidecimal notation, whereas it must be specified as a Base32 string. Please check this on the 'Authentication Options' tab before proceeding.")
            Exit Sub
        End If

        If Password.Text <> "" Then
            If Password.Text <> ConfirmPassword.Text Then
                ValidationPassed = False
                RadAjaxManager1.Alert("New Password and Confirm Password Fields do not match.")
            End If
            If ResetReasons.SelectedValue = "" Then
                ValidationPassed = False
                RadAjaxManager1.Alert("You must specify a Reason as to why you are performing a password reset for the user.")
            End If
            If ResetReasons.SelectedValue = "0" And OtherReason.Text = "" Then
                ValidationPassed = False
                RadAjaxManager1.Alert("You must specify a Reason as to why you are performing a password reset for the user.")
            End If
            ' Updated is set even when a check above failed; ValidationPassed is what keeps
            ' ResetUserPassword from running.
            Updated = True
            ResetPassword = True
        End If

        If UnlockAccountCheckbox.Checked = True Then
            If ResetReasons.SelectedValue = "" Then
                ValidationPassed = False
                RadAjaxManager1.Alert("You must specify a Reason as to why you are performing an account unlock for the user.")
            End If
            If ResetReasons.SelectedValue = "0" And OtherReason.Text = "" Then
                ValidationPassed = False
                RadAjaxManager1.Alert("You must specify a Reason as to why you are performing an accoubt unlock for the user.")
            End If
            ' An unlock on its own also goes through ResetUserPassword, with ResetPassword False.
            Updated = True
        End If

        If ValidationPassed Then
            If Updated = True Then
                ' pw is Nothing on this postback until QueryDomainDetails reloads it, and
                ' ResetUserPassword binds with it.
                QueryDomainDetails()
                ' The returned flag replaces ValidationPassed, so a failed directory change also
                ' skips SaveUserDetails. When neither a password nor an unlock was requested this
                ' call is skipped and only the portal record is saved.
                ValidationPassed = ResetUserPassword(ResetPassword)
            End If
        End If

        If ValidationPassed Then
            SaveUserDetails()
        End If
    End Sub

    ''' <summary>
    ''' Writes form and Session values to the portal record, then clears the same Session keys and
    ''' pw as CancelButton_Click and redirects to default.aspx, which ends this request. The first
    ''' name and surname come from Session ForFirstName and ForSurname, not from the labels, and the
    ''' second key is passed as the Session bytes, or Nothing after a clear.
    ''' </summary>
    Public Sub SaveUserDetails()
        PasswordResetPortal.User.UpdateUserAccount(LCase(Session("ForUserID")), Session("ForSID"), Session("ForFirstName"), _
            Session("ForSurname"), _
            PINNumber.Text, _
            Session("GoogleTFSecretKey"), _
            SecurIDUserID.Text, _
            TempPinCodeEmailAddress.Text, _
            AuthAnvilUsername.Text, _
            DuoUsername.Text, _
            SafeNetUserName.Text, _
            OTPType.SelectedValue, _
            TOTPTimeStep.Text, _
            TOTPClockDrift.Text, _
            HOTPUserCounter.Text, _
            HOTPOTPDigits.Text, _
            OTPSecretKey.Text, _
            RADIUSUserName.Text, _
            EmailAddress.Text, _
            UserPrincipalName.Text)

        Session.Remove("PINNumber")
        Session.Remove("GoogleTFSecretKey")
        Session.Remove("OTPSecretKey")
        Session.Remove("PrivilegedAccountUserName")
        Session.Remove("ADDomainLDAP")
        Session.Remove("ADDomainNetBIOS")
        Session.Remove("FQDN")
        Session.Remove("ForSID")
        pw = Nothing

        Response.Redirect("default.aspx")
    End Sub

    ''' <summary>
    ''' True only for an optionally negative run of digits: "-12" and "007" pass; "1-2", "12-" and
    ''' "" fail the second pattern; "1.5" and " 1" fail the first, because they hold a character
    ''' other than a digit or hyphen. As a Shared member with the same name, it is what an
    ''' unqualified IsNumeric call inside this class resolves to.
    ''' </summary>
    Public Shared Function IsNumeric(ByVal strVal As String) As Boolean
        Dim objNotNumberPattern As Regex = New Regex("[^0-9-]")
        Dim objIntegerPattern As Regex = New Regex("^-[0-9]+$|^[0-9]+$")
        Return Not objNotNumberPattern.IsMatch(strVal) AndAlso objIntegerPattern.IsMatch(strVal)
    End Function

    ''' <summary>
    ''' Applies the same enable rule as PopulateFields. OTPBarcode.Text is not rebuilt here, so the
    ''' QR keeps the URI of the old type until a secret is generated again or PopulateFields runs.
    ''' </summary>
    Private Sub OTPType_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles OTPType.SelectedIndexChanged
        If OTPType.SelectedValue = "0" Or OTPType.SelectedValue = "2" Then
            TOTPTimeStep.Enabled = True
            TOTPClockDrift.Enabled = True
            HOTPUserCounter.Enabled = False
            HOTPOTPDigits.Enabled = False
        Else
            TOTPTimeStep.Enabled = False
            TOTPClockDrift.Enabled = False
            HOTPUserCounter.Enabled = True
            HOTPOTPDigits.Enabled = True
        End If
        If OTPType.SelectedValue = "2" Then
            TOTPTimeStep.Text = "30"
        End If
    End Sub

    ''' <summary>
    ''' Fired when the grid needs rows; the AuditDate format uses UserCultureInfo when it is not
    ''' empty, otherwise CultureInfo. For en-US this becomes "{0:M/d/yyyy h:mm:ss tt}" from the
    ''' short date and long time patterns.
    ''' </summary>
    Private Sub RadGrid2_NeedDataSource(ByVal sender As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid2.NeedDataSource
        Get_RadGrid2_Data()

        Dim objDateTimeFormat As DateTimeFormatInfo

        Dim boundField As GridBoundColumn = DirectCast(RadGrid2.Columns.FindByUniqueName("AuditDate"), GridBoundColumn)
        If (Session("UserCultureInfo").ToString() <> "") Then
            objDateTimeFormat = New CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
            boundField.DataFormatString = "{0:" & objDateTimeFormat.ShortDatePattern & " " & objDateTimeFormat.LongTimePattern & "}"
        Else
            objDateTimeFormat = New CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
            boundField.DataFormatString = "{0:" & objDateTimeFormat.ShortDatePattern & " " & objDateTimeFormat.LongTimePattern & "}"
        End If
    End Sub

    ''' <summary>
    ''' Sets the grid's data source to the audit rows for ForUserID and formats the AuditDate
    ''' column; QueryEventLogsButton2_Click calls it before Rebind so new rows appear.
    ''' </summary>
    Protected Sub Get_RadGrid2_Data()
        RadGrid2.DataSource = PasswordResetPortal.Audit.QueryEventLogAuditingForUser(Session("ForUserID"))

        Dim objDateTimeFormat As DateTimeFormatInfo
        Dim boundField As GridBoundColumn = DirectCast(RadGrid2.Columns.FindByUniqueName("AuditDate"), GridBoundColumn)
        If (Session("UserCultureInfo").ToString() <> "") Then
            objDateTimeFormat = New CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
            boundField.DataFormatString = "{0:" & objDateTimeFormat.ShortDatePattern & " " & objDateTimeFormat.LongTimePattern & "}"
        Else
            objDateTimeFormat = New CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
            boundField.DataFormatString = "{0:" & objDateTimeFormat.ShortDatePattern & " " & objDateTimeFormat.LongTimePattern & "}"
        End If
    End Sub

    ''' <summary>
    ''' Runs an on-demand event-log scan in a fixed order: reload controllers and pwEventLog, pause
    ''' monitoring, scan, rebind the grid, resume monitoring, refresh the label, then tell the
    ''' browser the query is done.
    ''' </summary>
    Private Sub QueryEventLogsButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QueryEventLogsButton2.Click
        ' We call this again because the value for Domain Controllers will have changed (most likely be "")
        QueryDomainDomainControllers()

        ' This will update the boolean flag so the Windows Service knows NOT to run any Event Log related functions just yet until the checks on this page has completed
        PasswordResetPortal.SystemSetting.UpdateEventLogMonitoringFields(True) ' Passing in pauses the Event Log monitoring in the Windows Service

        ' Perform the checking of Event Logs
        CheckEventLogs()

        ' Update the audit trail grid and rebind
        Get_RadGrid2_Data()
        ' Rebind makes the grid fire NeedDataSource, which loads the rows again through
        ' Get_RadGrid2_Data.
        RadGrid2.Rebind()

        ' This will update the boolean flag so the Windows Service knows it now ok to proceed with Event Log monitoring callbacks
        PasswordResetPortal.SystemSetting.UpdateEventLogMonitoringFields(False) ' Passing in False resumes the Event Log monitoring in the Windows Service
        ' Runs after monitoring resumes, so the label is built from the state once the scan is
        ' over.
        UpdateEventLogFieldsButton()

        ' Pause for just a quick 2 secs so previous operations can complete
        System.Threading.Thread.Sleep(2000)

        ' QueryComplete is a client-side function run when the response loads; passing True makes
        ' RegisterStartupScript wrap it in script tags.
        Dim script As String = "QueryComplete();"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", script, True)
    End Sub

    ''' <summary>
    ''' Reads lockout-related events from each controller's Security log since the last check and
    ''' passes each one to AccountLockoutEventForUser. Each controller is queried inside its own
    ''' Try, so a failure on one is logged and the loop moves on. It needs DomainControllers,
    ''' EventLogPrivilegedAccountUserName and pwEventLog from QueryDomainDomainControllers, and
    ''' ADDomainNetBIOS from QueryDomainDetails.
    ''' </summary>
    Public Sub CheckEventLogs()

        'Secondly, get a list of all domain controllers - specified as a string, each domain controller being separated by a "\n"
        Dim DomainControllersString As String = Session("DomainControllers")

        'Now lets split our string into an array of domain controllers
        Dim Separator() As String = {vbLf, vbCrLf}
        ' Splitting on LF and CRLF with empty entries removed turns "A", CRLF, "B", LF into {"A",
        ' "B"}; a trailing break adds no entry.
        Dim DomainControllers As String() = DomainControllersString.Split(Separator, StringSplitOptions.RemoveEmptyEntries)

        'Now lets interate through each of the AD Domain Controllers, and the grab the password history
        Dim DomainController As String

        Dim User As String = ""
        Dim Username As String = Session("EventLogPrivilegedAccountUserName")
        Dim Domain As String = Session("ADDomainNetBIOS")

        ' Going to query the end user event logs first - but lets only go back slightly (instead of the max time set in the settings). We go back minus 15 minutes
        ' in an attempt to sweep up any processing done when this code has previously executed
        Dim CurrentTime As DateTime = DateTime.Now
        Dim LastCheckTime As New DateTime

        ' With no recorded last check the scan starts EventLogMonitor minutes back, so 60 gives
        ' one hour before now; otherwise it starts at LastEventLogCheck.
        If System.Web.HttpContext.Current.Session("LastEventLogCheck") = "" Then
            LastCheckTime = CurrentTime.AddMinutes(-CInt(Session("EventLogMonitor")))
        Else
            LastCheckTime = Session("LastEventLogCheck")
        End If

        For Each DomainController In DomainControllers
            Try
                Dim eventXml As XmlDocument = New XmlDocument()
                Dim querySet As EventLogReader = Nothing
                'This is all the stuff we need to audit other than the date/time
                Dim TargetUserSid As String = ""
                Dim TargetUserName As String = ""
                Dim TargetDomainName As String = ""
                Dim IPAddress As String = ""

                ' The event-log session takes domain and user separately, so a DOMAIN\account name
                ' is cut to the account part and paired with ADDomainNetBIOS.
                If Username.Contains("\") Then
                    Dim sArray As String() = Username.Split("\")
                    Dim ADAccountName As String = sArray(1)

                    User = ADAccountName
                Else
                    User = Username
                End If

                Dim query As String = ""
                ' The XPath filter keeps events at or after the start time with ID 4740 or 4771.
                ' The time is converted to UTC and written in the round-trip "o" format, because
                ' SystemTime in event XML is UTC.
                query = String.Format("*[System[TimeCreated[@SystemTime >= '{0}']]] and *[System/EventID={1} or System/EventID={2}]", LastCheckTime.ToUniversalTime().ToString("o"), "4740", "4771")

                ' Connects to the remote controller with the event-log account rather than the
                ' privileged directory account used elsewhere on the page.
                Dim RemoteDomainController As System.Diagnostics.Eventing.Reader.EventLogSession = New System.Diagnostics.Eventing.Reader.EventLogSession(DomainController, Domain, User, pwEventLog, System.Diagnostics.Eventing.Reader.SessionAuthentication.Default)

                ' PathType.LogName with "Security" selects the Security log by name, and the
                ' session set on the query makes the reader fetch it from the remote controller.
                Dim eventsQuery As EventLogQuery = New EventLogQuery("Security", PathType.LogName, query)
                eventsQuery.Session = RemoteDomainController

                querySet = New EventLogReader(eventsQuery)

                ' ReadEvent returns Nothing when no more events match, which ends the loop; each
                ' record is disposed before the next read.
                Dim record As EventRecord = querySet.ReadEvent()
                While (record IsNot Nothing)
                    ' Here we get the information and create instance from it.
                    eventXml.LoadXml(record.ToXml)

                    Dim nodeList As XmlNodeList = eventXml.GetElementsByTagName("Data")
                    ' Get all event attributes from the event
                    Dim timeGenerated As DateTime? = record.TimeCreated
                    Dim eventId As String

                    ' The four fields are reset for every record, so a value from one event cannot
                    ' carry into a later event that lacks that Data element.
                    TargetUserName = ""
                    TargetUserSid = ""
                    TargetDomainName = ""
                    IPAddress = ""

                    eventId = record.Id.ToString()

                    ' Event data arrives as Data elements whose Name attribute identifies the
                    ' field. Names are compared lowercased, and an element with no child text node
                    ' gives an empty string.
                    For Each child As System.Xml.XmlNode In nodeList
                        ' Getting all audit data into variables
                        If child.Attributes("Name").Value.ToLower() = "targetsid" Then
                            ' Changed on 30/10/2015 to now do this next line instead. This changed was because if I invoke a password reset when the password has
                            ' already been changed prior, then I can actually end up with a password not changed event (eventid 4723 I think) - and this event does not
                            ' contain a SID in the list of attribtutes
                            If child.ChildNodes.Count = 0 Then
                                TargetUserSid = ""
                            Else
                                TargetUserSid = child.ChildNodes(0).Value.ToString()
                            End If
                        End If

                        If child.Attributes("Name").Value.ToLower() = "targetusername" Then
                            If child.ChildNodes.Count = 0 Then
                                TargetUserName = ""
                            Else
                                TargetUserName = child.ChildNodes(0).Value.ToString()
                            End If
                        End If

                        If child.Attributes("Name").Value.ToLower() = "targetdomainname" Then
                            If child.ChildNodes.Count = 0 Then
                                TargetDomainName = ""
                            Else
                                TargetDomainName = child.ChildNodes(0).Value.ToString()
                            End If
                        End If

                        If child.Attributes("Name").Value.ToLower() = "ipaddress" Then
                            If child.ChildNodes.Count = 0 Then
                                IPAddress = ""
                            Else
                                IPAddress = child.ChildNodes(0).Value.ToString()
                            End If
                        End If
                    Next

                    ' When no target domain is present the IP address is stored in its place, and
                    ' "Unknown" when that is empty too, so this argument is never empty.
                    If TargetDomainName = "" Then
                        If IPAddress = "" Then
                            TargetDomainName = "Unknown"
                        Else
                            TargetDomainName = IPAddress
                        End If
                    End If

                    ' timeGenerated is the nullable TimeCreated of the record, passed on
                    ' unconverted.
                    PasswordResetPortal.User.AccountLockoutEventForUser(TargetUserSid, eventId, TargetDomainName, timeGenerated)

                    record.Dispose()
                    record = querySet.ReadEvent()
                End While
                querySet.Dispose()
                RemoteDomainController.Dispose()
                eventXml = Nothing
            Catch ex As Exception
                Session("ErrorCode") = ex.Message
                Session("stacktrace") = ex.StackTrace.ToString
                ' A message containing "unauthorized" gets a log line naming the controller and
                ' the privilege problem; other errors log the message and stack trace. Both cases
                ' also store them in Session.
                If ex.Message.ToLower().Contains("unauthorized") Then
                    Passwordstate.Common.AddDebugInfoData("General Error", "It appears the Privileged Account Credentials associate with the Active Directory Domain does not have sufficient privileges to query the Security event log on the Domain Controller '" & DomainController & "'.", "Error")
                Else
                    Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace.ToString, "Error")
                End If
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Removes the byte key from Session, so a following save passes no key for GoogleTFSecretKey,
    ''' and returns the buttons to the no-key state with only Generate enabled.
    ''' </summary>
    Protected Sub ClearGoogleKeyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearGoogleKeyButton.Click
        SecretKey.Text = ""
        SecretKey.Attributes.Add("value", "")
        Session.Remove("GoogleTFSecretKey")

        ShowGoogleKeyButton.Enabled = False
        ClearGoogleKeyButton.Enabled = False
        GenerateGoogleKeyButton.Enabled = True
        RadBarcode1.Visible = False

        ShowGoogleKeyButton.Text = "Show"
        ShowGoogleKeyButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the field and switches it to plain text so a new secret can be typed. No Session
    ''' value is removed here, because SaveUserDetails takes the OTP secret from OTPSecretKey.Text.
    ''' </summary>
    Private Sub ClearOTPSecretButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearOTPSecretButton.Click
        OTPSecretKey.Text = ""
        OTPSecretKey.Attributes.Add("value", "")
        OTPSecretKey.TextMode = TextBoxMode.SingleLine

        ShowOTPSecretButton.Enabled = False
        ClearOTPSecretButton.Enabled = False
        GenerateOTPSecretButton.Enabled = True
        OTPBarcode.Visible = False

        ShowOTPSecretButton.Text = "Show"
        ShowOTPSecretButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Toggles between masked and visible, showing the QR code only when visible. The value
    ''' attribute is set in both branches so the box keeps its text whichever mode it renders in.
    ''' </summary>
    Private Sub ShowGoogleKeyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowGoogleKeyButton.Click
        If SecretKey.TextMode = TextBoxMode.SingleLine Then
            SecretKey.TextMode = TextBoxMode.Password
            SecretKey.Attributes.Add("value", SecretKey.Text)
            RadBarcode1.Visible = False
            ShowGoogleKeyButton.Text = "Show"
        Else
            SecretKey.TextMode = TextBoxMode.SingleLine
            SecretKey.Attributes.Add("value", SecretKey.Text)
            RadBarcode1.Visible = True
            ShowGoogleKeyButton.Text = "Hide"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the OTP secret and OTPBarcode.
    ''' </summary>
    Private Sub ShowOTPSecretButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowOTPSecretButton.Click
        If OTPSecretKey.TextMode = TextBoxMode.SingleLine Then
            OTPSecretKey.TextMode = TextBoxMode.Password
            OTPSecretKey.Attributes.Add("value", OTPSecretKey.Text)
            ShowOTPSecretButton.Text = "Show"
            OTPBarcode.Visible = False
        Else
            OTPSecretKey.TextMode = TextBoxMode.SingleLine
            OTPSecretKey.Attributes.Add("value", OTPSecretKey.Text)
            ShowOTPSecretButton.Text = "Hide"
            OTPBarcode.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Creates a new key and stores its bytes in Session, which SaveUserDetails later passes on. It
    ''' Base32-encodes the bytes into HiddenGoogleSecretKey and SecretKey, builds a totp URI with no
    ''' period, and shows the key unmasked with the barcode and the Hide label.
    ''' </summary>
    Protected Sub GenerateGoogleKeyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateGoogleKeyButton.Click
        Dim otp As New TwoFactor.GoogleTOTP
        Session("GoogleTFSecretKey") = otp.GenerateEncryptedGoogleTFSecretKey()
        HiddenGoogleSecretKey.Text = TwoFactor.Transcoder.Base32Encode(CType(Session("GoogleTFSecretKey"), Byte()))

        Dim name As String = "Passwordstate-" & Session("ForUserID")
        name = name.Replace("\", "-")

        Dim barCodeText As String = String.Format("otpauth://totp/{0}?secret={1}", name, HiddenGoogleSecretKey.Text)
        RadBarcode1.Text = barCodeText

        RadBarcode1.QRCodeSettings.ErrorCorrectionLevel = ErrorCorrectionLevel.M
        RadBarcode1.QRCodeSettings.Mode = CodeMode.Byte
        RadBarcode1.QRCodeSettings.Version = 6
        RadBarcode1.OutputType = BarcodeOutputType.SVG_VML
        RadBarcode1.QRCodeSettings.DotSize = 5

        SecretKey.Text = HiddenGoogleSecretKey.Text

        ShowGoogleKeyButton.Enabled = True
        ClearGoogleKeyButton.Enabled = True
        GenerateGoogleKeyButton.Enabled = False
        RadBarcode1.Visible = True

        ShowGoogleKeyButton.Text = "Hide"
    End Sub

    ''' <summary>
    ''' Generates a new OTP secret into the text box and builds the QR URI from the current
    ''' TOTPTimeStep or HOTPUserCounter text, unlike PopulateFields, which uses the stored row.
    ''' Nothing is stored until the page is saved, since the save reads OTPSecretKey.Text.
    ''' </summary>
    Private Sub GenerateOTPSecretButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateOTPSecretButton.Click
        OTPSecretKey.TextMode = TextBoxMode.SingleLine
        ShowOTPSecretButton.Text = "Hide"

        ' Note that OTP Type still uses a shared secret across the authentication types, however it's machine generated.
        ' Some providers require this to be 256bits  // length = 64 
        ' Others have a different length requirement:I have found that some providers (including your prior OTP providers) have issues with longer privately shared keys 
        ' (including using the Google Authenticator app).  Including a key that is 150 characters long with our current Google Authenticator integration does not pass
        ' verification, yet it does on e.g. Clef and other applications, even though Google Authenticator calculates the same code as both Clef and other applications.
        ' Gemalto SafeNet --  Same behaviour in respect to the Google Authenticator app / type key.
        ' https://www.google.com/search?q=google+authenticator+otp+key+length&ie=utf-8&oe=utf-8#q=google+authenticator+otp+key+length&start=40
        ' The other Google results suggest that google authenticator apps have openly come out to say that the secret key length is probably hard coded somewhere within the app,
        ' and you need to exactly match their expectation.

        Dim generatedValue As String = ""
        ' Type "2" and the other types differ only in the 16,16 versus 32,32 arguments to
        ' Generate; every other argument is identical.
        If OTPType.SelectedValue = "2" Then
            generatedValue = Passwordstate.RandomPassword.Generate(True, False, 16, 16, False, True, True, False, False, False, "", False, "", 1, 8, "P", "D", 0, "0189", False, "")
        Else
            generatedValue = Passwordstate.RandomPassword.Generate(True, False, 32, 32, False, True, True, False, False, False, "", False, "", 1, 8, "P", "D", 0, "0189", False, "")
        End If

        OTPSecretKey.Text = generatedValue
        ' Also set as the value attribute, so the field keeps the secret if Show/Hide later masks
        ' it.
        OTPSecretKey.Attributes.Add("value", generatedValue)

        Dim name As String = "Passwordstate-" & Session("ForUserID")
        name = name.Replace("\", "-")
        Dim QRCode As String = ""

        Select Case OTPType.SelectedValue
            Case "0"
                ' For type "0" with TOTPTimeStep "30" the URI ends "&period=30"; for type "1" with
                ' counter "0" it ends "&counter=0".
                QRCode = String.Format("otpauth://totp/{0}?secret={1}&period={2}", name, OTPSecretKey.Text, TOTPTimeStep.Text)
            Case "1"
                QRCode = String.Format("otpauth://hotp/{0}?secret={1}&counter={2}", name, OTPSecretKey.Text, HOTPUserCounter.Text)
            Case "2"
                QRCode = String.Format("otpauth://totp/{0}?secret={1}", name, OTPSecretKey.Text)
        End Select

        OTPBarcode.Text = QRCode
        OTPBarcode.QRCodeSettings.ErrorCorrectionLevel = ErrorCorrectionLevel.M
        OTPBarcode.QRCodeSettings.Mode = CodeMode.Byte
        OTPBarcode.QRCodeSettings.Version = 6
        OTPBarcode.OutputType = BarcodeOutputType.SVG_VML
        OTPBarcode.QRCodeSettings.DotSize = 5

        ' After generating, Show is enabled with the Hide label, because the secret and barcode
        ' are already visible.
        ShowOTPSecretButton.Enabled = True
        ClearOTPSecretButton.Enabled = True
        GenerateOTPSecretButton.Enabled = False
        OTPBarcode.Visible = True

        ShowOTPSecretButton.Text = "Hide"
    End Sub

    ''' <summary>
    ''' Binds over LDAPS to the preferred domain controller, locates the user by sAMAccountName, and
    ''' then optionally sets the password, clears the lockout and forces a change at next logon.
    ''' Returns False on any exception, a user the search does not find, or a failed password set.
    ''' The caller skips saving portal settings in that case.
    ''' </summary>
    Public Function ResetUserPassword(ByVal ResetPassword As Boolean) As Boolean
        Dim ChangeResult As String = ""
        Dim SamAcctName As String = ""
        Dim strDC As String = ""
        ' Succeeded starts True and is cleared only on a missing user, a non-success result or an
        ' exception.
        Dim Succeeded As Boolean = True

        SamAcctName = Session("ForUserID")

        'Split the string, passing in 1 if just domain and username, and 2 if we do not want to split
        'the  last domain component name
        Dim sArray As String() = SamAcctName.Split("\")

        'The value we are looking for will be the second element of the array
        SamAcctName = sArray(1)

        ' Same bind-target rule as QueryUsersADDetails: the configured controller, otherwise the
        ' domain FQDN, on port 636.
        If Session("DomainControllerFQDN") = "" Then
            strDC = Session("FQDN")
        Else
            strDC = Session("DomainControllerFQDN")
        End If

        ' The DirectoryEntry binds with the privileged account and Encryption on port 636; pw must
        ' already be loaded by QueryDomainDetails, as SaveButton_Click does just before calling
        ' this.
        Try
            ' Creating the base ldap connection to the domain controllers
            Using DomainEntry As New DirectoryEntry("LDAP://" & strDC & ":636", Session("PrivilegedAccountUserName").ToString, Passwordstate.Common.ConvertSecureStringToString(pw), AuthenticationTypes.Encryption)

                'Declare new AD Searcher object with the Start and Base components of the LDAP connection  
                Dim AdSearcher As New DirectorySearcher(DomainEntry)

                'Construct the filter to query the SamAccountName Property  
                AdSearcher.Filter = ("(SAMAccountName=" & SamAcctName.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29") & ")")

                'Load the common name and distinguished name properties from AD  
                AdSearcher.PropertiesToLoad.Add("cn")
                ' The filter above escapes backslash first, then *, ( and ), so the backslashes
                ' added by the later escapes are not escaped again; "a*b" becomes
                ' "(SAMAccountName=a\2ab)". distinguishedName is loaded because the password
                ' modify request targets the user by DN.
                AdSearcher.PropertiesToLoad.Add("distinguishedName")

                'Declare a DirectorySearchResult object and set it to the  FindOne method in the AD Searcher Object  
                Dim SearchResult As SearchResult = AdSearcher.FindOne()

                'Set the DirectoryEntry to to the GetDirectoryEntry method  
                'of the Search Result.  This allows us to start at the DirectoryEntry and  
                'from there query the Password Last Set property  
                If SearchResult Is Nothing Then
                    ' A missing user makes the function return False, which stops SaveButton_Click
                    ' from saving the portal record.
                    Succeeded = False
                    RadAjaxManager1.Alert("Could not find user in Active Ditrctory - please investigate.")
                Else
                    ' UserEntry carries the lockout and pwdLastSet writes; the password itself
                    ' goes through a separate LdapConnection below.
                    Dim UserEntry As DirectoryEntry = SearchResult.GetDirectoryEntry
                    ' The entry returned by the search is switched to Secure authentication, still
                    ' over SSL, before the lockoutTime and pwdLastSet writes are committed through it.
                    UserEntry.AuthenticationType = AuthenticationTypes.Secure Or AuthenticationTypes.Encryption

                    If ResetPassword = True Then
                        ' The password is written over a fresh SSL connection on port 636 using
                        ' LDAP version 3 and Negotiate, bound as the privileged account split from
                        ' its DOMAIN\account form.
                        Dim adPath = strDC & ":636"
                        Dim objUserDN As String = UserEntry.Properties("distinguishedName").Value

                        Using directConn As LdapConnection = New LdapConnection(adPath)
                            directConn.SessionOptions.SecureSocketLayer = True
                            directConn.AuthType = AuthType.Negotiate

                            ' PrivilegedAccountUserName must contain a backslash; otherwise
                            ' values(1) throws and the outer Catch returns False.
                            Dim values() As String = Session("PrivilegedAccountUserName").ToString().Split("\")
                            Dim domainName As String = values(0)
                            Dim userName As String = values(1)
                            Dim creds As NetworkCredential = New NetworkCredential(userName, pw, domainName)

                            directConn.SessionOptions.ProtocolVersion = 3
                            directConn.Bind(creds)

                            ' With enforceHistory True, PasswordChanger attaches its extra
                            ' control. The result text contains "Success" only when the server
                            ' reported success.
                            ChangeResult = PasswordChanger(directConn, objUserDN, Password.Text, True)
                        End Using
                    Else
                        ' With no password change the result is forced to "success", so the unlock
                        ' and pwdLastSet writes below still run.
                        ChangeResult = "success"
                    End If


                    ' The directory accepts only 0 as a written lockoutTime, and writing 0 clears
                    ' the lockout. This write, and the pwdLastSet write below, are committed only
                    ' when the password change above succeeded (or none was asked for).
                    If UnlockAccountCheckbox.Checked AndAlso ChangeResult.ToLower.Contains("success") Then
                        UserEntry.Properties("LockOutTime").Value = 0
                        UserEntry.CommitChanges()
                    End If

                    ' pwdLastSet is set to 0 through InvokeSet. Each write is committed on its
                    ' own, so an unlock already committed stays in place even if this second
                    ' commit throws. This runs whenever the checkbox is ticked and the result is a
                    ' success, including an unlock with no password change.
                    If ChangePasswordFirstLoginCheckbox.Checked AndAlso ChangeResult.ToLower.Contains("success") Then
                        UserEntry.InvokeSet("pwdLastSet", New Object() {0})
                        UserEntry.CommitChanges()
                    End If


                    ' UnwillingToPerform in the result text, the ResultCode name from TranslateEx,
                    ' gets a policy alert; any other text, including an empty one, is only logged.
                    If Not ChangeResult.ToLower.Contains("success") Then
                        Succeeded = False
                        If ChangeResult.ToLower.Contains("unwillingtoperform") Then
                            RadAjaxManager1.Alert("Password could not be reset - The value provided for the new password does not meet the length, complexity, or history requirements of the domain.")
                        Else
                            Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ChangeResult, "Error")
                        End If
                    Else
                        If ResetPassword = True Then
                            Dim AuditString As String = System.Web.HttpContext.Current.Session("FirstName") & " " & System.Web.HttpContext.Current.Session("Surname") & " (" & System.Web.HttpContext.Current.Session("UserID") & ") successfully reset the password for " & Session("ForFirstName") & " " & Session("ForSurname") & "'s (" & Session("ForUserID") & ") Active Directory account. Reason = "
                            ' Value "0" takes the free-text reason; any other value takes the
                            ' selected item's text.
                            If ResetReasons.SelectedValue = "0" Then
                                AuditString = AuditString & OtherReason.Text & "."
                            Else
                                AuditString = AuditString & ResetReasons.SelectedItem.Text & "."
                            End If
                            PasswordResetPortal.Audit.AddAuditing("Password Reset Successful - Manually by Admin", AuditString)
                        End If

                        ' An unlock gets its own audit entry, so a reset plus unlock writes two
                        ' entries.
                        If UnlockAccountCheckbox.Checked Then
                            Dim AuditString As String = System.Web.HttpContext.Current.Session("FirstName") & " " & System.Web.HttpContext.Current.Session("Surname") & " (" & System.Web.HttpContext.Current.Session("UserID") & ") successfully unlocked " & Session("ForFirstName") & " " & Session("ForSurname") & "'s (" & Session("ForUserID") & ") Active Directory account. Reason = "
                            If ResetReasons.SelectedValue = "0" Then
                                AuditString = AuditString & OtherReason.Text & "."
                            Else
                                AuditString = AuditString & ResetReasons.SelectedItem.Text & "."
                            End If
                            PasswordResetPortal.Audit.AddAuditing("Account Unlocked - Manually by Admin", AuditString)
                        End If

                        ' CloseAndRebind is registered only on success; it is a client-side
                        ' function run when the response loads.
                        Dim script As String = "CloseAndRebind();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "javascriptFunction", script, True)
                    End If

                    UserEntry.Close()
                    UserEntry = Nothing
                End If

                SearchResult = Nothing
                AdSearcher.Dispose()
                AdSearcher = Nothing
            End Using
        Catch ex As Exception
            ' Any exception, including a failed bind, modify or commit, returns False after the
            ' message and stack trace are stored in Session and logged.
            Succeeded = False
            'If the operation failed, an error message is displayed and the entry  
            'is not returned.  
            System.Web.HttpContext.Current.Session("ErrorCode") = ex.Message
            System.Web.HttpContext.Current.Session("stacktrace") = ex.StackTrace.ToString
            Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace.ToString, "Error")
        End Try

        Return Succeeded
    End Function

    ''' <summary>
    ''' Sends an LDAP modify that replaces unicodePwd with the new password and returns
    ''' TranslateEx's text. A Replace with no old value is the reset form of a password write, so
    ''' the bound account's rights decide whether it is allowed.
    ''' </summary>
    Public Function PasswordChanger(ByVal ldapCon As LdapConnection, ByVal distinguishedName As String, ByVal pwdSet As String, ByVal enforceHistory As Boolean) As String
        Dim attrName As String = "unicodePwd"
        Dim mods() As DirectoryAttributeModification = Nothing
        Dim modReq As ModifyRequest = Nothing
        Dim attrMod As New DirectoryAttributeModification()

        attrMod.Name = attrName
        attrMod.Add(BuildBytePWD(pwdSet))
        attrMod.Operation = DirectoryAttributeOperation.Replace

        mods = {attrMod}

        modReq = New ModifyRequest(distinguishedName, mods)

        ' When enforceHistory is True, a control with this fixed OID is attached, its value the
        ' BER sequence holding the integer 1, marked not critical. ResetUserPassword, the one
        ' caller, passes True.
        If enforceHistory Then
            Dim policyHints As New DirectoryControl("1.2.840.113556.1.4.2239", BerConverter.Encode("{i}", New Object() {1}), False, True)
            modReq.Controls.Add(policyHints)
        End If

        Dim rv As String = ""

        Dim response As DirectoryResponse = Nothing
        ' SendRequest throws on a non-success result, so in the Catch branches response is still
        ' Nothing and TranslateEx takes the exception path.
        Try
            response = ldapCon.SendRequest(modReq)
            rv = TranslateEx(response, Nothing, distinguishedName)
        Catch expEx As DirectoryOperationException
            rv = TranslateEx(response, expEx, distinguishedName)
        Catch ex As Exception
            rv = TranslateEx(response, ex, distinguishedName)
        End Try

        Return rv
    End Function

    ''' <summary>
    ''' unicodePwd takes the password wrapped in double quotes and encoded as UTF-16 little-endian:
    ''' "abc" becomes 5 characters with the quotes, which is 10 bytes.
    ''' </summary>
    Public Function BuildBytePWD(ByVal pwd As String) As Byte()
        Return System.Text.Encoding.Unicode.GetBytes(String.Format("""{0}""", pwd))
    End Function

    ''' <summary>
    ''' Builds a text result. On success it contains "Success", the ResultCode name that
    ''' ResetUserPassword tests for. A DirectoryOperationException gives the response's ResultCode
    ''' name, such as "UnwillingToPerform", plus the server message, and any other exception gives
    ''' "Error" and its message. With no successful response and no exception the result is empty.
    ''' </summary>
    Public Function TranslateEx(ByVal dr As DirectoryResponse, ByVal ex As Exception, ByVal dn As String) As String
        Dim rv As String = ""
        Dim success As Boolean = dr IsNot Nothing AndAlso dr.ResultCode = ResultCode.Success

        If success Then
            rv = String.Format("Update pwd result: {0} " & vbLf & vbTab & "for {1}" & vbLf, dr.ResultCode.ToString(), dn)
        ElseIf ex IsNot Nothing Then
            If TypeOf ex Is DirectoryOperationException Then
                Dim dex As DirectoryOperationException = DirectCast(ex, DirectoryOperationException)
                rv = String.Format("Update pwd result: {0} " & vbLf & vbTab & "for {1}" & vbLf, dex.Response.ResultCode.ToString(), dn)

                ' The server message is split at the first colon and the part before it parsed as
                ' hex, so "0000001F: ..." gives 31, which Win32Exception turns into a system
                ' message; a prefix that does not parse skips this step.
                Dim code As String = dex.Response.ErrorMessage.Split(Convert.ToChar(":"))(0)
                Dim hex As Integer = 0
                If Int32.TryParse(code, NumberStyles.HexNumber, Nothing, hex) Then
                    Try
                        ' Constructing the Win32Exception is wrapped, so any failure there falls
                        ' back to the raw-message format.
                        Dim w32exp As New Win32Exception(hex)
                        rv = rv & String.Format("{0} ({1}) [{2}]" & vbLf, w32exp.Message, dex.Response.ErrorMessage, dex.Message)
                    Catch
                        rv = rv & String.Format("{0} [{1}]" & vbLf, dex.Response.ErrorMessage, dex.Message)
                    End Try
                Else
                    rv = rv & String.Format("{0} [{1}]" & vbLf, dex.Response.ErrorMessage, dex.Message)
                End If
            Else
                rv = String.Format("Update pwd result: Error " & vbLf & vbTab & "for {0}" & vbLf, dn)
                rv = rv & String.Format("{0}" & vbLf, ex.Message)
            End If
        End If

        Return rv
    End Function

    ''' <summary>
    ''' userAccountControl values, mostly single bits. PasswordDoesNotExpireEnabled is 65536 + 512,
    ''' and PasswordDoesNotExpireDisabled adds 2 (AccountDisabled), so those two are combinations.
    ''' There is no Flags attribute, which limits what QueryUACFlags' ToString can name.
    ''' </summary>
    Public Enum UserFlags
        Script = 1
        AccountDisabled = 2
        HomeDirectoryRequired = 8
        AccountLockedOut = 16
        PasswordNotRequired = 32
        PasswordCannotChange = 64
        EncryptedTextPasswordAllowed = 128
        TempDuplicateAccount = 256
        NormalAccount = 512
        InterDomainTrustAccount = 2048
        WorkstationTrustAccount = 4096
        ServerTrustAccount = 8192
        PasswordDoesNotExpire = 65536
        PasswordDoesNotExpireEnabled = 66048
        PasswordDoesNotExpireDisabled = 66050
        MnsLogonAccount = 131072
        SmartCardRequired = 262144
        TrustedForDelegation = 524288
        AccountNotDelegated = 1048576
        UseDesKeyOnly = 2097152
        DontRequirePreauth = 4194304
        PasswordExpired = 8388608
        TrustedToAuthenticateForDelegation = 16777216
        NoAuthDataRequired = 33554432
    End Enum

End Class
