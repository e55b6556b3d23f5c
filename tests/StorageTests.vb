Imports System.IO

''' <summary>Storage state, reading a stored block, deleting a block, saving, importing and printing.</summary>
Public Class StorageTests

    ''' <summary>
    ''' One string per row: the texts of all its sub-items joined with "|", e.g. "1|1|1|Steel/Cast
    ''' Steel|↓|HLD|574".
    ''' </summary>
    Private Shared Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Reads a stored block with the toolbar's Read and waits until Read is enabled again.</summary>
    Friend Shared Sub ReadBlock(ByVal h As Harness, ByVal block As Integer)
        h.Form.NumericUpDown1.Value = block
        h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton3)
        ' Read is disabled at once and enabled again only when the read ends, so waiting on it
        ' waits for the whole read, up to 15 seconds.
        Assert.False(h.Form.ToolBarButton3.Enabled)
        Assert.True(Harness.WaitUntil(Function() h.Form.ToolBarButton3.Enabled, 15000))
    End Sub

    <Fact>
    Public Sub StorageStateShowsTheUsedBlocksAndOneFewerAfterADelete()
        Using h As New Harness()
            ' The answer arrives later, so the test waits for the success message instead of
            ' checking right after the click.
            h.Click(h.Form.Button_GroupRead)
            Assert.True(Harness.WaitUntil(Function() h.Messages.Contains("Read successfully"), 5000))
            ' These three figures are what the tester's sample state gives for its four used
            ' blocks.
            Assert.Equal({"4", "995", "99.99"}, {h.Form.TextBox_GroupCoun.Text, h.Form.TextBox_ResidualGroup.Text, h.Form.TextBoxMemoryPer.Text})
            h.Form.NumericUpDown3.Value = 2
            h.Click(h.Form.Button_GroupDelete)
            ' The confirmation is answered with OK, the default Answer, so the delete goes ahead
            ' and reports its block number.
            Assert.Equal({"Read successfully", "Sure to delete this storage block?", "No.2block is deleted successfully"}, h.Messages)
            ' State pumps events and then reads the tester's state file; "last" holds the last
            ' command the tester received.
            Assert.Equal("A002", h.State()("last"))
            h.Click(h.Form.Button_GroupRead)
            ' A second storage read shows the count of used blocks fall from 4 to 3.
            Assert.True(Harness.WaitUntil(Function() h.Form.TextBox_GroupCoun.Text = "3", 5000))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteCancelledSendsNothing()
        Using h As New Harness()
            h.Form.NumericUpDown3.Value = 2
            h.Answer = "Cancel"
            ' The harness clicks the message box button whose text equals Answer, here Cancel.
            h.Click(h.Form.Button_GroupDelete)
            Assert.Equal({"Sure to delete this storage block?"}, h.Messages)
            ' The tester still counts four blocks, so no delete command reached it.
            Assert.Equal("4", h.State()("blocks"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadOfABlockListsEveryReadingOverItsPages()
        Using h As New Harness()
            ReadBlock(h, 1)
            ' Block 1 of the sample data fills three pages; the second field is the page and the
            ' third runs on across pages, so row 12 is reading 13 on page 2.
            Dim listed As String() = Rows(h.Form.ListView2)
            Assert.Equal(23, listed.Length)
            Assert.Equal("1|1|1|Steel/Cast Steel|↓|HLD|574", listed(0))
            Assert.Equal("1|1|9|Steel/Cast Steel|↓|HRC|45.2", listed(8))
            Assert.Equal("1|2|13|Stainless Steel|↓|HRB|95.5", listed(12))
            Assert.Equal("1|2|16|Steel/Cast Steel|↓|σb|1200", listed(15))
            Assert.Equal("1|3|20|Brass|↑|HS|58", listed(19))
            Assert.Equal("1|3|23|Stainless Steel|←|HRC|43.9", listed(22))
            Assert.Equal({"23", "3"}, {h.Form.TextBox_TotalNum.Text, h.Form.TextBox_TotalPage.Text})
            Assert.Equal({"Read successfully"}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ReadSkipsGgGggAndAutoReadingsAndEndsAtAZeroReading()
        Using h As New Harness()
            ReadBlock(h, 4)
            ' Of block 4 only these three rows remain, numbered 1 to 3.
            Assert.Equal({"4|1|1|Brass|↓|HLD|488", "4|1|2|Steel/Cast Steel|↖|HB|156", "4|1|3|Steel/Cast Steel|↑|HB|162"}, Rows(h.Form.ListView2))
            Assert.Equal({"Read successfully"}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ReadOfAnEmptyBlockOrOnePastTheCountSaysSo()
        Using h As New Harness()
            ' Block 3 is empty in the sample data and block 9 lies past its four blocks; each read
            ' gives its own message, spelling included.
            ReadBlock(h, 3)
            ReadBlock(h, 9)
            Assert.Equal({"No data in this block.", "This blok not exist."}, h.Messages)
            Assert.Empty(h.Form.ListView2.Items)
        End Using
    End Sub

    <Fact>
    Public Sub AMalformedPageReplyEndsTheReadWithOneFailure()
        ' A block flag or a reading count that is no digit, a reply cut off inside its head, a reading
        ' with no material digit.
        For Each reply As String In {"Z:004001X001001", "Z:0040011X01001", "Z:0040011001", "Z:0040011001001057400X0"}
            ' The device answers every command with the same reply, so each page request gets the
            ' malformed page.
            Using h As New Harness(deviceReply:=reply)
                ReadBlock(h, 1)
                ' The extra wait lets any retry or late reply raise a second message, which would
                ' fail the exact match.
                Harness.Pump(2500)
                Assert.Equal({"Failed to read."}, h.Messages)
                ' Timer4 being off shows the read is over and sends no more requests.
                Assert.False(h.Form.Timer4.Enabled)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub StopHaltsAReadAndReadWorksAgain()
        Using h As New Harness()
            h.Form.NumericUpDown1.Value = 1
            h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton3)
            ' Stop is pressed right after Read, before any page can come back.
            h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton4)
            Assert.True(h.Form.ToolBarButton3.Enabled)
            ' Replies still arriving after the stop must not fill the list during this wait.
            Harness.Pump(1500)
            Assert.Empty(h.Form.ListView2.Items)
            ReadBlock(h, 1)
            ' The same block read again in full gives all 23 rows.
            Assert.Equal(23, h.Form.ListView2.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SaveStorageThenNewThenImportGivesBackTheRows()
        Using h As New Harness()
            ReadBlock(h, 2)
            Dim read As String() = Rows(h.Form.ListView2)
            ' The harness types this path into whichever file dialog opens, for the save and again
            ' for the import.
            h.FileToChoose = Path.Combine(Harness.PtyFolder, "stored.csv")
            File.Delete(h.FileToChoose)
            h.Click(h.Form.SaveStorageSToolStripMenuItem)
            Assert.True(File.Exists(h.FileToChoose))
            ' ToolBarButton1 asks to create a new storage form; the default OK clears the list.
            h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton1)
            Assert.Empty(h.Form.ListView2.Items)
            h.Click(h.Form.ImportBlockIToolStripMenuItem)
            Assert.Equal(5, read.Length)
            Assert.Equal(read, Rows(h.Form.ListView2))
            ' Save and import add no message, so the list holds exactly the read's success and the
            ' new form's question.
            Assert.Equal({"Read successfully", "Sure to create a new storage form?"}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PrintPreviewAndPageSetupOfTheStoredListFromTheMenuAndTheToolbar()
        Using h As New Harness()
            ReadBlock(h, 2)
            ' PrintAndRead waits up to 30 seconds for a new PDF under ~/PDF and returns its text;
            ' 30.5 is a reading of block 2.
            Dim printed As String = Printing.PrintAndRead(Sub() h.Click(h.Form.PrintPToolStripMenuItem1))
            Assert.Contains("Stored data", printed)
            Assert.Contains("30.5", printed)
            Assert.Contains("Stored data", Printing.PrintAndRead(Sub() h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton8)))
            h.Click(h.Form.PrintPreviewRToolStripMenuItem1)
            h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton10)
            h.Click(h.Form.PageSetupUToolStripMenuItem1)
            h.ClickButton(h.Form.ToolBar3, h.Form.ToolBarButton9)
            ' The preview dialogs have no title, so the harness records their type name; the menu
            ' and the toolbar each open each dialog once.
            Assert.Equal({"PrintPreviewDialog", "PrintPreviewDialog", "Page Setup", "Page Setup"}, h.Dialogs)
        End Using
    End Sub

End Class
