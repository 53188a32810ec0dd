' The portal's users: their records, verification settings and recorded lockout events.
Namespace PasswordResetPortal
    ''' <summary>
    ''' Users are matched on UserID case-insensitively, by applying lower() to both the column and
    ''' the parameter, so "JSmith" and "jsmith" select the same row; lookups by SID compare exactly.
    ''' </summary>
    Public Module User
        ''' <summary>The portal's users for the users list (default.aspx).</summary>
        Public Function QueryUsers() As DataTable
            ' Sorted by surname, then by first name within the same surname.
            Return Passwordstate.Database.Query("SELECT UserID, FirstName, Surname FROM PortalUsers ORDER BY Surname, FirstName")
        End Function

        ''' <summary>
        ''' Returns ReasonID and Reason pairs, sorted alphabetically by the reason text.
        ''' </summary>
        Public Function QueryResetReasons() As DataTable
            Return Passwordstate.Database.Query("SELECT ReasonID, Reason FROM ResetReasons ORDER BY Reason")
        End Function

        Public Function QueryUser(ByVal userID As String) As DataTable
            ' Only TempPinCodeEmailAddress is COALESCEd, so a NULL there arrives as empty text;
            ' the other nullable columns can still come back as DBNull.
            Return Passwordstate.Database.Query("SELECT SID, FirstName, Surname, UserID, EmailAddress, UserPrincipalName, Enrolled, SecurIDUserID, AuthAnvilUsername, " &
                "COALESCE(TempPinCodeEmailAddress, '') AS TempPinCodeEmailAddress, DuoUserName, SafeNetUserName, OTPType, TOTPTimeStep, TOTPClockDrift, " &
                "HOTPUserCounter, HOTPOTPDigits, RADIUSUserName FROM PortalUsers WHERE lower(UserID) = lower(@p0)", userID)
        End Function

        ''' <summary>Stores the page's values; the authenticator key as bytes, or NULL when Nothing.</summary>
        Public Sub UpdateUserAccount(ByVal userID As String, ByVal sid As String, ByVal firstName As String, ByVal surname As String,
                                     ByVal pinNumber As String, ByVal googleTFSecretKey As Object, ByVal securIDUserID As String,
                                     ByVal tempPinCodeEmailAddress As String, ByVal authAnvilUsername As String, ByVal duoUserName As String,
                                     ByVal safeNetUserName As String, ByVal otpType As String, ByVal totpTimeStep As String,
                                     ByVal totpClockDrift As String, ByVal hotpUserCounter As String, ByVal hotpOTPDigits As String,
                                     ByVal otpSecretKey As String, ByVal radiusUserName As String, ByVal emailAddress As String,
                                     ByVal userPrincipalName As String)
            ' @p0 (userID) is used only in the WHERE clause, so a user's ID is never changed here.
            ' @p1 to @p19 bind to the arguments in order, which means reordering the argument list
            ' would write values into the wrong columns. A googleTFSecretKey that is not a Byte
            ' array, such as a String or DBNull, is passed on as Nothing.
            Passwordstate.Database.Execute("UPDATE PortalUsers SET SID = @p1, FirstName = @p2, Surname = @p3, PINNumber = @p4, GoogleTFSecretKey = @p5, " &
                "SecurIDUserID = @p6, TempPinCodeEmailAddress = @p7, AuthAnvilUsername = @p8, DuoUserName = @p9, SafeNetUserName = @p10, " &
                "OTPType = @p11, TOTPTimeStep = @p12, TOTPClockDrift = @p13, HOTPUserCounter = @p14, HOTPOTPDigits = @p15, OTPSecretKey = @p16, " &
                "RADIUSUserName = @p17, EmailAddress = @p18, UserPrincipalName = @p19 WHERE lower(UserID) = lower(@p0)",
                userID, sid, firstName, surname, pinNumber, If(TypeOf googleTFSecretKey Is Byte(), googleTFSecretKey, Nothing), securIDUserID,
                tempPinCodeEmailAddress, authAnvilUsername, duoUserName, safeNetUserName, otpType, totpTimeStep, totpClockDrift,
                hotpUserCounter, hotpOTPDigits, otpSecretKey, radiusUserName, emailAddress, userPrincipalName)
        End Sub

        ''' <summary>
        ''' Records event 4740 (lockout) or 4771 (failed Kerberos pre-authentication) against the
        ''' portal user with that SID, once per user, event, time and source.
        ''' </summary>
        Public Sub AccountLockoutEventForUser(ByVal sid As String, ByVal eventID As String, ByVal domainOrIP As String, ByVal time As DateTime?)
            ' The SID comparison is exact, unlike the lower() match used for UserID.
            Dim users As DataTable = Passwordstate.Database.Query("SELECT UserID FROM PortalUsers WHERE SID = @p0", sid)
            ' An unknown SID or a missing time returns silently, and nothing is recorded.
            If users.Rows.Count = 0 OrElse Not time.HasValue Then Exit Sub
            ' If several users share a SID, only the first row returned is used.
            Dim userID As String = users.Rows(0)("UserID").ToString()
            ' A UTC time is converted to local time, while Local or Unspecified times are taken as
            ' already local. For example, an Unspecified 09:00 is treated as 09:00 local time.
            Dim localTime As DateTime = If(time.Value.Kind = DateTimeKind.Utc, time.Value.ToLocalTime(), time.Value)
            Dim activity, description As String
            ' Any event ID other than 4740 or 4771 exits without writing anything.
            Select Case eventID
                Case "4740"
                    activity = "Account Lockout Event"
                    description = "The account " & userID & " was locked out (event 4740, source " & domainOrIP & ") at " & localTime.ToString("yyyy-MM-dd HH:mm:ss") & "."
                Case "4771"
                    activity = "Failed Logon Attempt (Kerberos pre-authentication)"
                    description = "Kerberos pre-authentication failed for " & userID & " (event 4771, source " & domainOrIP & ") at " & localTime.ToString("yyyy-MM-dd HH:mm:ss") & "."
                Case Else
                    Exit Sub
            End Select
            ' EventTime is stored as round-trip UTC text, which QueryEventLogAuditingForUser
            ' parses and converts back to local time. Converting localTime back to UTC returns the
            ' same instant as the original UTC input, so reading the same log entry again produces
            ' identical row values.
            Passwordstate.Database.Execute("INSERT OR IGNORE INTO LockoutEvents (UserID, EventID, EventTime, Source, Activity, Description) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                userID, eventID, localTime.ToUniversalTime().ToString("o"), domainOrIP, activity, description)
        End Sub
    End Module
End Namespace
