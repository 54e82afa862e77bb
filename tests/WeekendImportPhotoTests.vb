Imports System.Drawing
Imports System.IO
Imports System.IO.Compression
Imports System.Reflection

''' <summary>EditWeekend's candidate import from a spreadsheet, and its Photo tab.</summary>
Public Class WeekendImportPhotoTests
    ''' <summary>
    ''' Column headers in the order that Rows fills each record. The xlsx and the csv tests both
    ''' write them as the first line.
    ''' </summary>
    Private Shared ReadOnly Head() As String = {"Parish", "FirstName", "LastName", "Spouse", "HomePhone", "CellPhone", "WorkPhone", "Email", "Address", "City", "Zip", "Table", "Secretary"}

    ' Three candidates of one weekend: two at table "Peter" (Ann its secretary), one at table "Paul".
    Private Shared Function Rows(cParish As String, cLast As String) As Object()()
        ' The parish text comes from the caller (the tests pass "pID:St. Test"). The third record
        ' has no parish, and Stored reports 0 for it through IFNULL. Zips are Doubles so that
        ' WriteXlsx writes them as numeric cells. Only the first record has "x" under Secretary,
        ' and Expected gives it 1.
        Return {
            New Object() {cParish, "Ann", cLast, "Bob", "407-555-0101", "", "", "ann@example.org", "1 Main St", "Orlando", 32801.0, "Peter", "x"},
            New Object() {cParish, "Cy", cLast, "", "", "407-555-0102", "", "", "2 Oak Av", "Winter Park", 32789.0, "Peter", ""},
            New Object() {"", "Di", cLast, "", "", "", "407-555-0103", "", "3 Elm Rd", "Sanford", 32771.0, "Paul", ""}}
    End Function

    ' A folder whose name has capitals: the import hands the provider the path in lower case.
    Private Shared Function NewFolder() As String
        ' Each call creates a new folder under the temp path, so the files of one test never meet
        ' those of another.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Tag("Import"))).FullName
    End Function

    ' A minimal OpenXML workbook with one sheet of inline strings and numbers.
    Private Shared Sub WriteXlsx(cFile As String, cRows()() As Object)
        ' Namespace prefix shared by every part below.
        Dim cMain As String = "http://schemas.openxmlformats.org/"
        ' Header row first, then the records, each becoming a <row>. A Double becomes a numeric
        ' <v> cell, so 32801.0 is written as "32801". Anything else becomes an inline string cell.
        ' No cell references are written, so columns follow the array order.
        Dim cData As String = String.Join("", New Object()() {Head}.Concat(cRows).Select(Function(r) "<row>" & String.Join("", r.Select(Function(v) If(TypeOf v Is Double, "<c><v>" & v & "</v></c>", "<c t=""inlineStr""><is><t>" & v & "</t></is></c>"))) & "</row>"))
        ' Five parts: content types, the package relationship to xl/workbook.xml, the workbook
        ' naming one sheet "Cands" under id r1, the workbook's relationship from r1 to
        ' worksheets/sheet1.xml, and the sheet holding cData.
        Dim cParts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""" & cMain & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & cMain & "package/2006/relationships""><Relationship Id=""r1"" Type=""" & cMain & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & cMain & "spreadsheetml/2006/main"" xmlns:r=""" & cMain & "officeDocument/2006/relationships""><sheets><sheet name=""Cands"" sheetId=""1"" r:id=""r1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & cMain & "package/2006/relationships""><Relationship Id=""r1"" Type=""" & cMain & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & cMain & "spreadsheetml/2006/main""><sheetData>" & cData & "</sheetData></worksheet>"}}
        ' Create mode writes a new archive. cFile lies in a fresh folder from NewFolder, so
        ' nothing is there yet.
        Using cZip As ZipArchive = ZipFile.Open(cFile, ZipArchiveMode.Create)
            For Each cPart In cParts
                ' Each entry's stream is closed with its writer before the next entry is created,
                ' since an archive in Create mode takes entries one at a time.
                Using cOut As New StreamWriter(cZip.CreateEntry(cPart.Key).Open())
                    cOut.Write(cPart.Value)
                End Using
            Next
        End Using
    End Sub

    ' The candidates stored for the weekend, as "First Last|Parish|Zip|Gender|Table|Secretary", by first name.
    Private Shared Function Stored(wID As Long) As String
        ' One text per candidate of the weekend (PositionID 13), ordered by first name and joined
        ' with ';'. A null ParishID reads 0. The table is found through tblassignment and must
        ' belong to the same weekend, or the table part stays empty.
        Return CStr(Cell("SELECT GROUP_CONCAT(CONCAT_WS('|', CONCAT(p.FName, ' ', p.LName), IFNULL(p.ParishID, 0), p.Zip, p.Gender, t.TableNam, a.Secretary) ORDER BY p.FName SEPARATOR ';') " &
                         "FROM weekendpositions w JOIN people p ON p.RecID = w.PersonID LEFT JOIN tblassignment a ON a.RecID = p.RecID " &
                         "LEFT JOIN weekendtables t ON t.WeTableID = a.WeTableID AND t.WeekendID = w.WeekendID WHERE w.WeekendID = @p0 AND w.PositionID = 13", wID))
    End Function

    Private Shared Function Expected(pID As Long, cLast As String) As String
        ' With pID 7 the text starts "Ann <cLast>|7|32801|2|Peter|1". Every gender is 2, the
        ' WeekendGender the tests give the weekend. The parishless third record gives 0. Secretary
        ' is 1 only for the record marked "x".
        Return String.Format("Ann {1}|{0}|32801|2|Peter|1;Cy {1}|{0}|32789|2|Peter|0;Di {1}|0|32771|2|Paul|0", pID, cLast)
    End Function

    ' A step that answers the next file dialog with cFile.
    Private Shared Function ChooseFile(cFile As String) As Func(Of Form, Boolean)
        Return Function(cF As Form)
                   ' A step matches only when the top form belongs to a FileDialog; any other form
                   ' leaves it waiting.
                   Dim cDlg As Object = DialogOf(cF)
                   If Not TypeOf cDlg Is FileDialog Then Return False
                   cF.BeginInvoke(New MethodInvoker(Sub()
                                                        ' The file name box and the open/save button are
                                                        ' private fields of the dialog, reached through
                                                        ' Field. The step posts the typing and the click
                                                        ' rather than running them inside the timer tick.
                                                        Field(Of ComboBox)(cDlg, "fileNameComboBox").Text = cFile
                                                        Field(Of Button)(cDlg, "openSaveButton").PerformClick()
                                                    End Sub))
                   Return True
               End Function
    End Function

    ' A step that accepts the next print dialog (on the default printer).
    Private Shared Function CancelFile() As Func(Of Form, Boolean)
        ' Closes the file dialog's form without choosing a file, so the import it was opened for
        ' gets no file.
        Return Function(cF As Form)
                   If Not TypeOf DialogOf(cF) Is FileDialog Then Return False
                   cF.BeginInvoke(New MethodInvoker(AddressOf cF.Close))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Waits for a print dialog's form and clicks its private accept button, keeping the printer
    ''' already selected.
    ''' </summary>
    Private Shared Function PrintOk() As Func(Of Form, Boolean)
        Return Function(cF As Form)
                   Dim cDlg As Object = DialogOf(cF)
                   If Not TypeOf cDlg Is PrintDialog Then Return False
                   cF.BeginInvoke(New MethodInvoker(AddressOf Field(Of Button)(cDlg, "accept_button").PerformClick))
                   Return True
               End Function
    End Function

    ' The dialog (file or print) whose form cF is, or Nothing.
    Private Shared Function DialogOf(cF As Form) As Object
        ' Forms whose type is nested in CommonDialog keep their dialog in the private "owner"
        ' field. Any other form gives Nothing, so the TypeOf checks in the steps fail and they
        ' wait.
        Return If(cF.GetType().DeclaringType Is GetType(CommonDialog), Field(Of Object)(cF, "owner"), Nothing)
    End Function

    ''' <summary>
    ''' Walks up the base types until one declares the private instance field, then reads it from
    ''' cOb. A name that no type declares ends in an exception once the walk passes the root type.
    ''' </summary>
    Private Shared Function Field(Of T)(cOb As Object, cName As String) As T
        Dim cTy As Type = cOb.GetType()
        Do Until cTy.GetField(cName, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            cTy = cTy.BaseType
        Loop
        Return DirectCast(cTy.GetField(cName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cOb), T)
    End Function

    ' Drops files on a control, as a drag from the file manager does.
    Private Shared Sub Drop(cCtl As Control, ParamArray cFiles() As String)
        ' The data holds the paths in FileDrop format. Only OnDragDrop is raised, so the control's
        ' drop handler runs without a DragEnter check first.
        Dim cArgs As New DragEventArgs(New DataObject(DataFormats.FileDrop, cFiles), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cCtl, {cArgs})
    End Sub

    Private Shared Function OpenWeekend(wID As Long) As Action
        ' Opens EditWeekend on the given weekend id through ReopenDialog with False. OnWeekend in
        ' WeekendTests passes True.
        Return Sub() ReopenDialog("EditWeekend", wID.ToString, False)
    End Function

    Private Shared Function Png(nWidth As Integer, nHeight As Integer) As Byte()
        ' A one-colour PNG of the given size. The tests tell photos apart by size: 60 x 30 stored,
        ' 40 x 20 imported, 20 x 40 dropped.
        Using cBmp As New Bitmap(nWidth, nHeight), cMs As New MemoryStream()
            Graphics.FromImage(cBmp).Clear(Color.SteelBlue)
            cBmp.Save(cMs, Imaging.ImageFormat.Png)
            Return cMs.ToArray()
        End Using
    End Function

    ' A weekend with a stored photo (as the photo tab saves it), and that photo's bytes.
    Private Shared Function WeekendWithPhoto(ByRef aPhoto() As Byte) As Long
        ' aPhoto is ByRef, so a caller that passes Nothing just drops the bytes.
        aPhoto = Png(60, 30)
        ' FileSize is the byte count, and the bytes go in as a parameter. Exec returns the new key
        ' for an INSERT, so phID and the returned weekend id are the fresh rows.
        Dim phID As Long = Exec("INSERT INTO photos (FileName, FileDate, FileSize, ImageOb) VALUES ('w.png', NOW(), @p0, @p1)", aPhoto.Length, aPhoto)
        Return Exec("INSERT INTO weekends (Description, PhotoID) VALUES (@p0, @p1)", Tag("P"), phID)
    End Function

    ' Selects the photo tab and clicks cButton on it.
    Private Shared Function OnPhotoTab(cButton As Func(Of EditWeekend, Button)) As Func(Of Form, Boolean)
        Return OnForm(Of EditWeekend)(Sub(f)
                                          f.TabControl1.SelectedIndex = 3
                                          cButton(f).PerformClick()
                                      End Sub)
    End Function

    <Fact>
    Public Sub ExcelButtonImportsAnXlsxOfCandidatesWithTheirTables()
        ' Full access, so every button used below is expected to work.
        LoginAs(AccAllAccess)
        Dim cLast As String = Tag("X")
        Dim pID As Long = Exec("INSERT INTO parishlist (ParishName) VALUES (@p0)", cLast)
        Dim wID As Long = Exec("INSERT INTO weekends (Description, WeekendGender) VALUES (@p0, 2)", cLast)
        Dim cFile As String = Path.Combine(NewFolder(), "Cands.xlsx")
        ' The parish cell reads "<pID>:St. Test". Stored is expected to report pID as the
        ' candidates' parish.
        WriteXlsx(cFile, Rows(pID & ":St. Test", cLast))
        Dim nListed As Integer, nProg As Integer, cImporting As Boolean = True
        ' Steps in order: Excel button on tab 2, cancel the file dialog, check ImportLab and click
        ' again, choose the file, answer the result message, then read the list.
        OnUi(OpenWeekend(wID),
             OnForm(Of EditWeekend)(Sub(f)
                                        f.TabControl1.SelectedIndex = 2
                                        f.ImportXlB.PerformClick()
                                    End Sub),
             CancelFile(),
             OnForm(Of EditWeekend)(Sub(f)
                                        ' After the cancelled dialog, ImportLab is expected to be
                                        ' hidden again.
                                        cImporting = f.ImportLab.Visible
                                        f.ImportXlB.PerformClick()
                                    End Sub),
             ChooseFile(cFile), Answer("OK"),
             OnForm(Of EditWeekend)(Sub(f)
                                        ' The candidate list and the progress bar are read once
                                        ' the result message is answered; the test expects 3 rows
                                        ' and a value of 67.
                                        nListed = f.L3.Rows.Count
                                        nProg = f.ImportProgress.Value
                                    End Sub))
        Assert.Equal(Expected(pID, cLast), Stored(wID))
        Assert.Equal(3, nListed)
        Assert.Equal(67, nProg)
        Assert.False(cImporting)
        Assert.Contains("successfully imported", Messages.Last())
    End Sub

    <Fact>
    Public Sub CandidateListTakesADroppedCsvAndRefusesOtherFiles()
        LoginAs(AccAllAccess)
        Dim cLast As String = Tag("C")
        Dim pID As Long = Exec("INSERT INTO parishlist (ParishName) VALUES (@p0)", cLast)
        Dim wID As Long = Exec("INSERT INTO weekends (Description, WeekendGender) VALUES (@p0, 2)", cLast)
        Dim cDir As String = NewFolder()
        Dim cFile As String = Path.Combine(cDir, "Cands.csv")
        ' The header line, then each record joined by commas. String.Join writes the Double
        ' 32801.0 as "32801", matching the xlsx cell.
        File.WriteAllLines(cFile, {String.Join(",", Head)}.Concat(Rows(pID & ":St. Test", cLast).Select(Function(r) String.Join(",", r))))
        ' A file of another kind in the same folder, which the list must refuse.
        File.WriteAllText(Path.Combine(cDir, "notes.txt"), "x")
        OnUi(OpenWeekend(wID),
             OnForm(Of EditWeekend)(Sub(f) Drop(f.L3, Path.Combine(cDir, "notes.txt"))), Answer("OK"),
             OnForm(Of EditWeekend)(Sub(f) Drop(f.L3, cFile)), Answer("OK"), Answer("OK"))
        ' The refusal is the third-last message, since the csv import's two messages follow it.
        Assert.Contains("Unable to open / import", Messages(Messages.Count - 3))
        Assert.Equal(Expected(pID, cLast), Stored(wID))
    End Sub
    <Fact>
    Public Sub PhotoImportedIntoANewWeekendIsSavedAndShownWhenReopened()
        LoginAs(AccAllAccess)
        Dim cFile As String = Path.Combine(NewFolder(), Tag("ph") & ".png")
        File.WriteAllBytes(cFile, Png(40, 20))
        ' An empty id and True open the form on a new weekend.
        OnUi(Sub() ReopenDialog("EditWeekend", "", True),
             OnForm(Of EditWeekend)(Sub(f)
                                        f.Description.Focus()
                                        f.Description.Text = "Photo weekend"
                                        f.TabControl1.SelectedIndex = 3
                                        f.ImportB.PerformClick()
                                    End Sub), ChooseFile(cFile),
             OnForm(Of EditWeekend)(Sub(f) f.ApplyB.PerformClick(), Function(f) f.PhotoOb.Image IsNot Nothing),
             Answer("OK"), Answer("OK"), OnForm(Of EditWeekend)(Sub(f) f.Close()))
        Assert.Equal("Changes to record successfully saved.", Messages.Last())
        ' The new weekend is found through its photo, whose file name Tag made unique.
        Dim wID As Long = Exec("SELECT w.WeekendID FROM weekends w JOIN photos p ON p.PhotoID = w.PhotoID WHERE p.FileName = @p0", Path.GetFileName(cFile))
        Dim cSize As Size
        ' A second run reopens the saved weekend. A missing image gives Size.Empty, which fails
        ' the 40 x 20 check.
        OnUi(OpenWeekend(wID), OnForm(Of EditWeekend)(Sub(f) cSize = If(f.PhotoOb.Image?.Size, Size.Empty)))
        Assert.Equal(New Size(40, 20), cSize)
    End Sub

    <Fact>
    Public Sub PhotoDroppedOnThePictureReplacesTheStoredOne()
        LoginAs(AccAllAccess)
        ' The stored bytes are not needed here, only the weekend and its PhotoID.
        Dim wID As Long = WeekendWithPhoto(Nothing)
        Dim phID As Object = Cell("SELECT PhotoID FROM weekends WHERE WeekendID = @p0", wID)
        Dim cFile As String = Path.Combine(NewFolder(), Tag("new") & ".png")
        File.WriteAllBytes(cFile, Png(20, 40))
        OnUi(OpenWeekend(wID),
             OnForm(Of EditWeekend)(Sub(f)
                                        Drop(f.PhotoOb, cFile)
                                        f.ApplyB.PerformClick()
                                    End Sub), Answer("OK"))
        ' The PhotoID is expected to stay the same: the drop replaces the photo row's contents
        ' instead of linking a new row.
        Assert.Equal(phID, Cell("SELECT PhotoID FROM weekends WHERE WeekendID = @p0", wID))
        ' The row now carries the dropped file's name and its length in bytes.
        Assert.Equal(Path.GetFileName(cFile) & "|" & New FileInfo(cFile).Length, Cell("SELECT CONCAT(FileName, '|', FileSize) FROM photos WHERE PhotoID = @p0", phID))
    End Sub

    <Fact>
    Public Sub ExportWritesTheStoredPhotoToAFile()
        LoginAs(AccAllAccess)
        Dim aPhoto() As Byte = Nothing
        Dim wID As Long = WeekendWithPhoto(aPhoto)
        Dim cOut As String = Path.Combine(NewFolder(), "out.jpg")
        ' A weekend without a photo has nothing to export: no file is asked for.
        Dim wNone As Long = Exec("INSERT INTO weekends (Description) VALUES (@p0)", Tag("N"))
        ' This run has no file-dialog step. A file dialog on top would keep the close step waiting
        ' until OnUi timed out.
        OnUi(OpenWeekend(wNone), OnPhotoTab(Function(f) f.ExportB), OnForm(Of EditWeekend)(Sub(f) f.Close()))
        ' The exported file must hold exactly the stored bytes, whatever its extension.
        OnUi(OpenWeekend(wID), OnPhotoTab(Function(f) f.ExportB), ChooseFile(cOut), Answer("OK"))
        Assert.StartsWith("File saved successfuly!", Messages.Last())
        Assert.Equal(aPhoto, File.ReadAllBytes(cOut))
    End Sub

    <Fact>
    Public Sub PrintSendsThePhotoToThePdfPrinter()
        LoginAs(AccAllAccess)
        Dim wID As Long = WeekendWithPhoto(Nothing)
        ' The folder where the default PDF printer is expected to write. It is polled for up to 30
        ' seconds, 60 tries 500 ms apart.
        Dim cPdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' One second back, so that a file stamped in the same second as the start still counts.
        Dim dStart As Date = Date.Now.AddSeconds(-1)
        OnUi(OpenWeekend(wID), OnPhotoTab(Function(f) f.PrintPhotoB), PrintOk())
        Dim cPdf As String = Nothing
        For n As Integer = 1 To 60
            If Directory.Exists(cPdfDir) Then cPdf = Directory.GetFiles(cPdfDir, "*.pdf").FirstOrDefault(Function(c) File.GetLastWriteTime(c) > dStart)
            If cPdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(cPdf)
        Assert.Contains("/Count 1", File.ReadAllText(cPdf))        ' One page, holding the 60 x 30 photo
        ' The stored photo is 60 pixels wide.
        Assert.Contains("/Width 60", File.ReadAllText(cPdf))
    End Sub
End Class
