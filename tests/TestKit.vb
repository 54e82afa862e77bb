Imports System.Reflection
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's connections once, writes the rows a test needs straight into the database,
''' and runs the program's forms on a thread of their own while a timer answers the dialogs they open.
''' </summary>
Public Module TestKit
    Private Started As Boolean
    Public ReadOnly Messages As New List(Of String)
    Private ActError As Exception       ' Thrown by a posted act: BeginInvoke would swallow it

    ''' <summary>The program's default form instances (My.Forms), as its own code reaches them.</summary>
    Friend ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.MyProject.Forms
        End Get
    End Property

    ''' <summary>SysInit and EditingOpts as Main_Load runs them, once for the whole run.</summary>
    Public Sub Start()
        If Started Then Return
        Assert.Equal(0, SysInit())
        Assert.True(EditingOpts())
        Started = True
    End Sub

    Public Function Exec(cSql As String, ParamArray cArgs() As Object) As Long
        Start()
        Using cCon As New MySqlConnection(My.MySettings.Default.DbConnection)
            cCon.Open()
            Using cCmd As New MySqlCommand(cSql, cCon)
                For Idx As Integer = 0 To cArgs.Length - 1
                    cCmd.Parameters.AddWithValue("@p" & Idx, cArgs(Idx))
                Next
                Dim cRes As Object = cCmd.ExecuteScalar()
                If cSql.TrimStart().StartsWith("INSERT", StringComparison.OrdinalIgnoreCase) Then Return cCmd.LastInsertedId
                If cRes Is Nothing OrElse cRes Is DBNull.Value Then Return 0
                Return CLng(cRes)
            End Using
        End Using
    End Function

    Public Function Cell(cSql As String, ParamArray cArgs() As Object) As Object
        Using cCon As New MySqlConnection(My.MySettings.Default.DbConnection)
            cCon.Open()
            Using cCmd As New MySqlCommand(cSql, cCon)
                For Idx As Integer = 0 To cArgs.Length - 1
                    cCmd.Parameters.AddWithValue("@p" & Idx, cArgs(Idx))
                Next
                Return cCmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A unique text, so that each test finds its own rows.</summary>
    Public Function Tag(cPrefix As String) As String
        Return cPrefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>A login user with the given password, in a new enabled group holding cLevel.</summary>
    Public Function NewUser(cName As String, cPwd As String, cLevel As Long) As Long
        Start()
        Dim cID As Long = Exec("INSERT INTO people (FName, LName, Gender, UserName, LoginEnabled) VALUES ('Test', @p0, 1, @p0, 1)", cName)
        Exec("UPDATE people SET Pwd = @p0 WHERE RecID = @p1", CurrentUser.HashPwd(cPwd, cID), cID)
        Dim gID As Long = Exec("INSERT INTO groupings (GroupName, GroupLevel) VALUES (@p0, @p1)", "G" & cName, cLevel)
        Exec("INSERT INTO grouplink (UserID, GroupJoinID) VALUES (@p0, @p1)", cID, gID)
        Return cID
    End Function

    ''' <summary>Logs in as a new user holding cLevel, as LoginF does.</summary>
    Public Function LoginAs(cLevel As Long) As Long
        Dim cName As String = Tag("u")
        Dim cID As Long = NewUser(cName, "secret1", cLevel)
        CurrentUser.NewLogin()
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "secret1"))
        Return cID
    End Function

    ''' <summary>
    ''' Runs cAct on a new UI thread. Every 50 ms the form on top is handed to the current step; a step
    ''' returns True when it has done its part, and the next step waits for the next form. Forms left
    ''' open are closed at the end. Fails when a step is left undone after 30 seconds or throws.
    ''' </summary>
    Public Sub OnUi(cAct As Action, ParamArray cSteps() As Func(Of Form, Boolean))
        Start()
        Dim cErr As Exception = Nothing
        Dim Idx As Integer = 0
        ActError = Nothing
        Dim uiThread As New Threading.Thread(
            Sub()
                Dim cStart As Date = Date.Now
                Application.DoEvents()      ' Gives the thread its message queue: Mono starts no timer on a thread without one
                Dim cTmr As New Timer With {.Interval = 50}
                AddHandler cTmr.Tick,
                    Sub()
                        Try
                            If cErr Is Nothing Then cErr = ActError
                            ' After a failure every form, message boxes included, is closed until the act returns.
                            If cErr IsNot Nothing Then
                                CloseAll()
                                Return
                            End If
                            If Idx < cSteps.Length Then
                                Dim cTop As Form = TopForm()
                                If cTop IsNot Nothing AndAlso cSteps(Idx)(cTop) Then Idx += 1
                            End If
                            If Idx < cSteps.Length AndAlso (Date.Now - cStart).TotalSeconds > 30 Then
                                Throw New TimeoutException("Step " & Idx & " not done; top form: " & If(TopForm()?.Name, "none") & " " & String.Join(" | ", Messages))
                            End If
                        Catch ex As Exception
                            If cErr Is Nothing Then cErr = ex
                        End Try
                    End Sub
                cTmr.Start()
                Try
                    cAct()
                    Do While Idx < cSteps.Length AndAlso cErr Is Nothing
                        Application.DoEvents()
                        Threading.Thread.Sleep(20)
                    Loop
                    ' Lets the last step's posted act run.
                    For n As Integer = 1 To 10
                        Application.DoEvents()
                        Threading.Thread.Sleep(20)
                    Next
                Catch ex As Exception
                    If cErr Is Nothing Then cErr = ex
                End Try
                If cErr Is Nothing Then cErr = ActError
                cTmr.Stop()
                CloseAll()
            End Sub)
        uiThread.SetApartmentState(Threading.ApartmentState.STA)
        uiThread.Start()
        uiThread.Join()
        If cErr IsNot Nothing Then Throw New Exception("UI run failed: " & cErr.Message, cErr)
    End Sub

    Private Function TopForm() As Form
        Dim cTop As Form = Nothing
        For Each cF As Form In Application.OpenForms
            If cF.Visible Then cTop = cF
        Next
        Return cTop
    End Function

    Private Sub CloseAll()
        For Each cF As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            cF.Close()
        Next
    End Sub

    Public Function IsMessageBox(cF As Form) As Boolean
        Return cF.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>A step that answers the next message box with the button captioned cButton.</summary>
    Public Function Answer(cButton As String) As Func(Of Form, Boolean)
        Return Function(cF As Form)
                   If Not IsMessageBox(cF) Then Return False
                   Messages.Add(CStr(cF.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cF)))
                   For Each cB As Button In CType(cF.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cF), Button())
                       If cB IsNot Nothing AndAlso cB.Text.Replace("&", "") = cButton Then
                           cF.BeginInvoke(New MethodInvoker(AddressOf cB.PerformClick))
                           Return True
                       End If
                   Next
                   Throw New InvalidOperationException("No button " & cButton & " on message: " & Messages.Last())
               End Function
    End Function

    ''' <summary>
    ''' A step that acts on the next form of type T (once cReady says it is ready). The act is posted to
    ''' the form's message loop, so that the dialogs it opens are answered by the steps that follow.
    ''' </summary>
    Public Function OnForm(Of T As Form)(cAct As Action(Of T), Optional cReady As Func(Of T, Boolean) = Nothing) As Func(Of Form, Boolean)
        Return Function(cF As Form)
                   If Not TypeOf cF Is T OrElse Not cF.IsHandleCreated Then Return False
                   If cReady IsNot Nothing AndAlso Not cReady(DirectCast(cF, T)) Then Return False
                   cF.BeginInvoke(New MethodInvoker(Sub()
                                                        Try
                                                            cAct(DirectCast(cF, T))
                                                        Catch ex As Exception
                                                            ActError = ex
                                                        End Try
                                                    End Sub))
                   Return True
               End Function
    End Function
End Module
