''' <summary>
''' Holds the application title, a revision number and single-bit access rights that combine into
''' one Long permission mask.
''' </summary>
Module AppSettingsMod
    Public Const dbAppTitle As String = "Riverbend Parish - Fenvorix Historical Database"
    Public Const MyRev As Double = 1.07
    Public Const AccView As Long = &H1L
    Public Const AccEnter As Long = &H2L
    Public Const AccModify As Long = &H4L
    Public Const AccDelete As Long = &H8L
    Public Const AccRector As Long = &H10L
    Public Const AccSetup As Long = &H20L
    Public Const AccSecratariate As Long = &H40L
    Public Const AccDBAdmin As Long = &H80L
    Public Const AccSecurity As Long = &H100L
    Public Const AccDesign As Long = &H200L
    ''' <summary>
    ''' Equals all ten flags above combined with Or: &amp;H1 + &amp;H2 + … + &amp;H200 = &amp;H3FF.
    ''' </summary>
    Public Const AccAllAccess As Long = &H3FF

End Module
