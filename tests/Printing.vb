Imports System.IO

''' <summary>
''' Printing here goes to the CUPS-PDF printer, which writes each job as a PDF under ~/PDF.
''' </summary>
Public Module Printing

    ''' <summary>Runs print and gives the text of the PDF that it made.</summary>
    Public Function PrintAndRead(ByVal print As Action) As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(folder)
        Dim before As String() = Directory.GetFiles(folder, "*.pdf")
        print()
        Dim made As String = Nothing
        Harness.WaitUntil(Function()
                              made = Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
                              Return made IsNot Nothing
                          End Function, 30000)
        Assert.NotNull(made)
        Harness.Pump(1000)
        Dim text As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & made & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim result As String = text.StandardOutput.ReadToEnd()
        text.WaitForExit()
        Return result
    End Function

End Module
