Imports System.Data.OleDb
Imports MySqlConnector

''' <summary>
''' Holds the application's shared database connections, edit-mode flags and a generic record model,
''' and supplies the routines that forms use to load, find, save and delete MySQL rows. A
''' TableRecord is first shaped by SetRec or SetPhoto, which read the column names and types from a
''' one-row query into dFields and a name-to-index dLookup. FindRec, LoadRec or LoadPhoto then fill
''' the values, SetFieldValue records edits, and SaveRec or SavePhoto writes them back, inserting a
''' row when the key field (index 0) is zero. Each data routine opens its connection through CCCon,
''' PICCon or XLCCon and closes it before returning. SysInit must run first because it creates the
''' connection objects and the extension table that the spreadsheet import relies on.
''' </summary>
Module CustomMod
    ''' <summary>
    ''' A whole table row held generically; every load, save and delete routine treats dFields(0) as
    ''' the row key. Being a Structure it is copied on each call, but dFields and dLookup are
    ''' reference objects shared between the copies, so TableName and the record-level ModFlag only
    ''' survive when callers assign the returned copy back, as in pRec = SetFieldValue(pRec, ...).
    ''' </summary>
    Structure TableRecord
        Dim TableName As String
        Dim FieldCount As Integer
        Dim ModFlag As Boolean
        Dim dFields() As RecordField
        ''' <summary>
        ''' Column name to index in dFields. The caller must create this dictionary before SetRec,
        ''' which only adds to it; a second SetRec on the same record fails on duplicate keys.
        ''' </summary>
        Dim dLookup As Dictionary(Of String, Integer)
    End Structure

    ''' <summary>
    ''' One column of a TableRecord. fType holds the .NET type name, such as "Int32", "String" or
    ''' "Byte[]", and the loaders use it to choose a replacement for DBNull. SaveRec warns about
    ''' empty fields only when OnForm is set, and it writes only fields whose ModFlag is set.
    ''' </summary>
    Structure RecordField
        Dim fData As Object
        Dim FName As String
        Dim fType As String
        Dim OnForm As Boolean
        Dim ModFlag As Boolean
    End Structure

    ''' <summary>
    ''' Per-handle drag state stored in ddGroup; GetNewDDHandle hands out the slot indexes.
    ''' </summary>
    Structure DragDropState
        Dim MouseDown As Boolean
        Dim ValueText As String
        Dim ValueLong As Long
    End Structure

    ''' <summary>
    ''' EditAllowed gates SaveRec, SavePhoto and DeleteRec, which skip writing while it is False.
    ''' </summary>
    Structure EditModeState
        Dim EditAllowed As Boolean
        Dim EditingMode As Boolean
    End Structure

    Public Const cTFrameFract As Double = 0.963991769547325
    Public ddControlID As Long = 0

    ''' <summary>
    ''' dbCon serves the main record routines and photoCon the photo routines; both receive the same
    ''' debug or normal connection-string setting. Neither is meant to stay open between calls.
    ''' </summary>
    Public dbCon As MySqlConnection
    Public photoCon As MySqlConnection
    Public xlCon As OleDbConnection
    Public dbDs As DataSet
    Public dbDa As MySqlDataAdapter
    Public CurrentUser As UserLogin
    Public dRec As TableRecord
    Public SysEditMode As EditModeState
    Private ModRec As TableRecord
    ''' <summary>
    ''' Maps a lower-case file extension, dot included, to a mode. SetxlCon and ImportCandidates
    ''' treat 0 as a workbook and any other value as delimited text.
    ''' </summary>
    Public MimeLookup As Dictionary(Of String, Integer)
    Public xDebugMode As Boolean
    Public cLgn As DialogResult
    Public ddGroup() As DragDropState

    ''' <summary>
    ''' Returns 0 on success and -1 when an error reaches the On Error handler, which reports the
    ''' error and resumes at the exit label. The order matters: the connection objects exist before
    ''' SetDBCon uses dbCon, xDebugMode is False before SetDBCon reads it (so the normal connection
    ''' string is chosen), and MimeLookup is a new dictionary before SetMimes adds keys to it.
    ''' SetDBCon handles its own errors, so a failed open shows a message while SysInit still
    ''' returns 0.
    ''' </summary>
    Public Function SysInit() As Integer
        On Error GoTo L1
        SysInit = 0
        CurrentUser = New UserLogin
        SysEditMode.EditAllowed = True
        SysEditMode.EditingMode = False
        MimeLookup = New Dictionary(Of String, Integer)
        xDebugMode = False
        dbCon = New MySqlConnection
        photoCon = New MySqlConnection
        xlCon = New OleDbConnection
        SetDBCon()
        SetMimes()
L0:
        Exit Function

L1:
        SysInit = -1
        CritMess(Err.Description, Err.Number, "Error in SysInit")
        Resume L0
    End Function

    ''' <summary>
    ''' Gives photoCon its connection string, lets every open editing form refresh its controls, and
    ''' then turns editing on. Returns True unless an error is raised along the way.
    ''' </summary>
    Public Function EditingOpts() As Boolean
        On Error GoTo L1
        EditingOpts = True
        SetPhotoCon()
        GlobalEditMode()
        SysEditMode.EditingMode = True
        SysEditMode.EditAllowed = True
L0:
        Exit Function

L1:
        EditingOpts = False
        CritMess(Err.Description, Err.Number, "Error in SysInit")
        Resume L0
    End Function

    ''' <summary>
    ''' Outside debug mode the Intro form is hidden before the message box appears; the box's result
    ''' is returned unchanged.
    ''' </summary>
    Public Function InitMsg(mToSay As String, mOpts As MsgBoxStyle, mTitle As String) As MsgBoxResult
        If Not xDebugMode Then Intro.Hide()
        InitMsg = MsgBox(mToSay, mOpts, mTitle)
    End Function

    ''' <summary>
    ''' Closes dbCon if it is open, so the new connection string is used on a fresh open, then picks
    ''' the debug or normal setting. On success dbCon is left open; on failure the error is reported
    ''' and False is returned.
    ''' </summary>
    Private Function SetDBCon() As Boolean
        SetDBCon = True
        Try
            If dbCon.State = ConnectionState.Open Then dbCon.Close()
            Select Case xDebugMode
                Case True
                    dbCon.ConnectionString = My.Settings.DebugDbConnection
                Case Else
                    dbCon.ConnectionString = My.Settings.DbConnection
            End Select
            dbCon.Open()

        Catch ex As Exception
            CritMess(Err.Description, Err.Number, "SetCon")
            Err.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only sets photoCon's connection string and does not open it; PICCon opens the connection
    ''' each time a photo routine needs it.
    ''' </summary>
    Private Sub SetPhotoCon()
        Try
            If photoCon.State = ConnectionState.Open Then
                photoCon.Close()
            End If
            Select Case xDebugMode
                Case True
                    photoCon.ConnectionString = My.Settings.DebugDbConnection
                Case Else
                    photoCon.ConnectionString = My.Settings.DbConnection
            End Select

        Catch ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' In mode 0 the data source is the full workbook path (xlP + xlF): HDR=YES takes the first row
    ''' as column names and IMEX=1 reads mixed-type columns as text. In any other mode the data
    ''' source is the folder alone, and the file name is then used as the table name in the query.
    ''' xlP must end with a separator, which ImportCandidates ensures.
    ''' </summary>
    Public Sub SetxlCon(xlP As String, xlF As String, xlMode As Integer)
        Try
            If xlCon.State = ConnectionState.Open Then
                xlCon.Close()
            End If

            If xlMode = 0 Then
                xlCon.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + xlP + xlF + ";Extended Properties=""Excel 12.0;HDR=YES;IMEX=1"""
            Else
                xlCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + xlP + ";Extended Properties=""Text;HDR=YES;FMT=Delimited"""
            End If

        Catch ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Matches open forms by their Name through IsLoaded and calls SetEditingMode on each one
    ''' listed here. A form missing from this list is not refreshed.
    ''' </summary>
    Public Sub GlobalEditMode()
        SysEditMode.EditAllowed = True
        If IsLoaded("Main") Then Main.SetEditingMode()
        If IsLoaded("EditWeekend") Then EditWeekend.SetEditingMode()
        If IsLoaded("EditPerson") Then EditPerson.SetEditingMode()
        If IsLoaded("EditServed") Then EditServed.SetEditingMode()
        If IsLoaded("EditTalkG") Then EditTalkG.SetEditingMode()
        If IsLoaded("EditParish") Then EditParish.SetEditingMode()
        If IsLoaded("EditPosition") Then EditPosition.SetEditingMode()
        If IsLoaded("EditTalk") Then EditTalk.SetEditingMode()
    End Sub

    ''' <summary>
    ''' Always closes and then reopens dbCon, so each caller starts with a freshly opened
    ''' connection. If the open fails, dbCon is replaced by a new object with the same connection
    ''' string, the error is reported, and False is returned. ComboTab stops on False; the record
    ''' routines carry on and their own Try blocks catch the query error that follows.
    ''' </summary>
    Public Function CCCon() As Boolean
        CCCon = True
        If dbCon.State = ConnectionState.Open Then dbCon.Close()
        Try
            dbCon.Open()

        Catch
            dbCon = New MySqlConnection(dbCon.ConnectionString)
            CritMess(Err.Description, Err.Number, "Error in CCCon")
            Err.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same close-then-open cycle as CCCon, but for photoCon.
    ''' </summary>
    Public Function PICCon() As Boolean
        PICCon = True
        If photoCon.State = ConnectionState.Open Then photoCon.Close()
        Try
            photoCon.Open()

        Catch
            photoCon = New MySqlConnection(photoCon.ConnectionString)
            CritMess(Err.Description, Err.Number, "Error in PICCon")
            Err.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same close-then-open cycle as CCCon, but for the spreadsheet connection. The replacement
    ''' object copies the failed connection's string.
    ''' </summary>
    Public Function XLCCon() As Boolean
        XLCCon = True
        If xlCon.State = ConnectionState.Open Then xlCon.Close()
        Try
            xlCon.Open()

        Catch ex As Exception
            xlCon = New OleDbConnection With {.ConnectionString = xlCon.ConnectionString}
            CritMess(Err.Description, Err.Number, "Error in XLCCon")
            Err.Clear()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs cQstr and fills table cTab inside the caller's DataSet, returning that same DataSet.
    ''' Returns Nothing if the connection cannot be opened or the query fails.
    ''' </summary>
    Public Function ComboTab(cQstr As String, cTab As String, cNDs As DataSet) As DataSet
        Dim cNDa As New MySqlDataAdapter
        If Not CCCon() Then Return Nothing
        Try
            cNDa.SelectCommand = New MySqlCommand(cQstr, dbCon)
            cNDa.Fill(cNDs, cTab)
            ComboTab = cNDs
            cNDa = Nothing

        Catch ex As Exception
            CritMess(Err.Description, Err.Number, "Error in ComboTab")
            Err.Clear()

            Return Nothing
        End Try
        If dbCon.State = ConnectionState.Open Then dbCon.Close()
    End Function

    ''' <summary>
    ''' Shapes an empty record from the table's columns by fetching at most one row. Fill builds the
    ''' columns from the result schema, so an empty table works too. Column order becomes the
    ''' dFields order. For a table with columns ID, WeekendID, PersonID, PositionID, the loop gives
    ''' dFields(0).FName = "ID" and dLookup("PersonID") = 2, so the first column becomes the key for
    ''' every later routine. On any error, including a duplicate key in an already filled dLookup,
    ''' the result is a default TableRecord.
    ''' </summary>
    Public Function SetRec(cRec As TableRecord) As TableRecord
        Dim nRecDs As New DataSet
        Dim nRecDa As New MySqlDataAdapter
        Dim Idx As Integer
        Try
            CCCon()

            nRecDa.SelectCommand = New MySqlCommand("SELECT * FROM " + cRec.TableName + " LIMIT 1", dbCon)
            nRecDa.Fill(nRecDs, "OutTab")

            With nRecDs
                For Idx = 0 To .Tables("OutTab").Columns.Count - 1
                    ' The field array grows one slot per column, keeping the slots already filled.
                    ReDim Preserve cRec.dFields(Idx)
                    cRec.dFields(Idx).FName = .Tables("OutTab").Columns(Idx).ColumnName
                    cRec.dFields(Idx).fType = .Tables("OutTab").Columns(Idx).DataType.Name
                    cRec.dFields(Idx).OnForm = False
                    cRec.dLookup.Add(.Tables("OutTab").Columns(Idx).ColumnName, Idx)
                Next
            End With

            SetRec = cRec

        Catch Ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
            SetRec = Nothing
        End Try

        nRecDs = Nothing
        nRecDa = Nothing
        If dbCon.State = ConnectionState.Open Then dbCon.Close()
    End Function

    ''' <summary>
    ''' Same shaping as SetRec, but read through photoCon for tables kept on the photo connection.
    ''' </summary>
    Public Function SetPhoto(cRec As TableRecord) As TableRecord
        Dim nRecDs As New DataSet
        Dim nRecDa As New MySqlDataAdapter
        Dim Idx As Integer
        Try
            PICCon()

            nRecDa.SelectCommand = New MySqlCommand("SELECT * FROM " + cRec.TableName + " LIMIT 1;", photoCon)
            nRecDa.Fill(nRecDs, "OutTab")

            With nRecDs
                For Idx = 0 To .Tables("OutTab").Columns.Count - 1
                    ReDim Preserve cRec.dFields(Idx)
                    cRec.dFields(Idx).FName = .Tables("OutTab").Columns(Idx).ColumnName
                    cRec.dFields(Idx).fType = .Tables("OutTab").Columns(Idx).DataType.Name
                    cRec.dFields(Idx).OnForm = False
                    cRec.dLookup.Add(.Tables("OutTab").Columns(Idx).ColumnName, Idx)
                Next
            End With

            SetPhoto = cRec

        Catch Ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
            SetPhoto = Nothing
        End Try

        nRecDs = Nothing
        nRecDa = Nothing
        If photoCon.State = ConnectionState.Open Then photoCon.Close()
    End Function

    ''' <summary>
    ''' Fetches the row whose key column equals dFields(0).fData. The value goes into the SQL
    ''' unquoted, so a key of 42 gives "WHERE ID = 42". Every column of the first returned row is
    ''' copied into its field and each field's ModFlag is cleared. A missing row or an error sets
    ''' the key to 0L, which callers read as "not found".
    ''' </summary>
    Public Function LoadRec(cRec As TableRecord) As TableRecord
        Dim RecDs As New DataSet
        Dim RecDa As New MySqlDataAdapter
        LoadRec = cRec
        Try
            Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cRec.dFields(0).FName + " = " + CStr(cRec.dFields(0).fData)
            CCCon()

            RecDa.SelectCommand = New MySqlCommand(Qstr, dbCon)
            RecDa.Fill(RecDs, "OutTab")

            With RecDs.Tables("OutTab")
                If .Rows.Count >= 1 Then
                    Dim Idx As Integer
                    For Each Lkey As KeyValuePair(Of String, Integer) In LoadRec.dLookup
                        Idx = Lkey.Value
                        If .Rows(0)(Lkey.Key) Is DBNull.Value Then
                            ' DBNull becomes "" for String, False for Boolean, 0 for numeric
                            ' types, today's date for DateTime, and a one-byte array for Byte[].
                            ' Any other type keeps the field's previous fData.
                            Select Case LoadRec.dFields(Idx).fType
                                Case "String"
                                    LoadRec.dFields(Idx).fData = ""
                                Case "Boolean"
                                    LoadRec.dFields(Idx).fData = False
                                Case "Int16", "Int32", "Int64", "Double", "Decimal", "Single", "Byte"
                                    LoadRec.dFields(Idx).fData = 0
                                Case "DateTime"
                                    LoadRec.dFields(Idx).fData = Date.Today
                                Case "Byte[]"
                                    LoadRec.dFields(Idx).fData = Array.CreateInstance(GetType(Byte), 1)
                            End Select
                        Else
                            LoadRec.dFields(Idx).fData = .Rows(0)(Lkey.Key)
                        End If
                        LoadRec.dFields(Idx).ModFlag = False
                    Next

                Else
                    LoadRec.dFields(0).fData = 0L
                End If
            End With

        Catch Ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
            LoadRec.dFields(0).fData = 0L
        End Try

        RecDs = Nothing
        RecDa = Nothing
        If dbCon.State = ConnectionState.Open Then dbCon.Close()

    End Function

    ''' <summary>
    ''' The query text is built before the key is cleared, so clearing it does not change the
    ''' search. On a hit FindTheRec replaces the key with the row's own value; on a miss it stays 0.
    ''' </summary>
    Public Function FindRec(cRec As TableRecord) As TableRecord
        Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cRec.dFields(0).FName + " = " + CStr(cRec.dFields(0).fData)
        cRec.dFields(0).fData = 0
        Return FindTheRec(cRec, Qstr)
    End Function

    ''' <summary>
    ''' The value is quoted after doubling backslashes and single quotes, so O'Neil becomes
    ''' 'O''Neil'. cField is inserted as given, which lets callers prepend conditions: "(WeekendID =
    ''' 7) AND TableNam" with "Blue" yields "WHERE (WeekendID = 7) AND TableNam = 'Blue'".
    ''' </summary>
    Public Function FindRec(cRec As TableRecord, cField As String, cValue As String) As TableRecord
        Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cField + " = '" + Replace(Replace(cValue, "\", "\\"), "'", "''") + "'"
        Return FindTheRec(cRec, Qstr)
    End Function

    ''' <summary>
    ''' Numeric form: the value is inserted without quotes.
    ''' </summary>
    Public Function FindRec(cRec As TableRecord, cField As String, cValue As Long) As TableRecord
        Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cField + " = " + CStr(cValue)
        Return FindTheRec(cRec, Qstr)
    End Function

    ''' <summary>
    ''' Shared worker for the FindRec overloads. It runs any query and copies its first row into the
    ''' record using the same DBNull defaults as LoadRec; extra matching rows are ignored. No row,
    ''' or an error, leaves the key at 0L.
    ''' </summary>
    Public Function FindTheRec(cRec As TableRecord, sQlst As String) As TableRecord
        Dim RecDs As New DataSet
        Dim RecDa As New MySqlDataAdapter

        FindTheRec = cRec
        Try
            CCCon()

            RecDa.SelectCommand = New MySqlCommand(sQlst, dbCon)
            RecDa.Fill(RecDs, "OutTab")

            With RecDs.Tables("OutTab")
                If .Rows.Count >= 1 Then
                    Dim Idx As Integer
                    For Each Lkey As KeyValuePair(Of String, Integer) In FindTheRec.dLookup
                        Idx = Lkey.Value
                        If .Rows(0)(Lkey.Key) Is DBNull.Value Then
                            Select Case FindTheRec.dFields(Idx).fType
                                Case "String"
                                    FindTheRec.dFields(Idx).fData = ""
                                Case "Boolean"
                                    FindTheRec.dFields(Idx).fData = False
                                Case "Int16", "Int32", "Int64", "Double", "Decimal", "Single", "Byte"
                                    FindTheRec.dFields(Idx).fData = 0
                                Case "DateTime"
                                    FindTheRec.dFields(Idx).fData = Date.Today
                                Case "Byte[]"
                                    FindTheRec.dFields(Idx).fData = Array.CreateInstance(GetType(Byte), 1)
                            End Select
                        Else
                            FindTheRec.dFields(Idx).fData = .Rows(0)(Lkey.Key)
                        End If
                        FindTheRec.dFields(Idx).ModFlag = False
                    Next

                Else
                    FindTheRec.dFields(0).fData = 0L
                End If
            End With

        Catch Ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
            FindTheRec.dFields(0).fData = 0L
        End Try

        RecDs = Nothing
        RecDa = Nothing
        If dbCon.State = ConnectionState.Open Then dbCon.Close()

    End Function

    ''' <summary>
    ''' Same as LoadRec, but the query runs on photoCon.
    ''' </summary>
    Public Function LoadPhoto(cRec As TableRecord) As TableRecord
        Dim RecDs As New DataSet
        Dim RecDa As New MySqlDataAdapter
        LoadPhoto = cRec
        Try
            Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cRec.dFields(0).FName + " = " + CStr(cRec.dFields(0).fData)
            PICCon()

            RecDa.SelectCommand = New MySqlCommand(Qstr, photoCon)
            RecDa.Fill(RecDs, "OutTab")

            With RecDs.Tables("OutTab")
                If .Rows.Count >= 1 Then
                    Dim Idx As Integer
                    For Each Lkey As KeyValuePair(Of String, Integer) In LoadPhoto.dLookup
                        Idx = Lkey.Value
                        If .Rows(0)(Lkey.Key) Is DBNull.Value Then
                            Select Case LoadPhoto.dFields(Idx).fType
                                Case "String"
                                    LoadPhoto.dFields(Idx).fData = ""
                                Case "Boolean"
                                    LoadPhoto.dFields(Idx).fData = False
                                Case "Int16", "Int32", "Int64", "Double", "Decimal", "Single", "Byte"
                                    LoadPhoto.dFields(Idx).fData = 0
                                Case "DateTime"
                                    LoadPhoto.dFields(Idx).fData = Date.Today
                                Case "Byte[]"
                                    LoadPhoto.dFields(Idx).fData = Array.CreateInstance(GetType(Byte), 1)
                            End Select
                        Else
                            LoadPhoto.dFields(Idx).fData = .Rows(0)(Lkey.Key)
                        End If
                        LoadPhoto.dFields(Idx).ModFlag = False
                    Next

                Else
                    LoadPhoto.dFields(0).fData = 0L
                End If
            End With

        Catch Ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
            LoadPhoto.dFields(0).fData = 0L
        End Try

        RecDs = Nothing
        RecDa = Nothing
        If photoCon.State = ConnectionState.Open Then photoCon.Close()

    End Function

    ''' <summary>
    ''' Finds the field's index by name, stores cValue and sets both the field's and the record's
    ''' ModFlag. Whatever the current value is (Nothing, text containing "Null", or anything else),
    ''' it is replaced the same way. An unknown name is reported with code 2212 and the record comes
    ''' back unchanged.
    ''' </summary>
    Public Function SetFieldValue(cRec As TableRecord, cFNam As String, cValue As Object) As TableRecord
        SetFieldValue = cRec
        With SetFieldValue
            If .dLookup.ContainsKey(cFNam) Then
                If .dFields(.dLookup(cFNam)).fData Is Nothing Then
                    .dFields(.dLookup(cFNam)).fData = cValue
                    .dFields(.dLookup(cFNam)).ModFlag = True
                    .ModFlag = True
                Else
                    If .dFields(.dLookup(cFNam)).fData.ToString().Contains("Null") Then
                        .dFields(.dLookup(cFNam)).fData = cValue
                        .dFields(.dLookup(cFNam)).ModFlag = True
                        .ModFlag = True
                    Else
                        .dFields(.dLookup(cFNam)).fData = cValue
                        .dFields(.dLookup(cFNam)).ModFlag = True
                        .ModFlag = True
                    End If
                End If
            Else
                CritMess("Invalid Lookup Key Value (" + cFNam + ") for Cluster " + .TableName + ".", 2212, "Error in SetClusterValue")
            End If
        End With
    End Function

    ''' <summary>
    ''' With editing disabled, returns at once with ModFlag cleared and nothing written. Otherwise
    ''' it lists on-form fields (the key excluded) that hold Nothing or DBNull and lets the user
    ''' cancel. It then selects the row by key: a key of 0 adds a new row, and any other key updates
    ''' the single matching row. Only fields with ModFlag set and a non-null value are copied in.
    ''' After a successful Update the key is read back, so a new record's key changes from 0 to the
    ''' generated id, and callers test it against 0 to tell whether the save worked.
    ''' </summary>
    Public Function SaveRec(cRec As TableRecord) As TableRecord
        Dim SQryStr As String = String.Empty
        Dim Idx As Integer
        SaveRec = cRec
        If Not SysEditMode.EditAllowed Then
            SaveRec.ModFlag = False
            Exit Function
        End If
        For Idx = 1 To UBound(cRec.dFields)
            If (cRec.dFields(Idx).fData Is DBNull.Value Or cRec.dFields(Idx).fData Is Nothing) And cRec.dFields(Idx).OnForm Then
                If SQryStr.Length > 0 Then SQryStr = SQryStr + ", "
                SQryStr = SQryStr + cRec.dFields(Idx).FName
            End If
        Next
        If SQryStr.Length > 0 Then
            If MsgBox("There is missing data in the Record you are attempting to save:" + vbNewLine _
                      + "The following fields have EMPTY or NULL Data Values: " + vbNewLine + vbNewLine _
                      + "(" + SQryStr + ")" + vbNewLine + vbNewLine + "Press 'Ok' to accept " _
                      + "the record or 'Cancel' to abort save.", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "Missing Data Detected") = MsgBoxResult.Cancel Then Exit Function
        End If
        Dim RecDs As New DataSet
        Dim RecDa As New MySqlDataAdapter
        Dim dRow As DataRow
        Dim Cmdbilder As MySqlCommandBuilder

        Try
            Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cRec.dFields(0).FName + " = " + CStr(cRec.dFields(0).fData)
            CCCon()

            RecDa.SelectCommand = New MySqlCommand(Qstr, dbCon)
            Cmdbilder = New MySqlCommandBuilder(RecDa)
            RecDa.Fill(RecDs, "OutTab")

            With RecDs.Tables("OutTab")
                If SaveRec.dFields(0).fData = 0 Then
                    dRow = .NewRow
                    For Each Lkey As KeyValuePair(Of String, Integer) In SaveRec.dLookup
                        Idx = Lkey.Value
                        ' The key column is never written here: on insert the database assigns it,
                        ' and on update it selects the row.
                        If Idx = 0 Then Continue For
                        If SaveRec.dFields(Idx).ModFlag Then
                            If Not SaveRec.dFields(Idx).fData Is DBNull.Value And Not SaveRec.dFields(Idx).fData Is Nothing Then
                                dRow(Lkey.Key) = SaveRec.dFields(Idx).fData
                            End If
                        End If
                    Next
                    .Rows.Add(dRow)
                    Cmdbilder.GetInsertCommand()
                    ' RecDa is created on each call, so this handler is attached once per save
                    ' rather than building up across saves.
                    AddHandler RecDa.RowUpdated, AddressOf OnRowUpdated
                Else
                    ' An update needs exactly one row with this key. Zero or several rows are
                    ' reported with code 3321, the connection is closed, and the record is
                    ' returned with its flags still set.
                    If .Rows.Count = 1 Then
                        dRow = .Rows(0)
                    Else
                        CritMess("Error Indexing Dataset for Update ( " + SaveRec.TableName + " ) - ID#:(" + SaveRec.dFields(0).fData.ToString + ")", 3321&, "Error in SaveRec")
                        dRow = Nothing
                        RecDs = Nothing
                        RecDa = Nothing
                        If dbCon.State = ConnectionState.Open Then dbCon.Close()
                        Exit Function
                    End If
                    For Each Lkey As KeyValuePair(Of String, Integer) In SaveRec.dLookup
                        Idx = Lkey.Value
                        If Idx = 0 Then Continue For
                        If SaveRec.dFields(Idx).ModFlag Then
                            If Not SaveRec.dFields(Idx).fData Is DBNull.Value And Not SaveRec.dFields(Idx).fData Is Nothing Then
                                .Rows(0)(Lkey.Key) = SaveRec.dFields(Idx).fData
                            End If
                        End If
                    Next
                    Cmdbilder.GetUpdateCommand()
                End If
            End With

            RecDa.Update(RecDs, "OutTab")
            ' The fields count as saved only once the update has gone through, so a failed save keeps them for the next try.
            For Idx = 1 To UBound(SaveRec.dFields)
                SaveRec.dFields(Idx).ModFlag = False
            Next
            SaveRec.ModFlag = False
            ' For an insert, column 0 holds the id that OnRowUpdated wrote into the row; for an
            ' update it is the key that already existed.
            SaveRec.dFields(0).fData = RecDs.Tables("OutTab").Rows(0)(0)

        Catch Ex As Exception
            CritMess(Err.Description, Err.Number, "Error in SaveRec")
        End Try

        dRow = Nothing
        Cmdbilder = Nothing
        RecDs = Nothing
        RecDa = Nothing
        If dbCon.State = ConnectionState.Open Then dbCon.Close()

    End Function

    ''' <summary>
    ''' Adds a weekendpositions row tying person cCandLink to weekend cRecID with PositionID 13. A
    ''' zero person id returns immediately. The key is set to 0 so that SaveRec inserts; if the key
    ''' is still 0 afterwards, the failure is reported with code 224.
    ''' </summary>
    Public Function StoreNewCandidate(cCandLink As Long, cRecID As Long) As Boolean
        StoreNewCandidate = False
        If cCandLink = 0 Then Return False
        Try
            Dim pRec As TableRecord = New TableRecord

            pRec.TableName = "weekendpositions"
            pRec.dLookup = New Dictionary(Of String, Integer)
            pRec = SetRec(pRec)
            pRec = SetFieldValue(pRec, "WeekendID", cRecID)
            pRec = SetFieldValue(pRec, "PersonID", cCandLink)
            pRec = SetFieldValue(pRec, "PositionID", 13)
            pRec.dFields(0).fData = 0
            pRec = SaveRec(pRec)
            If pRec.dFields(0).fData = 0 Then CritMess("Error linking Candidate Record to Weekend", 224, "Error In Link")
            pRec = New TableRecord

        Catch ex As Exception
            CritMess(Err.Description, Err.Number, "Error in StoreNewCandidate")
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when cTable is empty or any save fails, and 1 once the assignment row is inserted.
    ''' It first looks for a weekendtables row with this weekend and table name, using FindRec's
    ''' field text to add the weekend condition, and creates that row if none exists. Its key then
    ''' becomes WeTableID in a new tblassignment row for the person.
    ''' </summary>
    Public Function StoreNewTableAssignment(cPerson As Long, cWeekend As Long, cTable As String, cSec As Boolean) As Long
        StoreNewTableAssignment = 0
        If cTable = "" Then Exit Function
        ' Set Table, if necessary
        Dim tLink As Long
        Dim dTab As TableRecord = New TableRecord

        dTab.TableName = "weekendtables"
        dTab.dLookup = New Dictionary(Of String, Integer)
        dTab = SetRec(dTab)
        dTab = FindRec(dTab, "(WeekendID = " + cWeekend.ToString + ") AND TableNam", cTable)
        ' A key of 0 means FindRec found no table with this name for this weekend.
        If dTab.dFields(0).fData = 0 Then
            dTab = SetFieldValue(dTab, "TableNam", cTable)
            dTab = SetFieldValue(dTab, "WeekendID", cWeekend)
            dTab = SaveRec(dTab)
            If dTab.dFields(0).fData = 0 Then Exit Function
        End If
        ' At this point the key is either the row that was found or the id of the row just
        ' inserted.
        tLink = dTab.dFields(0).fData

        dTab.dLookup = Nothing
        dTab = New TableRecord

        Dim dMem As TableRecord = New TableRecord

        dMem.dLookup = New Dictionary(Of String, Integer)
        dMem.TableName = "tblassignment"
        dMem = SetRec(dMem)
        dMem = SetFieldValue(dMem, "WeTableID", tLink)
        dMem = SetFieldValue(dMem, "RecID", cPerson)
        dMem = SetFieldValue(dMem, "Secretary", cSec)
        dMem = SetFieldValue(dMem, "TableLeader", False)
        dMem = SetFieldValue(dMem, "AttableID", 0)
        dMem = SaveRec(dMem)
        If dMem.dFields(0).fData <> 0 Then StoreNewTableAssignment = 1

    End Function

    ''' <summary>
    ''' Deletes only when the user answers Yes; No or Cancel leave the record as it is. After the
    ''' DELETE runs, the key is set to 0. Because dFields is shared, the caller's record sees that
    ''' change even without assigning the result back.
    ''' </summary>
    Public Function DeleteRec(cRec As TableRecord) As TableRecord
        DeleteRec = cRec
        With DeleteRec
            If Not SysEditMode.EditAllowed Then Exit Function
            If MsgBox("The current record will be deleted from table " + cRec.TableName + "." + vbNewLine _
                    + "Are you sure that you want to delete the record??", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, "Verify Record Delete!") = MsgBoxResult.Yes Then
                Try
                    Dim DelQry As String = "DELETE FROM " + cRec.TableName + " WHERE " + cRec.dFields(0).FName + " = " + CStr(cRec.dFields(0).fData)
                    CCCon()
                    Dim dNumRc As Int16 = New MySqlCommand(DelQry, dbCon).ExecuteNonQuery

                    .dFields(0).fData = 0

                Catch Ex As Exception
                    CritMess(Err.Description, Err.Number, "Error in DeleteRec")
                End Try
                If dbCon.State = ConnectionState.Open Then dbCon.Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Works like SaveRec but on photoCon, with two differences: it writes every non-null field
    ''' whether or not its ModFlag is set, and it clears each field's ModFlag while building the
    ''' row, before Update runs.
    ''' </summary>
    Public Function SavePhoto(cRec As TableRecord) As TableRecord
        Dim SQryStr As String = String.Empty
        Dim Idx As Integer
        SavePhoto = cRec
        If Not SysEditMode.EditAllowed Then
            SavePhoto.ModFlag = False
            Exit Function
        End If
        For Idx = 1 To UBound(cRec.dFields)
            If (cRec.dFields(Idx).fData Is DBNull.Value Or cRec.dFields(Idx).fData Is Nothing) And cRec.dFields(Idx).OnForm Then
                If SQryStr.Length > 0 Then SQryStr = SQryStr + ", "
                SQryStr = SQryStr + cRec.dFields(Idx).FName
            End If
        Next
        If SQryStr.Length > 0 Then
            If MsgBox("There is missing data in the Record you are attempting to save:" + vbNewLine _
                      + "The following fields have EMPTY or NULL Data Values: " + vbNewLine + vbNewLine _
                      + "(" + SQryStr + ")" + vbNewLine + vbNewLine + "Press 'Ok' to accept " _
                      + "the record or 'Cancel' to abort save.", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "Missing Data Detected") = MsgBoxResult.Cancel Then Exit Function
        End If
        Dim RecDs As New DataSet
        Dim RecDa As New MySqlDataAdapter
        Dim dRow As DataRow
        Dim Cmdbilder As MySqlCommandBuilder

        Try
            Dim Qstr As String = "SELECT * FROM " + cRec.TableName + " WHERE " + cRec.dFields(0).FName + " = " + CStr(cRec.dFields(0).fData)
            PICCon()

            RecDa.SelectCommand = New MySqlCommand(Qstr, photoCon)
            Cmdbilder = New MySqlCommandBuilder(RecDa)
            RecDa.Fill(RecDs, "OutTab")

            With RecDs.Tables("OutTab")
                If SavePhoto.dFields(0).fData = 0 Then
                    dRow = .NewRow
                    For Each Lkey As KeyValuePair(Of String, Integer) In SavePhoto.dLookup
                        Idx = Lkey.Value
                        If Idx = 0 Then Continue For
                        If Not SavePhoto.dFields(Idx).fData Is DBNull.Value And Not SavePhoto.dFields(Idx).fData Is Nothing Then
                            dRow(Lkey.Key) = SavePhoto.dFields(Idx).fData
                        End If
                        SavePhoto.dFields(Idx).ModFlag = False
                    Next
                    .Rows.Add(dRow)
                    Cmdbilder.GetInsertCommand()
                    AddHandler RecDa.RowUpdated, AddressOf OnPhotoRowUpdated
                Else
                    If .Rows.Count = 1 Then
                        dRow = .Rows(0)
                    Else
                        CritMess("Error Indexing Dataset for Update ( " + SavePhoto.TableName + " ) - ID#:(" + SavePhoto.dFields(0).fData.ToString + ")", 3321&, "Error in SaveRec")
                        dRow = Nothing
                        RecDs = Nothing
                        RecDa = Nothing
                        If photoCon.State = ConnectionState.Open Then photoCon.Close()
                        Exit Function
                    End If
                    For Each Lkey As KeyValuePair(Of String, Integer) In SavePhoto.dLookup
                        Idx = Lkey.Value
                        If Idx = 0 Then Continue For
                        If Not SavePhoto.dFields(Idx).fData Is DBNull.Value And Not SavePhoto.dFields(Idx).fData Is Nothing Then
                            .Rows(0)(Lkey.Key) = SavePhoto.dFields(Idx).fData
                        End If
                        SavePhoto.dFields(Idx).ModFlag = False
                    Next
                    Cmdbilder.GetUpdateCommand()
                End If
            End With
            RecDa.Update(RecDs, "OutTab")
            SavePhoto.ModFlag = False
            dRow = RecDs.Tables("OutTab").Rows(0)
            SavePhoto.dFields(0).fData = dRow(0)

        Catch Ex As Exception
            CritMess(Err.Description, Err.Number, "Error in SaveRec")
        End Try

        dRow = Nothing
        Cmdbilder = Nothing
        RecDs = Nothing
        RecDa = Nothing
        If photoCon.State = ConnectionState.Open Then photoCon.Close()

    End Function

    Private Sub OnRowUpdated(sender As Object, args As MySqlRowUpdatedEventArgs)
        Dim tID As Long = 0
        Dim cmd As New MySqlCommand("SELECT @@IDENTITY", dbCon)

        If args.StatementType = StatementType.Insert Then
            tID = cmd.ExecuteScalar()
            args.Row(0) = tID
        End If
    End Sub

    ''' <summary>
    ''' Same as OnRowUpdated, but on photoCon for SavePhoto inserts.
    ''' </summary>
    Private Sub OnPhotoRowUpdated(sender As Object, args As MySqlRowUpdatedEventArgs)
        Dim tID As Long = 0
        Dim cmd As New MySqlCommand("SELECT @@IDENTITY", photoCon)

        If args.StatementType = StatementType.Insert Then
            tID = cmd.ExecuteScalar()
            args.Row(0) = tID
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the tab page's direct children, matched by exact type name, so subclasses with
    ''' other names are skipped. Disabling a GroupBox also disables the controls inside it.
    ''' TextBoxes are made read-only rather than disabled, so their text stays selectable.
    ''' </summary>
    Public Function LockAllControls(cFRM As TabPage) As Boolean
        On Error GoTo L15
        Dim Ctrl As Control
        For Each Ctrl In cFRM.Controls
            Select Case Ctrl.GetType.Name
                Case "ComboBox"
                    DirectCast(Ctrl, ComboBox).Enabled = False
                Case "CheckBox"
                    DirectCast(Ctrl, CheckBox).Enabled = False
                Case "GroupBox"
                    DirectCast(Ctrl, GroupBox).Enabled = False
                Case "RadioButton"
                    DirectCast(Ctrl, RadioButton).Enabled = False
                Case "ListBox"
                    DirectCast(Ctrl, ListBox).Enabled = False
                Case "TextBox"
                    DirectCast(Ctrl, TextBox).ReadOnly = True
                Case "DateTimePicker"
                    DirectCast(Ctrl, DateTimePicker).Enabled = False
            End Select
        Next
L14:
        Exit Function

L15:
        CritMess(Err.Description, Err.Number, "Error Locking Controls on form " + cFRM.Name)
        Err.Clear()
        Resume L14
    End Function

    ''' <summary>
    ''' Reverses LockAllControls on the same set of control types.
    ''' </summary>
    Public Function UnLockAllControls(cFRM As TabPage) As Boolean
        On Error GoTo L15
        Dim Ctrl As Control
        For Each Ctrl In cFRM.Controls
            Select Case Ctrl.GetType.Name
                Case "ComboBox"
                    DirectCast(Ctrl, ComboBox).Enabled = True
                Case "CheckBox"
                    DirectCast(Ctrl, CheckBox).Enabled = True
                Case "GroupBox"
                    DirectCast(Ctrl, GroupBox).Enabled = True
                Case "RadioButton"
                    DirectCast(Ctrl, RadioButton).Enabled = True
                Case "ListBox"
                    DirectCast(Ctrl, ListBox).Enabled = True
                Case "TextBox"
                    DirectCast(Ctrl, TextBox).ReadOnly = False
                Case "DateTimePicker"
                    DirectCast(Ctrl, DateTimePicker).Enabled = True
            End Select
        Next
