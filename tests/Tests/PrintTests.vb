Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms
Imports NorviRix

''' <summary>
''' Printing and Help > Reference on frmMain itself, created directly (behind the registration
''' check). Prints go to the default printer; here that is the cups-pdf printer, whose PDFs land in
''' $HOME/PDF and are read back with pdftotext and pdfinfo.
''' </summary>
Public Class PrintTests
    Implements IDisposable

    ''' <summary>
    ''' Public and Static are included, so these flags also reach modPublic's shared fields,
    ''' LoadDataFile in modXML and the form's controls.
    ''' </summary>
    Private Const F As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static
    ''' <summary>
    ''' Entries(n) goes into the field EntryFields(n), and both follow the order of the eight
    ''' General Information print lines.
    ''' </summary>
    Private Shared ReadOnly Entries() As String = {"Harbour Bearings Ltd", "North Sea Ferries", "Ferry Repair 12", "A. Smith",
                                                   "B. Jones", "Stern tube bearing", "DWG-100", "MRP-4711"}
    Private Shared ReadOnly EntryFields() As String = {"tbi1ElreriaDistributor", "tbi2Customer", "tbi3ProjectReference", "tbi4CalculatedBy",
                                                       "tbi5CheckedBy", "tbi6Comments", "tbi7DrawingNumber", "tbi8MRPNumber"}

    ''' <summary>
    ''' The paper setting is read when the instance is built, before a test changes it, so Dispose
    ''' can restore it.
    ''' </summary>
    Private ReadOnly SavedPaper As String = CStr(Settings()("PaperSize"))

    ' The paper chosen and the General Information entered are put back for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        Settings()("PaperSize") = SavedPaper
        ' Save writes the restored paper size back to the stored settings, and the eight shared
        ' entry fields are reset to Nothing.
        Settings().Save()
        For n = 0 To 7
            GetType(frmMain).Assembly.GetType("NorviRix.modPublic").GetField(EntryFields(n), F).SetValue(Nothing, Nothing)
        Next
    End Sub

    Private Shared Function Member(ByVal o As Object, ByVal name As String) As Object
        ' Controls declared WithEvents are properties in Visual Basic, so a property is looked for
        ' first and a field second; a name that is neither throws.
        Dim p = o.GetType().GetProperty(name, F)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, F).GetValue(o)
    End Function

    Private Shared Function Handler(ByVal frm As frmMain, ByVal name As String, Optional ByVal args() As Object = Nothing) As Object
        ' With no args given, the handler gets a Nothing sender and EventArgs.Empty; methods with
        ' other parameters are given their own array.
        Return GetType(frmMain).GetMethod(name, F).Invoke(frm, If(args, New Object() {Nothing, EventArgs.Empty}))
    End Function

    Private Shared Function Settings() As Object
        ' The settings object is reached through frmMain's assembly, and its values are read and
        ' written by name through its default indexer.
        Return GetType(frmMain).Assembly.GetType("NorviRix.My.MySettings").GetProperty("Default").GetValue(Nothing)
    End Function

    ' The main window after a start: loaded, the data file read, the General Information entered
    ' and a 100 mm shaft in a 125.00/124.95 mm housing 400 mm long, sized in the view asked for.
    Private Shared Function SizedForm(ByVal View As String) As frmMain
        ' The data file path is set before the form is created and loaded.
        Settings()("DataFile") = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Elreria Data File.thormat")
        Dim frm As New frmMain
        Handler(frm, "frmMain_Load")
        GetType(frmMain).Assembly.GetType("NorviRix.modXML").GetMethod("LoadDataFile", F).Invoke(Nothing, New Object() {frm})
        For n = 0 To 7
            GetType(frmMain).Assembly.GetType("NorviRix.modPublic").GetField(EntryFields(n), F).SetValue(Nothing, Entries(n))
        Next
        ' Each pair is text box suffix, field suffix and value: "MaxShaftDia|MaxShaftDiameter|100"
        ' sets txtMaxShaftDia to "100", dblEnteredMaxShaftDiameter to 100 and its Scale field to
        ' 1.0. The fields are set directly because no keys are typed here.
        For Each pair In {"MaxShaftDia|MaxShaftDiameter|100", "MaxHousingDia|MaxHousingDiameter|125", "MinHousingDia|MinHousingDiameter|124.95",
                          "HousingLength|HousingLength|400"}
            Dim part = Split(pair, "|")
            Member(frm, "txt" & part(0)).Text = part(2)
            GetType(frmMain).GetField("dblEntered" & part(1), F).SetValue(frm, CDbl(part(2)))
            GetType(frmMain).GetField("dblEntered" & part(1) & "Scale", F).SetValue(frm, 1.0)
        Next
        Member(frm, "txtLoadOnBearing").Text = "1000"
        Member(frm, "txtShaftSpeed").Text = "100"
        ' The View letter picks the toolbar button: "R" shows the results, "T" the temperature
        ' chart.
        Handler(frm, "tsb" & View & "_Click")
        Return frm
    End Function

    Private Shared Function Run(ByVal exe As String, ByVal args As String) As String
        Dim p = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before waiting, since waiting first could block a process that
        ' fills the pipe.
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    ' File > Print on the paper chosen under Options; returns the new PDF once it can be read.
    Private Shared Function PrintToPdf(ByVal frm As frmMain, ByVal paperItem As String) As String
        Dim folder = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Existing PDFs are listed first, so only a file the print creates is returned.
        Dim before = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder, "*.pdf"), New String() {})
        ' The paper item is clicked before Print, so the print uses that paper.
        Handler(frm, paperItem & "_Click")
        Handler(frm, "PrintToolStripMenuItem_Click")
        ' The folder is polled up to 150 times at 200 ms, about 30 seconds. A new file counts only
        ' once pdfinfo reports its page size, so a PDF still being written is passed over.
        For i = 1 To 150
            Threading.Thread.Sleep(200)
            If IO.Directory.Exists(folder) Then
                For Each pdf In IO.Directory.GetFiles(folder, "*.pdf")
                    If Array.IndexOf(before, pdf) < 0 AndAlso Run("pdfinfo", """" & pdf & """").Contains("Page size") Then Return pdf
                Next
            End If
        Next
        Throw New Xunit.Sdk.XunitException("no PDF arrived in " & folder)
    End Function

    <Theory>
    <InlineData("tsiA4SizePaper", "(A4)")>
    <InlineData("tsiASizePaper", "(letter)")>
    Public Sub PrintsTheResultsOnTheChosenPaper(ByVal paperItem As String, ByVal pageSize As String)
        Dim frm = SizedForm("R")
        Dim pdf = PrintToPdf(frm, paperItem)
        Dim text = Run("pdftotext", "-layout """ & pdf & """ -")
        Assert.Contains("Page size:", Run("pdfinfo", """" & pdf & """"))
        Assert.Contains(pageSize, Run("pdfinfo", """" & pdf & """"))
        For Each entry In Entries
            Assert.Contains(entry, text)
        Next
        Assert.Contains("Elreria Distributor:", text)
        ' The value third on the results line, after the label and a tab, must also appear in the
        ' printed text.
        Dim odLine = Array.Find(Split(Member(frm, "rtbResults").Text, vbLf), Function(l) l.StartsWith("Machined Bearing Outside Diameter:"))
        Assert.Contains("Machined Bearing Outside Diameter:", text)
        Assert.Contains(Split(odLine, vbTab)(2), text)
        ' The results view prints no chart.
        Assert.DoesNotContain("Temperature Chart", text)
    End Sub

    <Fact>
    Public Sub PrintsTheChartOverMoreThanOnePage()
        Dim frm = SizedForm("T")
        Dim grid = CType(Member(frm, "dgvTemperatureChart"), DataGridView)
        Dim pdf = PrintToPdf(frm, "tsiA4SizePaper")
        ' The page count is parsed out of pdfinfo's "Pages:" line.
        Dim pages = System.Text.RegularExpressions.Regex.Match(Run("pdfinfo", """" & pdf & """"), "Pages:\s+(\d+)").Groups(1).Value
        Assert.True(CInt(pages) > 1, pages & " page(s)")
        Dim page1 = Run("pdftotext", "-layout -f 1 -l 1 """ & pdf & """ -")
        Dim page2 = Run("pdftotext", "-layout -f 2 -l 2 """ & pdf & """ -")
        Assert.Contains("Temperature Chart", page1)
        Assert.Contains("O.D.", page1)
        Assert.Contains(CStr(grid.Item(2, 3).Value), page1)
        ' A row near the top lies on page 1 and the last row on page 2, so the chart runs on
        ' across pages.
        Assert.Contains(CStr(grid.Item(2, grid.RowCount - 1).Value), page2)
    End Sub

    <Theory>
    <InlineData("STAXLToolStripMenuItem", "pbxStaxl")>
    <InlineData("DovetailStaveToolStripMenuItem", "pbxDovetail")>
    <InlineData("TemperatureDefaultToolStripMenuItem", "pbxTemp")>
    Public Sub EachReferenceItemShowsItsOwnPicture(ByVal item As String, ByVal picture As String)
        Dim frm As New frmMain
        Dim seen As String = "no reference window"
        ' The click returns only after the reference window closes, so this timer, ticking in the
        ' window's own message loop, checks the pictures and then closes the window.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each open As Form In Application.OpenForms
                                   If TypeOf open Is frmReference Then
                                       t.Stop()
                                       seen = ""
                                       For Each pbx In {"pbxStaxl", "pbxDovetail", "pbxTemp"}
                                           Dim box = CType(open.Controls(pbx), PictureBox)
                                           ' Each visible picture that has an image adds its name,
                                           ' so seen equals the expected name only when exactly
                                           ' that one picture shows.
                                           If box.Visible And box.Image IsNot Nothing Then seen = seen & pbx
                                       Next
                                       open.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Handler(frm, item & "_Click")
        t.Stop()
        Assert.Equal(picture, seen)
    End Sub

    <Theory>
    <InlineData("A", 850, 1100)>
    <InlineData("A4", 827, 1169)>
    <InlineData("", 827, 1169)>
    Public Sub PaperSizeFollowsTheSetting(ByVal setting As String, ByVal width As Integer, ByVal height As Integer)
        Settings()("PaperSize") = setting
        ' PaperSize is measured in hundredths of an inch: 850 by 1100 is letter, 827 by 1169 is
        ' A4, and an empty setting gives A4.
        Dim paper = CType(Handler(New frmMain, "GetPrintPaperSize", New Object() {New PrinterSettings}), PaperSize)
        Assert.InRange(paper.Width, width - 1, width + 1)
        Assert.InRange(paper.Height, height - 1, height + 1)
    End Sub

    <Fact>
    Public Sub ChartRowsArePrintedOnlyWhenTheChartIsShown()
        Dim frm = SizedForm("R")
        Dim lines = CType(Handler(frm, "GetPrintLines", New Object() {}), List(Of String))
        Assert.Equal("General Information", lines(0))
        Assert.Equal("Elreria Distributor:" & vbTab & Entries(0), lines(1))
        Assert.Equal("MRP Number:" & vbTab & Entries(7), lines(8))
        Assert.Equal("Results", lines(10))
        Assert.DoesNotContain("Temperature Chart", lines)

        Handler(frm, "tsbT_Click")
        lines = CType(Handler(frm, "GetPrintLines", New Object() {}), List(Of String))
        Dim chart = lines.IndexOf("Temperature Chart")
        ' The chart view adds 36 lines after the "Temperature Chart" heading.
        Assert.Equal(36, lines.Count - chart - 1)
        ' Celsius and millimetres are shown: their headers are printed, the hidden columns' are not.
        Assert.Equal("°C" & vbTab & vbTab & "O.D." & vbTab & vbTab & "I.D.", Left(lines(chart + 2), 14))
        Assert.DoesNotContain("INCHES", lines(chart + 1))
        Assert.DoesNotContain("°F", lines(chart + 2))
    End Sub

    <Fact>
    Public Sub PagesTakeTheLinesInOrderUntilNoneRemain()
        Dim frm As New frmMain
        Dim lines As New List(Of String)
        For n = 1 To 100
            lines.Add("line " & n)
        Next
        ' The lines and the start index are set directly, so pagination is tested without sizing a
        ' bearing.
        GetType(frmMain).GetField("PrintLines", F).SetValue(frm, lines)
        GetType(frmMain).GetField("PrintLineIndex", F).SetValue(frm, 0)
        Dim starts As New List(Of Integer)
        Using bmp As New Bitmap(850, 1100), g = Graphics.FromImage(bmp)
            Dim more = True
            Do While more
                starts.Add(CInt(Member(frm, "PrintLineIndex")))
                ' Only 300 units of margin height limit how many lines fit, so the 100 lines take
                ' several pages.
                Dim e As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 300), New Rectangle(0, 0, 850, 1100), Nothing)
                Handler(frm, "PrintDocument_PrintPage", New Object() {Nothing, e})
                more = e.HasMorePages
                ' Fewer than 100 pages for 100 lines stops a loop that never ends.
                Assert.True(starts.Count < 100, "pages never end")
            Loop
        End Using
        ' Every page but the last holds the same number of lines, and the last ends at line 100.
        Dim perPage = starts(1) - starts(0)
        Assert.InRange(perPage, 2, 50)
        For n = 1 To starts.Count - 1
            ' Page n starts at line n times perPage, so no line is skipped or printed twice.
            Assert.Equal(n * perPage, starts(n))
        Next
        Assert.Equal(100, CInt(Member(frm, "PrintLineIndex")))
        ' The last page holds from 1 to perPage lines.
        Assert.InRange(100 - starts(starts.Count - 1), 1, perPage)
    End Sub

End Class
