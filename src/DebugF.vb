' Serves as a test form for opening the main dialog with a chosen user ID and for listing one
' person's weekend positions in a grid. Load runs SysInit and clears the ID box. SetView reads the
' person ID from SQLQry, and double-clicking a grid row reports that row's F_ID.
Imports MySqlConnector

Public Class DebugF
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Backs SQLQry, which SetView parses as a person ID number rather than running as query text.
    ''' </summary>
    Private SQL_qry As String = String.Empty
    Public Property SQLQry() As String
        Get
            Return SQL_qry
        End Get
        Set(ByVal Value As String)
            SQL_qry = Value
        End Set
    End Property

    Private Sub Test1_Click(sender As Object, e As EventArgs) Handles Test1.Click
        ' A blank box falls back to "40"; any other text, numeric or not, is passed on unchanged.
        If UserID.Text = "" Then UserID.Text = "40"
        Call ReopenDialog("Main", UserID.Text, False)
    End Sub

    Private Sub DebugF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SysInit()
        UserID.Text = ""
    End Sub

    Private Sub SetView()
        Dim RST As New DataSet
        Dim personId As Long
        ' TryParse leaves personId at 0 for empty or non-numeric input, so "12a" becomes 0 and
        ' only digits reach the SQL string.
        Long.TryParse(SQLQry, personId)
        ' The RIGHT JOIN keeps weekendpositions rows that have no matching weekend, and the rows
        ' are ordered by WeekendID.
        RST = CustomMod.ComboTab("SELECT weekendpositions.ServedID As F_ID, positions.PositionName AS FMT2, weekends.Description AS FMT1, weekends.DateStart AS FMT3, weekends.DateEnd AS FMT4, positions.PositionID, ImageOb FROM ((weekends RIGHT JOIN weekendpositions ON weekends.WeekendID = weekendpositions.WeekendID) LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID) LEFT JOIN imagtools ON positions.ImageID = imagtools.ImageID WHERE (PersonID = " & personId.ToString() & ") ORDER BY weekends.WeekendID;", "cRst", RST)
        DGV.DataSource = RST.Tables("cRst")
        ' The DataPropertyName lines tie the grid's named columns to the query aliases, with IMG
        ' showing ImageOb.
        DGV.Columns("F_ID").DataPropertyName = "F_ID"
        DGV.Columns("IMG").DataPropertyName = "ImageOb"
        DGV.Columns("FMT1").DataPropertyName = "FMT1"
        DGV.Columns("FMT2").DataPropertyName = "FMT2"
        DGV.Columns("FMT3").DataPropertyName = "FMT3"
        DGV.Refresh()
    End Sub


    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick
        ' Returns early when no row is current, for example on an empty grid, so the cell lookup
        ' cannot fail.
        If DGV.CurrentRow Is Nothing Then Exit Sub
        Call CustomMod.CritMess("The Record You Clicked Is " & DGV.CurrentRow.Cells("F_ID").Value.ToString, 1234, "Test")
    End Sub
End Class