L14:
        Exit Function

L15:
        CritMess(Err.Description, Err.Number, "Error Locking Controls on Object " & cFRM.Name)
        Err.Clear()
        Resume L14
    End Function

    ''' <summary>
    ''' Beeps, shows the message with a standard support note, and then passes the code and text to
    ''' LogErr.
    ''' </summary>
    Public Sub CritMess(ByVal cRMess As String, ByVal cErrCode As Long, ByVal cRTitle As String)
        Beep()

        MsgBox(cRMess + vbCrLf + "For further assistance, please make note of this error message" + vbCrLf + "and contact the System Administrator or the IS Department.", MsgBoxStyle.Critical, cRTitle)
        Call LogErr(cErrCode, "(" & cRMess & " - " & cRTitle & ")")

    End Sub

    Public Sub LogErr(cErrCode As Long, lmess As String)
    End Sub

    ''' <summary>
    ''' Compares each open form's Name exactly; returns False when no open form matches.
    ''' </summary>
    Public Function IsLoaded(cFrm As String) As Boolean
        IsLoaded = False
        For Each cF As Form In My.Application.OpenForms
            If cF.Name = cFrm Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns Nothing when no form with that name is open. ImportCandidates casts this result, so
    ''' EditWeekend must be open during an import.
    ''' </summary>
    Public Function FrmPoint(cFrm As String) As Form
        FrmPoint = My.Application.OpenForms(cFrm)
    End Function

    ''' <summary>
    ''' Closes any open instance, then creates a new one by type name: the assembly name with spaces
    ''' turned into underscores, a dot, then cFrm. The caption is set to cOpt, and the form is shown
    ''' modally when cModel is True.
    ''' </summary>
    Public Function ReopenDialog(cFrm As String, cOpt As String, cModel As Boolean) As Boolean
        Dim MyAssy As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly

        If IsLoaded(cFrm) Then FrmPoint(cFrm).Close()
        Dim Act As Form = MyAssy.CreateInstance(MyAssy.GetName.Name.Replace(" ", "_") + "." + cFrm)

        Act.Text = cOpt
        If cModel Then
            Act.ShowDialog()
        Else
            Act.Show()
        End If
    End Function

    ''' <summary>
    ''' Reads a host file under the roaming application-data folder, Base64-decodes its second line
    ''' as ASCII and adds a trailing backslash to form a folder path. Returns "" if the file does
    ''' not exist.
    ''' </summary>
    Public Function GetDropBox() As String
        Dim filePath = IO.Path.Combine(
                       Environment.GetFolderPath(
                           Environment.SpecialFolder.ApplicationData),
                           "Dropbox\host.db")
        Dim stringData() As String

        If IO.File.Exists(filePath) Then
            stringData = IO.File.ReadAllLines(filePath)
            Dim thedata() As Byte = Convert.FromBase64String(stringData(1))
            Dim decodedString As String = System.Text.Encoding.ASCII.GetString(thedata)
            Return decodedString + "\"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' True only when a request to a fixed web site answers with status 200. Any exception,
    ''' including the WebException raised for error statuses, gives False.
    ''' </summary>
    Public Function GotInternet() As Boolean
        Dim sRequest As System.Net.HttpWebRequest
        Dim sResponse As System.Net.HttpWebResponse

        GotInternet = False
        Try
            sRequest = DirectCast(System.Net.WebRequest.Create("http://www.dropbox.com"), System.Net.HttpWebRequest)
            sResponse = DirectCast(sRequest.GetResponse(), System.Net.HttpWebResponse)
            sRequest.Abort()

            If sResponse.StatusCode = System.Net.HttpStatusCode.OK Then GotInternet = True
        Catch
            Err.Clear()
            GotInternet = False
        End Try
    End Function

    ''' <summary>
    ''' Byte values from 252 to 255 are drawn again because 252 = 7 × 36, which leaves 0 to 251 to
    ''' spread evenly over the 36 characters. For example, byte 200 gives 200 Mod 36 = 20, which is
    ''' "U". A cLen of 0 or less gives "".
    ''' </summary>
    Public Function RandomString(ByVal cLen As Short) As String
        ' creates a random string of cLen characters based on caps letters and numbers

        Dim vSet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim vRand As Security.Cryptography.RandomNumberGenerator = Security.Cryptography.RandomNumberGenerator.Create()
        Dim vSB As New Text.StringBuilder
        Dim vByte(0) As Byte
        Dim bufCH As Integer
        For vLoop As Integer = 1 To cLen
            Do
                vRand.GetBytes(vByte)
            Loop While vByte(0) >= 252
            bufCH = vByte(0) Mod 36
            vSB.Append(vSet.Substring(bufCH, 1))
        Next
        vRand.Dispose()
        RandomString = vSB.ToString
    End Function

    ''' <summary>
    ''' Returns False without sending when both address lists are empty, and True only after Send
    ''' returns. Server, port, credentials and SSL come from the settings, and the current user is
    ''' both sender and reply-to. Each list may hold several comma-separated addresses.
    ''' </summary>
    Public Function SendEmail(cSubj As String, cMess As String, cToList As String, cToCC As String) As Boolean
        SendEmail = False
        If cToList.Length = 0 And cToCC.Length = 0 Then Exit Function
        Try
            Dim cliTP As New System.Net.Mail.SmtpClient
            Dim mySend As New System.Net.Mail.MailMessage

            cliTP.Credentials = New System.Net.NetworkCredential(My.Settings.SmtpUser, My.Settings.SmtpPassword)
            cliTP.Port = My.Settings.SmtpPort
            cliTP.Host = My.Settings.SmtpHost
            cliTP.EnableSsl = My.Settings.SmtpSsl

            mySend.From = New System.Net.Mail.MailAddress(CurrentUser.EmailAdd, CurrentUser.UserFull)
            mySend.ReplyToList.Add(CurrentUser.EmailAdd)

            If Not String.IsNullOrEmpty(cToList) Then mySend.To.Add(cToList)
            If Not String.IsNullOrEmpty(cToCC) Then mySend.CC.Add(cToCC)

            mySend.Subject = cSubj
            mySend.Body = cMess
            cliTP.Send(mySend)

        Catch ex As Exception
            SendEmail = False
            Beep()
            MsgBox("Email send failed - " & vbNewLine & Err.Description, MsgBoxStyle.Exclamation, "Email failure")
            Err.Clear()
            Exit Function
        End Try
        SendEmail = True
    End Function

    ''' <summary>
    ''' Add throws on a duplicate key, so this must only run on a new dictionary, as SysInit does.
    ''' </summary>
    Public Sub SetMimes()
        MimeLookup.Add(".xls", 0)
        MimeLookup.Add(".xlsx", 0)
        MimeLookup.Add(".csv", 2)
        MimeLookup.Add(".jpg", 1)
        MimeLookup.Add(".jpeg", 1)
        MimeLookup.Add(".gif", 1)
        MimeLookup.Add(".bmp", 1)
        MimeLookup.Add(".png", 1)
    End Sub

    ''' <summary>
    ''' Returns False if the file does not exist or any row fails. Path and name are lower-cased,
    ''' and a separator is appended for SetxlCon. An extension missing from MimeLookup leaves xlMode
    ''' at 0, so the file is read as a workbook. Rows go to StoreCandidate one by one; the first
    ''' failure jumps to cleanup, and rows already stored stay saved.
    ''' </summary>
    Public Function ImportCandidates(sFilepath As String, cRecID As Long, gEnd As Short) As Boolean
        Dim xlPath As String = ""
        If Not IO.File.Exists(sFilepath) Then Exit Function
        Dim xlDs As New DataSet()
        Dim xlDa As New OleDb.OleDbDataAdapter()
        Dim xlMode As Integer
        ImportCandidates = False
        Try
            Dim lPath As String = IO.Path.GetDirectoryName(sFilepath).ToLower()
            Dim lFile As String = IO.Path.GetFileName(sFilepath).ToLower()
            Dim lExt As String = IO.Path.GetExtension(sFilepath).ToLower()

            If lPath.Last <> IO.Path.DirectorySeparatorChar Then lPath = lPath + "\"
            If MimeLookup.ContainsKey(lExt) Then
                xlMode = MimeLookup(lExt)
            End If
            SetxlCon(lPath, lFile, xlMode)
            XLCCon()
            If xlMode = 0 Then
                ' In workbook mode the first entry in the provider's table list, usually the first
                ' sheet, is the table that gets read.
                xlPath = xlCon.GetSchema("Tables").Rows(0)!TABLE_NAME
                xlDa.SelectCommand = New OleDbCommand("SELECT * FROM " & "[" & xlPath & "]", xlCon)
            Else
                xlDa.SelectCommand = New OleDbCommand("SELECT * FROM [" & lFile & "]", xlCon)
            End If
            xlDa.Fill(xlDs, "xlTab")

            With xlDs
                Dim Pct As Integer
                Dim TotRecs As Integer = .Tables("xlTab").Rows.Count
                If TotRecs > 0 Then
                    Dim dRecNum As Integer = 0
                    For Each dr As DataRow In .Tables("xlTab").Rows
                        ' The progress bar is set before each row: with 4 rows it shows 0, 25, 50
                        ' and 75.
                        Pct = CInt((dRecNum / TotRecs) * 100)
                        DirectCast(FrmPoint("EditWeekend"), EditWeekend).ShowProg(Pct)
                        If Not StoreCandidate(dr, cRecID, gEnd) Then GoTo L3
                        dRecNum = dRecNum + 1
                    Next
                End If
            End With
            ImportCandidates = True

        Catch Ex As Exception
            MsgBox(Err.Description + " - " + Err.Number.ToString(), MsgBoxStyle.Critical, "Error")
        End Try
