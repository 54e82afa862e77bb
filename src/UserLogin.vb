Imports MySqlConnector
Imports System.Text

''' <summary>
''' Keeps the state of one login in the single cLogin structure. Authenticate fills it from the
''' people row and the group tables, and PasswordChange reads and updates it. ClearLogin puts it
''' back to the Guest values whenever a login fails.
''' </summary>
Public Class UserLogin
    ''' <summary>
    ''' Cpwd, Npwd and Vpwd are set only through the write-only Password, NewPassword and
    ''' VerifyPassword properties, and only PasswordChange reads them. Pwd holds the stored hash
    ''' copied at a successful Authenticate.
    ''' </summary>
    Private Structure LoginInfo
        Public UserID As Long
        Public UserName As String
        Public UserFull As String
        Public CompName As String
        Public EmailAdd As String
        Public Pwd As String
        Public Cpwd As String
        Public Npwd As String
        Public Vpwd As String
        Public LastLogin As Date
        Public PwdExpire As Date
        Public UserLevel As Long
        Public PwdSet As Boolean
        Public ManualLogin As Boolean
        Public Authenticated As Boolean
        Public Enabled As Boolean
        Public MustChange As Boolean
        Public LoginTries As Int16
        Public Locked As Boolean
        ''' <summary>
        ''' Maps each group name to its level. GetUserLevel ORs all these values into UserLevel, so
        ''' each level acts as a set of bits.
        ''' </summary>
        Public GrpLkp As Dictionary(Of String, Long)
    End Structure
    ''' <summary>
    ''' Limits only AddGroup; GetGroupList and Getgrouplink add entries without checking it.
    ''' </summary>
    Private Const MaxAuth As Short = 10
    ''' <summary>
    ''' Being a structure held in a field, cLogin is changed in place by the With blocks below.
    ''' </summary>
    Dim cLogin As LoginInfo

    Public Property UserName As String
        Get
            Return cLogin.UserName
        End Get
        Set(XVal As String)
            cLogin.UserName = XVal
        End Set
    End Property
    Public ReadOnly Property UserFull As String
        Get
            Return cLogin.UserFull
        End Get
    End Property
    Public Property UserID As Long
        Get
            Return cLogin.UserID
        End Get
        Set(XVal As Long)
            cLogin.UserID = XVal
        End Set
    End Property
    Public ReadOnly Property Authenticated As Boolean
        Get
            Return cLogin.Authenticated
        End Get
    End Property
    Public ReadOnly Property ComputerName As String
        Get
            Return cLogin.CompName
        End Get
    End Property
    Public Property EmailAdd As String
        Get
            Return cLogin.EmailAdd
        End Get
        Set(XVal As String)
            cLogin.EmailAdd = XVal
        End Set
    End Property
    Public ReadOnly Property UserLevel As Long
        Get
            Return cLogin.UserLevel
        End Get
    End Property
    ''' <summary>
    ''' Write-only, so password text can be handed in for PasswordChange but never read back through
    ''' this class.
    ''' </summary>
    Public WriteOnly Property Password As String
        Set(XVal As String)
            cLogin.Cpwd = XVal
        End Set
    End Property
    Public WriteOnly Property NewPassword As String
        Set(XVal As String)
            cLogin.Npwd = XVal
        End Set
    End Property
    Public WriteOnly Property VerifyPassword As String
        Set(XVal As String)
            cLogin.Vpwd = XVal
        End Set
    End Property
    Public ReadOnly Property PasswordSet As Boolean
        Get
            Return cLogin.PwdSet
        End Get
    End Property
    Public ReadOnly Property ManualLogin As Boolean
        Get
            Return cLogin.ManualLogin
        End Get
    End Property
    Public ReadOnly Property PWDExpireDate As Date
        Get
            Return cLogin.PwdExpire
        End Get
    End Property
    Public ReadOnly Property Blocked As Boolean
        Get
            Return cLogin.Enabled
        End Get
    End Property
    ''' <summary>
    ''' LoginF reads this after a failed Authenticate to tell whether the third failure has locked
    ''' the account.
    ''' </summary>
    Public ReadOnly Property LoginTries As Int16
        Get
            Return cLogin.LoginTries
        End Get
    End Property
    Public ReadOnly Property MustChangePwd As Boolean
        Get
            Return cLogin.MustChange
        End Get
    End Property
    ''' <summary>
    ''' A new object starts as Guest, with LoginTries at its default of 0.
    ''' </summary>
    Public Sub New()
        Call ClearLogin()
    End Sub
    ''' <summary>
    ''' Resets identity, level and groups to the Guest state but leaves LoginTries, MustChange and
    ''' the password fields as they were. Leaving LoginTries alone is what lets Authenticate count
    ''' failures across calls.
    ''' </summary>
    Public Sub ClearLogin()
        With cLogin
            .UserName = "Guest"
            .UserLevel = 0
            .UserID = 0
            .LastLogin = Date.Now
            .UserFull = "Guest"
            .CompName = My.Computer.Name
            .EmailAdd = ""
            .Authenticated = False
            .GrpLkp = New Dictionary(Of String, Long)
        End With
    End Sub
    ''' <summary>
    ''' Starts a fresh login sequence: the Guest reset plus a zeroed failure count.
    ''' </summary>
    Public Sub NewLogin()
        Call ClearLogin()
        cLogin.LoginTries = 0
    End Sub
    ''' <summary>
    ''' Returns 0 when the name and password match an enabled login and 1 when they do not. It
    ''' returns 2 when the account's lock is under 30 minutes old, without looking at the password.
    ''' </summary>
    Public Function Authenticate(ByVal UNam As String, ByVal PwdT As String) As Int16
        Dim MyRec As New TableRecord
        Dim tPWD As String

        'FROM USERNAME GET USERID
        'IF LOCKED: RETURN 2
        'USERNAME/PWD NOT FOUND: RETURN 1
        'RETURN 0
        MyRec.TableName = "people"
        MyRec.dLookup = New Dictionary(Of String, Integer)
        MyRec = SetRec(MyRec)
        ' LoadUID matches UserName only among rows with LoginEnabled set. With no match, it leaves
        ' ID 0 and an empty Pwd.
        MyRec = LoadUID(MyRec, "UserName", UNam)
        cLogin.UserID = MyRec.dFields(0).fData
        If CBool(MyRec.dFields(MyRec.dLookup.Item("Locked")).fData) Then
            ' Security Blocked Account Condition, 30 Minutes
            If DateAndTime.DateDiff(DateInterval.Minute, CDate(MyRec.dFields(MyRec.dLookup.Item("LockDate")).fData), Date.Now) < 30 Then
                Call ClearLogin()
                Return 2
            Else
                ' The lock is cleared and saved before the password is compared, so it lifts even
                ' when this try then fails.
                MyRec = SetFieldValue(MyRec, "Locked", False)
                MyRec.ModFlag = True
                MyRec = SaveRec(MyRec)
            End If
        End If
        ' The hash is salted with the row's ID. For an unknown name the ID is 0 and Pwd is empty,
        ' while a Base64 SHA-384 hash is 64 characters long, so the comparison fails and the
        ' result is 1.
        tPWD = HashPwd(PwdT, MyRec.dFields(0).fData)

        If tPWD = MyRec.dFields(MyRec.dLookup.Item("Pwd")).fData Then
            With cLogin
                .Authenticated = True
                .UserID = MyRec.dFields(0).fData
                .UserName = MyRec.dFields(MyRec.dLookup.Item("UserName")).fData
                ' UserFull is the first name, one space, then the last name.
                .UserFull = MyRec.dFields(MyRec.dLookup.Item("FName")).fData + " " + MyRec.dFields(MyRec.dLookup.Item("LName")).fData
                .EmailAdd = MyRec.dFields(MyRec.dLookup.Item("Email")).fData
                .MustChange = CBool(MyRec.dFields(MyRec.dLookup.Item("PwdChangeLogin")).fData)
                ' Keeping the stored hash lets PasswordChange check the current password without
                ' reading the row again.
                .Pwd = MyRec.dFields(MyRec.dLookup.Item("Pwd")).fData
            End With
            ' Groups are loaded first because GetUserLevel combines their levels.
            Call GetGroupList()
            Call GetUserLevel()
            Authenticate = 0
        Else
            ' ClearLogin leaves LoginTries alone, so the count grows across calls on this object
            ' whichever names were typed. On the third failure, the row that the name matched is
            ' locked.
            Call ClearLogin()
            cLogin.LoginTries += 1
            ' Example: failures 1 and 2 only return 1. The third sets Locked and LockDate, saves,
            ' and also returns 1, and the caller then reads LoginTries as 3.
            If cLogin.LoginTries >= 3 Then
                ' ID 0 means no enabled login matched, so there is no row to lock.
                If MyRec.dFields(0).fData <> 0 Then
                    MyRec = SetFieldValue(MyRec, "Locked", True)
                    MyRec = SetFieldValue(MyRec, "LockDate", Date.Now)
                    MyRec.ModFlag = True
                    MyRec = SaveRec(MyRec)
                End If
            End If
            Authenticate = 1
        End If
        MyRec = Nothing
    End Function
    ''' <summary>
    ''' Returns the code of the first check that fails, in this order: 1 if the new password has
    ''' fewer than 6 characters, 2 if the verify copy differs, 3 if the new one equals the current
    ''' one, 4 if the current one's hash is not the held Pwd. It returns 6 if saving fails and 0 on
    ''' success. Example: new abc with verify xyz returns 1, not 2. It relies on the UserID and Pwd
    ''' left by a successful Authenticate.
    ''' </summary>
    Public Function PasswordChange() As Int16
        Dim MyRec As New TableRecord
        'CHECK CPWD AGAINST EXISTING PWD
        'VERIFY NPWD LENGTH
        'VERIFY NPWD/VPWC MATCH
        'CHECK NPWD VERSUS CPWD, CONFIRM IN DATABASE
        If cLogin.Npwd.Length < 6 Then
            Return (1)
        ElseIf cLogin.Vpwd <> cLogin.Npwd Then
            Return (2)
        ElseIf cLogin.Npwd = cLogin.Cpwd Then
            Return (3)
        ElseIf HashPwd(cLogin.Cpwd, cLogin.UserID) <> cLogin.Pwd Then
            Return (4)
        Else
            Try
                With MyRec
                    .TableName = "people"
                    .dLookup = New Dictionary(Of String, Integer)
                    MyRec = SetRec(MyRec)
                    ' The key goes into field 0 so LoadRec has this login's ID to load by.
                    .dFields(0).fData = cLogin.UserID
                    MyRec = LoadRec(MyRec)
                    MyRec = SetFieldValue(MyRec, "Pwd", HashPwd(cLogin.Npwd, cLogin.UserID))
                    ' Clearing PwdChangeLogin makes the next Authenticate set MustChange to False.
                    MyRec = SetFieldValue(MyRec, "PwdChangeLogin", False)
                    MyRec.ModFlag = True
                    MyRec = SaveRec(MyRec)
                    ' The password held for this login changes only once the database holds it.
                    If MyRec.ModFlag Then Return 6
                    cLogin.Pwd = MyRec.dFields(MyRec.dLookup("Pwd")).fData
                End With
            Catch
                ' Any exception ends with 6 and leaves the held Pwd unchanged.
                Err.Clear()
                Return 6
            End Try
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns the new group count, or 0 once MaxAuth groups are held. Example: with 10 groups
    ''' nothing is added and 0 comes back. A name already present makes Dictionary.Add throw.
    ''' </summary>
    Public Function AddGroup(ByVal cGrpName As String, ByVal cAcc As Long) As Integer
        If cLogin.GrpLkp.Count >= MaxAuth Then
            Return 0
        Else
            With cLogin.GrpLkp
                .Add(cGrpName, cAcc)
                Return (.Count)
            End With
        End If
    End Function
    ''' <summary>
    ''' Loads the groups linked directly to UserID whose groupings row is enabled, then widens them
    ''' through further enabled links. On any error a message box reports it, and the groups
    ''' gathered so far stay.
    ''' </summary>
    Public Sub GetGroupList()
        Dim ds As New DataSet
        Dim SQLmsg As String
        Dim r As Integer
        Dim da As New MySqlDataAdapter

        Try
            SQLmsg = "SELECT GroupName, GroupLevel FROM grouplink INNER JOIN groupings ON " +
                "grouplink.GroupJoinID = groupings.GroupID WHERE ((grouplink.UserID=" +
                cLogin.UserID.ToString + ") AND (groupings.EnabledG=True))"

            Call CCCon()
            da.SelectCommand = New MySqlCommand(SQLmsg, dbCon)
            da.Fill(ds, "OutTab")
            With ds.Tables("OutTab")
                For r = 0 To .Rows.Count - 1
                    ' A group name returned twice makes Add throw, which the Catch reports as a
                    ' message.
                    cLogin.GrpLkp.Add(CType(.Rows(r)("GroupName"), String),
                        CType(.Rows(r)("GroupLevel"), Long))
                Next
            End With
            ds = Nothing
            da = Nothing
            ' The connection is closed before the expansion; Getgrouplink calls CCCon again for
            ' its own queries.
            If dbCon.State = ConnectionState.Open Then
                dbCon.Close()
            End If

            cLogin.GrpLkp = Getgrouplink(cLogin.GrpLkp)
        Catch
            MsgBox(Err.Description + " - " + Err.Number.ToString, vbCritical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Expands the links on the very dictionary it is given and returns that same dictionary. nx
    ''' walks the keys by position while each pass can append names, so the loop ends only when a
    ''' pass adds nothing new. Example: start with A, where A links B and B links C. Pass 0 adds B,
    ''' pass 1 adds C, pass 2 adds nothing, and nx reaches 3. ContainsKey stops cycles from
    ''' repeating and keeps the first level found for a name.
    ''' </summary>
    Private Function Getgrouplink(ByVal cLkp As Dictionary(Of String, Long)) As Dictionary(Of String, Long)

        Dim ds As New DataSet
        Dim da As New MySqlDataAdapter
        Dim SQLmsg As String
        Dim r As Integer
        Dim nx As Integer
        Dim cKeys As Dictionary(Of String, Long).KeyCollection

        Getgrouplink = cLkp
        Try
            Call CCCon()
            cKeys = Getgrouplink.Keys
            Do While nx < cKeys.Count
                'for each grouplinked group find the linked groups.  Then recursivly repeat until all group links are found.
                SQLmsg = "SELECT Gp2.GroupName, Gp2.GroupLevel FROM groupings AS Gp1 INNER JOIN (grouplink INNER JOIN groupings As Gp2 ON " +
                    "grouplink.GroupJoinID = Gp2.GroupID) ON Gp1.GroupID = grouplink.GroupID WHERE ((Gp2.EnabledG=True) AND (Gp1.GroupName = " +
                    "@GroupName));"

                da.SelectCommand = New MySqlCommand(SQLmsg, dbCon)
                da.SelectCommand.Parameters.AddWithValue("@GroupName", cKeys(nx).ToString)
                da.Fill(ds, "OutTab")
                With ds.Tables("OutTab")
                    For r = 0 To .Rows.Count - 1
                        If Not Getgrouplink.ContainsKey(CType(.Rows(r)("GroupName"), String)) Then
                            Getgrouplink.Add(CType(.Rows(r)("GroupName"), String),
                            CType(.Rows(r)("GroupLevel"), Long))
                        End If
                    Next
                End With
                nx += 1
                ' Re-reading Keys takes in the names added during this pass.
                cKeys = Getgrouplink.Keys
                ' Emptying the tables makes the next Fill create a fresh OutTab instead of adding
                ' to this pass's rows.
                ds.Tables.Clear()
            Loop

        Catch
            ' An error stops the expansion with a message. The groups found so far are still
            ' returned, and the connection is still closed below.
            MsgBox(Err.Description + " - " + Err.Number.ToString, vbCritical, "Error")
        End Try
        ds = Nothing
        da = Nothing
        If dbCon.State = ConnectionState.Open Then
            dbCon.Close()
        End If

    End Function
    ''' <summary>
    ''' Example: groups with levels 1 and 4 give UserLevel 5; with no groups it stays 0.
    ''' </summary>
    Public Sub GetUserLevel()
        cLogin.UserLevel = 0
        For Each ly In cLogin.GrpLkp.Values
            cLogin.UserLevel = cLogin.UserLevel Or ly
        Next ly
    End Sub
    ''' <summary>
    ''' True when the flag shares any bit with UserLevel. With UserLevel 5, a flag of 4 or 6 passes
    ''' and a flag of 2 fails.
    ''' </summary>
    Public Function IsAuthorized(ByVal cAuthFlag As Long) As Boolean
        IsAuthorized = False
        If (cAuthFlag And cLogin.UserLevel) <> 0 Then
            IsAuthorized = True
        End If
    End Function
    ''' <summary>
    ''' Hashes the UTF-8 bytes of the password followed by the ID in decimal with SHA-384 and
    ''' returns Base64, so the same password hashes differently for different IDs. Example: abc for
    ''' ID 12 hashes the text abc12.
    ''' </summary>
    Public Function HashPwd(ByVal oPwd As String, ByVal cUid As Long) As String
        Dim aBytes As Byte()
        aBytes = System.Text.Encoding.UTF8.GetBytes(oPwd & cUid.ToString)
        Dim oSha As New Security.Cryptography.SHA384Managed
        HashPwd = Convert.ToBase64String(oSha.ComputeHash(aBytes))
    End Function
    ''' <summary>
    ''' Fills the fields listed in dLookup from the row where mField equals mVal and LoginEnabled is
    ''' set. TableName and mField go into the SQL text as names, while mVal is passed as a
    ''' parameter.
    ''' </summary>
    Private Function LoadUID(ByVal cRec As TableRecord, ByVal mField As String, ByVal mVal As String) As TableRecord

        Dim ds As New DataSet
        Dim SQLmsg As String
        Dim cVal As Integer
        Dim md As New MySqlDataAdapter
        Dim klp As KeyValuePair(Of String, Integer)

        LoadUID = cRec
        Try
            SQLmsg = "SELECT * FROM " + cRec.TableName + " WHERE (" + mField + " = @mVal) And (LoginEnabled = True)"

            Call CCCon()
            md.SelectCommand = New MySqlCommand(SQLmsg, dbCon)
            md.SelectCommand.Parameters.AddWithValue("@mVal", mVal)
            md.Fill(ds, "OutTab")
            With ds.Tables("OutTab")
                ' When several rows match, only row 0 is read.
                If .Rows.Count >= 1 Then
                    For Each klp In LoadUID.dLookup
                        cVal = klp.Value
                        ' A NULL column becomes a default chosen by the field's type name: empty
                        ' text, False, 0, today's date or a one-byte array. Any other type keeps
                        ' its prior value.
                        If .Rows(0)(klp.Key) Is DBNull.Value Then
                            Select Case LoadUID.dFields(cVal).fType
                                Case "String"
                                    LoadUID.dFields(cVal).fData = ""
                                Case "Boolean"
                                    LoadUID.dFields(cVal).fData = False
                                Case "Int16", "Int32", "Int64", "Double", "Decimal", "Single", "Byte"
                                    LoadUID.dFields(cVal).fData = 0
                                Case "DateTime"
                                    LoadUID.dFields(cVal).fData = Date.Today
                                Case "Byte[]"
                                    LoadUID.dFields(cVal).fData = Array.CreateInstance(GetType(Byte), 1)
                            End Select
                        Else
                            LoadUID.dFields(cVal).fData = .Rows(0)(klp.Key)
                        End If
                        LoadUID.dFields(cVal).ModFlag = False
                    Next
                Else
                    ' No match leaves ID 0 and an empty Pwd, which Authenticate relies on to fail
                    ' the login and skip locking.
                    LoadUID.dFields(0).fData = 0L
                    LoadUID.dFields(LoadUID.dLookup.Item("Pwd")).fData = ""
                End If
            End With
        Catch
            MsgBox(Err.Description + " - " + Err.Number.ToString, vbCritical, "Error")
            ' After an error the ID is 0, so Authenticate treats the name as unknown.
            LoadUID.dFields(0).fData = 0L
        End Try
        ds = Nothing
        md = Nothing
        If dbCon.State = ConnectionState.Open Then
            dbCon.Close()
        End If

    End Function
End Class
