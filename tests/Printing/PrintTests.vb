Imports System.IO
Imports H0501MH
Imports Xunit

Namespace Printing
    ' Needs the printer of tools/printer.sh (CUPS with the cups-pdf queue PDF). One collection with ReportTests:
    ' Mono's printer list (read by every new PrintDocument) is not safe to load from two threads at once.
    <Collection("Printing")>
    Public Class PrintTests

        <Fact>
        Public Sub PrintExtensionPrintsEveryPageToThePdfQueue()
            Dim strDir As String = fncRunPrinter()
            Dim strMark As String = "印刷試験" & Now.ToString("HHmmssfff")
            Dim rpt As New rptURTZ()
            rpt.DataSource = fncSlips(strMark)
            rpt.Document.Printer.Landscape = True
            rpt.Document.Printer.PrinterName = "PDF"
            rpt.Run()

            Assert.True(GrapeCity.ActiveReports.PrintExtension.Print(rpt.Document, False, False, True))

            Dim strText As String = Nothing
            For i As Integer = 1 To 60
                strText = Directory.GetFiles(strDir, "*.pdf").Select(AddressOf fncPdfText).FirstOrDefault(Function(s) s.Contains(strMark))
                If strText IsNot Nothing Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.NotNull(strText)
            Assert.Equal(2, strText.Count(Function(c) c = vbFormFeed))
            Assert.Contains("Tシャツ白", strText)
            Assert.Contains("靴下", strText)
        End Sub

        ' Starts the printer if needed; the script prints the folder where the PDFs land.
        Friend Shared Function fncRunPrinter() As String
            Dim strRoot As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strRoot, "tools", "printer.sh"))
                strRoot = Path.GetDirectoryName(strRoot.TrimEnd("/"c))
            Loop
            Return fncExec("bash", Path.Combine(strRoot, "tools", "printer.sh")).Trim().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Last()
        End Function

        Friend Shared Function fncPdfText(ByVal strFile As String) As String
            Return fncExec("pdftotext", "-layout """ & strFile & """ -")
        End Function

        Private Shared Function fncExec(ByVal strExe As String, ByVal strArgs As String) As String
            Dim psi As New ProcessStartInfo(strExe, strArgs) With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using prc As Process = Process.Start(psi)
                Dim strOut As String = prc.StandardOutput.ReadToEnd()
                prc.WaitForExit()
                Return strOut
            End Using
        End Function
    End Class
End Namespace