L3:
        xlDs = Nothing
        xlDa = Nothing
        If xlCon.State = ConnectionState.Open Then xlCon.Close()
        Exit Function
    End Function

    ''' <summary>
    ''' Turns one import row into a people record, then links that person to the weekend and to a
    ''' table. Expected columns are Parish, FirstName, LastName, Spouse, HomePhone, CellPhone,
    ''' WorkPhone, Email, Address, City, Zip, Table and Secretary. A missing column among the
    ''' Try-wrapped reads is reported with code 3311, and the function returns False.
    ''' </summary>
    Public Function StoreCandidate(xlDr As DataRow, cRecID As Long, gEnd As Short)
        Dim pRec As TableRecord = New TableRecord
        Dim dRec As TableRecord = New TableRecord

        pRec.TableName = "people"
        pRec.dLookup = New Dictionary(Of String, Integer)
        pRec = SetRec(pRec)
        dRec.TableName = "parishlist"
        dRec.dLookup = New Dictionary(Of String, Integer)
        dRec = SetRec(dRec)
        StoreCandidate = False

        ' Zero keys make the later SaveRec insert a new person, and leave the parish unresolved
        ' unless FindRec finds a match.
        pRec.dFields(0).fData = 0
        dRec.dFields(0).fData = 0

        Try
            dRec = FindRec(dRec, "ID", ParseParishID(Nz(xlDr("Parish"))))
        Catch
            CritMess("Error reading data structure in candidate import file.", 3311&, "Error in StoreCandidate")
            Exit Function
        End Try

        ' If the parish text has no usable id, FindRec searches for ID = 0, finds nothing, and
        ' ParishID is stored as DBNull.
        If dRec.dFields(0).fData <> 0 Then
            pRec = SetFieldValue(pRec, "ParishID", dRec.dFields(0).fData)
        Else
            pRec = SetFieldValue(pRec, "ParishID", DBNull.Value)
        End If
        pRec = SetFieldValue(pRec, "Gender", gEnd)
        Try
            pRec = SetFieldValue(pRec, "FName", Nz(xlDr("FirstName")))
            pRec = SetFieldValue(pRec, "LName", Nz(xlDr("LastName")))
            pRec = SetFieldValue(pRec, "Spouse", Nz(xlDr("Spouse")))
            pRec = SetFieldValue(pRec, "HPhone", Nz(xlDr("HomePhone")))
            pRec = SetFieldValue(pRec, "CellPhone", Nz(xlDr("CellPhone")))
            pRec = SetFieldValue(pRec, "WorkPhone", Nz(xlDr("WorkPhone")))
            pRec = SetFieldValue(pRec, "Email", Nz(xlDr("Email")))
            pRec = SetFieldValue(pRec, "Street", Nz(xlDr("Address")))
            pRec = SetFieldValue(pRec, "City", Nz(xlDr("City")))
            pRec = SetFieldValue(pRec, "StateID", 11)
            pRec = SetFieldValue(pRec, "Zip", Nz(xlDr("Zip").ToString))

        Catch
            CritMess("Error reading data structure in candidate import file.", 3311&, "Error in StoreCandidate")
            Exit Function
        End Try
        pRec = SaveRec(pRec)
        If pRec.dFields(0).fData <> 0 Then
            StoreNewCandidate(pRec.dFields(0).fData, cRecID)
            ' The person counts as a table secretary when the Secretary cell holds any text.
            StoreNewTableAssignment(pRec.dFields(0).fData, cRecID, Nz(xlDr("Table")), Nz(xlDr("Secretary")) <> "")
        Else
            Beep()
            MsgBox("Error storing new Candidate Record - " & vbNewLine & Err.ToString(), MsgBoxStyle.Exclamation, "Import failure")
            Err.Clear()
            Exit Function
        End If
        StoreCandidate = True
    End Function

    ''' <summary>
    ''' Expects "id:name" and returns the number before the first colon. For example, "12:North"
    ''' gives 12, while "North" (no colon) or "x:North" (non-numeric) gives 0.
    ''' </summary>
    Private Function ParseParishID(cPVal As String) As Long
        Dim ValP() As String
        ValP = cPVal.Split(New Char() {":"c})
        If UBound(ValP) < 1 Then Return 0
        Try
            ParseParishID = CLng(ValP(0))
        Catch
            ParseParishID = 0
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' An empty or DBNull value counts as 0; anything else must convert with CDbl.
    ''' </summary>
    Private Function NzNum(tval As Object) As Double
        Dim cText As String = Nz(tval)
        If cText = "" Then cText = 0
        Return CDbl(cText)
    End Function

    ''' <summary>
    ''' DBNull becomes ""; any other value goes through CStr, which also turns Nothing into "".
    ''' </summary>
    Public Function Nz(tval As Object) As String
        If tval Is DBNull.Value Then
            Return ""
        Else
            Return CStr(tval)
        End If
    End Function

    ''' <summary>
    ''' The first call creates a one-slot array and returns 0; each later call adds a slot and
    ''' returns its index, giving 0, 1, 2 and so on.
    ''' </summary>
    Public Function GetNewDDHandle() As Long
        If ddGroup Is Nothing Then
            ReDim ddGroup(0)
        Else
            ReDim Preserve ddGroup(UBound(ddGroup) + 1)
        End If
        Return UBound(ddGroup)
    End Function

    Public Sub BindListColumns(cGDv As DataGridView)
        ' Mono's grid binds a column to its DataPropertyName only when the column is added or the grid binds
        ' afresh, and generates no column for a field that another column already shows. Re-adding the
        ' named columns binds them; a column named after each field keeps the Cells("F_ID") look-ups working.
        Dim cTab As DataTable = TryCast(cGDv.DataSource, DataTable)
        If cTab Is Nothing Then Exit Sub
        ' The columns are copied to a list first, because removing and reinserting inside the
        ' grid's own collection during the loop would break the enumeration. Reinserting at the
        ' same index keeps the column order.
        For Each dgV As DataGridViewColumn In cGDv.Columns.Cast(Of DataGridViewColumn).ToList()
            If dgV.DataPropertyName <> "" And Not dgV.IsDataBound Then
                Dim Idx As Integer = dgV.Index
                cGDv.Columns.Remove(dgV)
                cGDv.Columns.Insert(Idx, dgV)
            End If
        Next
        For Each dCol As DataColumn In cTab.Columns
            ' Byte-array columns get no generated column, so image data is not shown as text.
            If Not cGDv.Columns.Contains(dCol.ColumnName) And Not dCol.DataType Is GetType(Byte()) Then
                cGDv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = dCol.ColumnName, .DataPropertyName = dCol.ColumnName})
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scales each visible column so that all of them together fill the grid's width in proportion
    ''' to their current widths. For example, widths 100 and 300 on an 800-wide grid become 200 and
    ''' 600. The name array always ends with one empty slot, which the later ReDim trims off.
    ''' </summary>
    Public Function SetGridSize(ByRef cGDv As DataGridView) As Boolean
        SetGridSize = False
        Dim xNam(0) As String
        Dim XTW As Long = 0
        For Each dgV As DataGridViewColumn In cGDv.Columns
            If dgV.Visible Then
                XTW = XTW + dgV.Width
                xNam(UBound(xNam)) = dgV.Name
                ReDim Preserve xNam(UBound(xNam) + 1)
            End If
        Next
        ReDim Preserve xNam(UBound(xNam) - 1)
        For Idx As Int16 = 0 To UBound(xNam)
            cGDv.Columns(xNam(Idx)).Width = (cGDv.Columns(xNam(Idx)).Width / XTW) * cGDv.Width
        Next
        SetGridSize = True
    End Function
End Module
