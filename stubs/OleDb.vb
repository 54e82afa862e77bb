' Stand-in for System.Data.OleDb with Microsoft's ACE and Jet providers, which exist only on Windows.
' CustomMod.ImportCandidates reads a candidate spreadsheet through it: the connection string names the
' file (ACE, xls/xlsx) or its folder (Jet text, csv), and "SELECT * FROM [sheet$ or file]" names what to
' read. The reading itself is handed to the ExcelDataReader package; the first row holds the column names.
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private cState As ConnectionState = ConnectionState.Closed

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As ConnectionState
            Get
                Return cState
            End Get
        End Property

        ' The Data Source of the connection string, with Windows separators made local.
        Friend ReadOnly Property DataSource As String
            Get
                For Each part As String In ConnectionString.Split(";"c)
                    Dim kv() As String = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return Resolve(kv(1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar))
                    End If
                Next
                Return ""
            End Get
        End Property

        ' The providers find a file whatever the case of its name, as Windows does (CustomMod hands them the
        ' path in lower case): each part of the path is matched to the entry on disk that differs only in case.
        Friend Shared Function Resolve(cPath As String) As String
            Dim cDone As String = IO.Path.GetPathRoot(cPath)
            For Each cPart As String In cPath.Substring(cDone.Length).Split(New Char() {IO.Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                Dim cNext As String = IO.Path.Combine(cDone, cPart)
                If Not IO.File.Exists(cNext) AndAlso Not IO.Directory.Exists(cNext) AndAlso IO.Directory.Exists(cDone) Then
                    cNext = If(IO.Directory.GetFileSystemEntries(cDone).FirstOrDefault(Function(e) IO.Path.GetFileName(e).Equals(cPart, StringComparison.OrdinalIgnoreCase)), cNext)
                End If
                cDone = cNext
            Next
            Return cDone
        End Function

        Public Sub Open()
            If Not IO.File.Exists(DataSource) AndAlso Not IO.Directory.Exists(DataSource) Then
                Throw New IO.FileNotFoundException("Data source not found: " & DataSource)
            End If
            cState = ConnectionState.Open
        End Sub

        Public Sub Close()
            cState = ConnectionState.Closed
        End Sub

        ' "Tables": one row a worksheet, named as the ACE provider names them (Sheet1$).
        Public Function GetSchema(collectionName As String) As DataTable
            Dim tTab As New DataTable(collectionName)
            tTab.Columns.Add("TABLE_NAME", GetType(String))
            Using xlRead As IExcelDataReader = OpenReader(DataSource)
                Do
                    tTab.Rows.Add(xlRead.Name & "$")
                Loop While xlRead.NextResult()
            End Using
            Return tTab
        End Function

        Friend Shared Function OpenReader(cFile As String) As IExcelDataReader
            Dim fStream As IO.Stream = IO.File.Open(cFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            If IO.Path.GetExtension(cFile).ToLower() = ".csv" Then Return ExcelReaderFactory.CreateCsvReader(fStream)
            Return ExcelReaderFactory.CreateReader(fStream)
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New(cmdText As String, cConn As OleDbConnection)
            CommandText = cmdText
            Connection = cConn
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim cText As String = SelectCommand.CommandText
            Dim cName As String = cText.Substring(cText.IndexOf("["c) + 1, cText.LastIndexOf("]"c) - cText.IndexOf("["c) - 1)
            Dim cFile As String = SelectCommand.Connection.DataSource
            If IO.Directory.Exists(cFile) Then cFile = OleDbConnection.Resolve(IO.Path.Combine(cFile, cName))
            Dim tTab As DataTable = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
            Using xlRead As IExcelDataReader = OleDbConnection.OpenReader(cFile)
                ' A workbook is read from the sheet that the command names.
                Do Until IO.Path.GetExtension(cFile).ToLower() = ".csv" OrElse xlRead.Name & "$" = cName
                    If Not xlRead.NextResult() Then Throw New ArgumentException("No sheet named " & cName)
                Loop
                If Not xlRead.Read() Then Return 0
                For Idx As Integer = 0 To xlRead.FieldCount - 1
                    tTab.Columns.Add(Convert.ToString(xlRead.GetValue(Idx)), GetType(Object))
                Next
                Do While xlRead.Read()
                    Dim dRow As DataRow = tTab.NewRow()
                    Dim HasData As Boolean = False
                    For Idx As Integer = 0 To tTab.Columns.Count - 1
                        Dim cVal As Object = xlRead.GetValue(Idx)
                        If cVal Is Nothing OrElse (TypeOf cVal Is String AndAlso CStr(cVal) = "") Then
                            dRow(Idx) = DBNull.Value
                        Else
                            dRow(Idx) = cVal
                            HasData = True
                        End If
                    Next
                    If HasData Then tTab.Rows.Add(dRow)
                Loop
            End Using
            Return tTab.Rows.Count
        End Function
    End Class
End Namespace
