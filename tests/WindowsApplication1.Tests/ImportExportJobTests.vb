''' <summary>Import and export jobs of the Tools menu, read back from the files they write.</summary>
<Collection("Program")>
Public Class ImportExportJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub ExportLedgersToTally()
        p.NewCompany("Tally Co")
        Dim file = Path.Combine(p.Desktop, "ledgers.xml")
        IO.File.Delete(file)
        p.InDialog(Of frmSyncWithTallyExport)(Sub(f)
                                                  f.cmdExportLedgers.PerformClick()
                                                  f.Close()
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.SyncWithTallyExportToolStripMenuItem.PerformClick())
        p.NoFailures()
        ' Tally writes "&#4;" for "not applicable", which plain XML does not allow.
        Dim ledgers = XDocument.Load(Xml.XmlReader.Create(file, New Xml.XmlReaderSettings With {.CheckCharacters = False}))
        Dim names = ledgers.Descendants("LEDGER").Select(Function(l) CStr(l.Attribute("NAME")).Trim()).ToList()
        Assert.Contains("Customer A", names)
        Assert.Contains("Rent paid", names)
    End Sub
End Class
