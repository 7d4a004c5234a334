Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'These variables hold the lines being printed and the first line of the next page.
    'Set in tsbPrint_Click, used by PrintDocument_PrintPage.
    Dim PrintLines As List(Of String)
    Dim PrintLineIndex As Integer

    'WinHelp command that opens a help file at its contents.
    Const HELP_CONTENTS As Integer = &H3

    ''' <summary>
    ''' Prints straight to the default printer on the paper chosen under Options.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        Dim objPrintDocument As New PrintDocument

        objPrintDocument.DocumentName = "Elreria Bearings Sizing"
        objPrintDocument.DefaultPageSettings.PaperSize = GetPrintPaperSize(objPrintDocument.PrinterSettings)
        PrintLines = GetPrintLines()
        PrintLineIndex = 0
        AddHandler objPrintDocument.PrintPage, AddressOf PrintDocument_PrintPage
        objPrintDocument.Print()
        objPrintDocument.Dispose()
    End Sub

    ''' <summary>
    ''' My.Settings.PaperSize "A" is US Letter, anything else A4. The printer's own size is taken
    ''' when it lists one (Letter by its Kind, A4 by its Kind or name), else one of the same size.
    ''' </summary>
    Private Function GetPrintPaperSize(ByVal objPrinterSettings As PrinterSettings) As PaperSize
        Dim objPaperSize As PaperSize

        For Each objPaperSize In objPrinterSettings.PaperSizes
            If My.Settings.PaperSize = "A" Then
                If objPaperSize.Kind = PaperKind.Letter Then Return objPaperSize
            ElseIf objPaperSize.Kind = PaperKind.A4 Or objPaperSize.PaperName = "A4" Then
                Return objPaperSize
            End If
        Next
        If My.Settings.PaperSize = "A" Then
            Return New PaperSize("Letter", 850, 1100)
        Else
            Return New PaperSize("A4", 827, 1169)
        End If
    End Function

    ''' <summary>
    ''' The General Information entries and the Results text, then the temperature chart's rows
    ''' (visible columns, tab separated) when the chart is the view shown.
    ''' </summary>
    Private Function GetPrintLines() As List(Of String)
        Dim PrintOut As New List(Of String)
        Dim strText As String
        Dim strRow As String
        Dim RowNo As Integer
        Dim ColNo As Integer

        strText = "General Information" & vbLf &
                  "Elreria Distributor:" & vbTab & tbi1ElreriaDistributor & vbLf &
                  "Customer:" & vbTab & tbi2Customer & vbLf &
                  "Project Reference:" & vbTab & tbi3ProjectReference & vbLf &
                  "Calculated By:" & vbTab & tbi4CalculatedBy & vbLf &
                  "Checked By:" & vbTab & tbi5CheckedBy & vbLf &
                  "Comments:" & vbTab & tbi6Comments & vbLf &
                  "Drawing Number:" & vbTab & tbi7DrawingNumber & vbLf &
                  "MRP Number:" & vbTab & tbi8MRPNumber & vbLf &
                  vbLf & "Results" & vbLf & rtbResults.Text
        PrintOut.AddRange(Split(Replace(strText, vbCr, ""), vbLf))

        ' tsbT is checked while the chart is the view shown.
        If tsbT.Checked Then
            PrintOut.Add("")
            PrintOut.Add("Temperature Chart")
            For RowNo = 0 To dgvTemperatureChart.RowCount - 1
                strRow = ""
                For ColNo = 0 To dgvTemperatureChart.ColumnCount - 1
                    If dgvTemperatureChart.Columns(ColNo).Visible Then
                        strRow = strRow & dgvTemperatureChart.Item(ColNo, RowNo).Value & vbTab & vbTab
                    End If
                Next
                PrintOut.Add(strRow)
            Next
        End If
        Return PrintOut
    End Function

    ''' <summary>
    ''' Prints from PrintLineIndex down to the bottom margin and asks for another page while lines
    ''' remain.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim fntPrint As Font = rtbResults.Font
        Dim fmtPrint As New StringFormat
        Dim sngLineHeight As Single
        Dim sngY As Single

        ' The Results box's font and tab stops (every half inch; the page is measured in hundredths
        ' of an inch) lay the printout out as on screen.
        fmtPrint.SetTabStops(0, New Single() {50})
        ' Mono's libgdiplus draws printed text, and where it goes, at 100/72 of the size asked for,
        ' which would push the lower lines off the page; there the page is scaled back (set anew on
        ' each page, as Mono hands every page the same Graphics).
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            e.Graphics.ResetTransform()
            e.Graphics.ScaleTransform(0.72, 0.72)
        End If
        sngLineHeight = fntPrint.GetHeight(e.Graphics)
        sngY = e.MarginBounds.Top
        Do While PrintLineIndex < PrintLines.Count And sngY + sngLineHeight <= e.MarginBounds.Bottom
            e.Graphics.DrawString(PrintLines(PrintLineIndex), fntPrint, Brushes.Black, e.MarginBounds.Left, sngY, fmtPrint)
            sngY = sngY + sngLineHeight
            PrintLineIndex = PrintLineIndex + 1
        Loop
        e.HasMorePages = PrintLineIndex < PrintLines.Count

        fmtPrint.Dispose()
    End Sub

    Private Sub STAXLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles STAXLToolStripMenuItem.Click
        Dim objfrmReference As New frmReference

        objfrmReference.STAXL()
        objfrmReference.ShowDialog()
        objfrmReference = Nothing
    End Sub

    Private Sub DovetailStaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DovetailStaveToolStripMenuItem.Click
        Dim objfrmReference As New frmReference

        objfrmReference.DovetailStaves()
        objfrmReference.ShowDialog()
        objfrmReference = Nothing
    End Sub

    Private Sub TemperatureDefaultToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TemperatureDefaultToolStripMenuItem.Click
        Dim objfrmReference As New frmReference

        objfrmReference.DefaultTemperature()
        objfrmReference.ShowDialog()
        objfrmReference = Nothing
    End Sub

    ''' <summary>
    ''' Opens the help file beside the program at its contents. WinHelp is a Windows host: elsewhere
    ''' the call throws.
    ''' </summary>
    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContentsToolStripMenuItem.Click
        OSWinHelp(Me.Handle, CleanPath(My.Application.Info.DirectoryPath) & My.Application.Info.AssemblyName & ".hlp", HELP_CONTENTS, IntPtr.Zero)
    End Sub

End Class
