Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One test a job of the main window, then the rules those jobs rest on.
Public Class JobTests
    ''' <summary>
    ''' Setting CurrentCell on column 1, the Name column, makes that row the current one, and
    ''' btnedit and btndelete act on the current row.
    ''' </summary>
    Private Shared Sub SelectRow(index As Integer)
        Main.DataGridView1.CurrentCell = Main.DataGridView1(1, index)
    End Sub

    <Fact>
    Public Sub StartWritesDefaultFilesAndListsTheNames()
        IO.File.Delete(FilePath("Names.txt"))
        IO.File.Delete(FilePath("Settings.txt"))
        ' Passing Nothing keeps Run from writing Names.txt, so the program starts with the file
        ' missing and must list no names.
        Run(Nothing, Sub() Assert.Empty(Names()))
        Assert.Equal({"Names:"}, IO.File.ReadAllLines(FilePath("Names.txt")))
        ' Index 1 is the second line, the general line under the "item;settings" header line that
        ' WriteSettings in StyleTests also writes.
        Assert.Equal("general;sample.jpg,Tahoma,3,24,-65408,576x361,0", IO.File.ReadAllLines(FilePath("Settings.txt"))(1))
        Run({"Ann", "Ben"}, Sub()
                                Assert.True(Main.Visible)
                                ' IDs are numbered from 1 in file order, and Names joins the ID
                                ' and Name cells with a space.
                                Assert.Equal({"1 Ann", "2 Ben"}, Names())
                                ' Column 0 is the ID column, and its header reads "#".
                                Assert.Equal("#", Main.DataGridView1.Columns(0).HeaderText)
                            End Sub)
    End Sub

    <Fact>
    Public Sub AddAppendsTheNameWithTheNextIdAndSelectsIt()
        ' A name added to a list of one gets ID 2, which is the row count plus one. The new row is
        ' selected, and the name box is emptied for the next name.
        Run({"Ann"}, Sub()
                         Main.txtname.Text = "Ben"
                         Main.btnadd.PerformClick()
                         Assert.Equal({"1 Ann", "2 Ben"}, Names())
                         Assert.True(Main.DataGridView1.Rows(1).Selected)
                         Assert.Equal("", Main.txtname.Text)
                         ' A search that hides every row is lifted, so the new name shows.
                         Main.txtsearch.Text = "zz"
                         Main.btnsearch.PerformClick()
                         Main.txtname.Text = "Cid"
                         Main.btnadd.PerformClick()
                         Assert.Equal({"1 Ann", "2 Ben", "3 Cid"}, Names())
                         ' Index 2 is the third row, Cid, so the selection follows the new name
                         ' even after the search was lifted.
                         Assert.True(Main.DataGridView1.Rows(2).Selected)
                     End Sub)
    End Sub

    <Fact>
    Public Sub EditFillsTheBoxThenSaveWritesTheNameBack()
        Run({"Ann", "Ben"}, Sub()
                                ' Index 1 is Ben's row, so the Edit click below must copy "Ben"
                                ' into the name box.
                                SelectRow(1)
                                Main.btnedit.PerformClick()
                                Assert.Equal("Ben", Main.txtname.Text)
                                ' btnedit toggles between Edit and Save. Trim drops any spaces
                                ' around its text before the compare.
                                Assert.Equal("Save", Trim(Main.btnedit.Text))
                                ' While the button reads Save, all five other list buttons are
                                ' disabled. The second click re-enables every one of them.
                                Assert.False(Main.btnadd.Enabled Or Main.btndelete.Enabled Or Main.btnsearch.Enabled Or Main.btnclear.Enabled Or Main.btnload.Enabled)
                                Main.txtname.Text = "Bea"
                                Main.btnedit.PerformClick()
                                Assert.Equal({"1 Ann", "2 Bea"}, Names())
                                Assert.Equal("Edit", Trim(Main.btnedit.Text))
                                Assert.True(Main.btnadd.Enabled And Main.btndelete.Enabled And Main.btnsearch.Enabled And Main.btnclear.Enabled And Main.btnload.Enabled)
                            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRowOnYesAndRenumbers()
        Run({"Ann", "Ben", "Cid"}, Sub()
                                       SelectRow(1)
                                       ' Reply queues the answer before the click. PerformClick
                                       ' blocks in the confirmation box until App's timer presses
                                       ' the button, so queuing afterwards would be too late.
                                       Reply("No")
                                       Main.btndelete.PerformClick()
                                       Assert.Equal(3, Names().Length)
                                       Reply("Yes")
                                       Main.btndelete.PerformClick()
                                       ' Ben is removed on Yes, and Cid moves from ID 3 to ID 2,
                                       ' so IDs stay consecutive.
                                       Assert.Equal({"1 Ann", "2 Cid"}, Names())
                                   End Sub)
    End Sub

    <Fact>
    Public Sub SearchShowsOnlyMatchingNames()
        Run({"Ann", "Ben", "Cid"}, Sub()
                                       ' "n" matches Ann and Ben but not Cid, and the shown rows
                                       ' keep their own IDs.
                                       Main.txtsearch.Text = "n"
                                       Main.btnsearch.PerformClick()
                                       Assert.Equal({"1 Ann", "2 Ben"}, Names())
                                       Main.txtsearch.Text = "zz"
                                       Main.btnsearch.PerformClick()
                                       Assert.Empty(Names())
                                       ' No reply is queued, so App records the message box text
                                       ' and closes it unanswered.
                                       Assert.Equal({"No results found."}, Messages)
                                       Main.txtsearch.Text = ""
                                       Main.btnsearch.PerformClick()
                                       ' An empty search lifts the filter, and all three rows show
                                       ' again.
                                       Assert.Equal(3, Names().Length)
                                   End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheListAndNamesTxtOnClose()
        Run({"Ann", "Ben"}, Sub()
                                Reply("Yes")
                                Main.btnclear.PerformClick()
                                Assert.Empty(Names())
                            End Sub)
        ' This check runs after Run returns, because Names.txt is written when the main window
        ' closes. The file ends as just its header.
        Assert.Equal({"Names:"}, IO.File.ReadAllLines(FilePath("Names.txt")))
    End Sub

    <Fact>
    Public Sub SaveBacksTheListUpUnderADatedName()
        Dim backup As String = FilePath("backup")
        If IO.Directory.Exists(backup) Then IO.Directory.Delete(backup, True)
        ' An empty list makes no backup, so the backup folder must still not exist afterwards.
        Run({}, Sub() Main.btnsave.PerformClick())
        Assert.False(IO.Directory.Exists(backup))
        Run({"Ann", "Ben"}, Sub()
                                Main.txtsearch.Text = "Ann"
                                Main.btnsearch.PerformClick()
                                ' This presses the file dialog's Save button with its proposed
                                ' name unchanged. The "File saved." box that follows gets no reply
                                ' and is closed.
                                Replies.Enqueue(Sub(f) Press(f, "Save"))
                                Main.btnsave.PerformClick()
                                Assert.Equal({"1 Ann"}, Names())
                            End Sub)
        ' Single fails unless exactly one backup file was written.
        Dim file As String = IO.Directory.GetFiles(backup).Single()
        ' The name is "Data" followed by a six-part timestamp joined by dashes.
        Assert.Matches("^Data\d{4}-\d\d-\d\d-\d\d-\d\d-\d\d\.txt$", IO.Path.GetFileName(file))
        ' The backup holds every name, with Ben included although the search shows only Ann.
        Assert.Equal({"Names:", "Ann", "Ben"}, IO.File.ReadAllLines(file))
        ' Only message boxes carry msgbox_text, so the file dialog adds nothing here.
        Assert.Equal({"File saved."}, Messages)
    End Sub

    <Fact>
    Public Sub OpenRestoresABackupOverNamesTxt()
        Dim file As String = FilePath("restore.txt")
        IO.File.WriteAllLines(file, {"Names:", "Xia", "Yan"})
        Run({"Ann"}, Sub()
                         ' The first reply confirms replacing the list, and the second types
                         ' restore.txt into the open dialog.
                         Reply("Yes")
                         ReplyFile(file)
                         Main.btnload.PerformClick()
                         Assert.Equal({"1 Xia", "2 Yan"}, Names())
                         ' Last is used because the confirmation box's text was recorded before
                         ' "File loaded.".
                         Assert.Equal("File loaded.", Messages.Last())
                     End Sub)
        ' On close, Names.txt is overwritten with the restored names.
        Assert.Equal({"Names:", "Xia", "Yan"}, IO.File.ReadAllLines(FilePath("Names.txt")))
    End Sub

    <Fact>
    Public Sub ClosingKeepsEveryNameWhateverTheSearch()
        Run({"Ann", "Ben"}, Sub()
                                Main.txtname.Text = "Cid"
                                Main.btnadd.PerformClick()
                                Main.txtsearch.Text = "Ann"
                                Main.btnsearch.PerformClick()
                            End Sub)
        ' Closing writes the whole list in ID order, including Cid, who was added but hidden by
        ' the search.
        Assert.Equal({"Names:", "Ann", "Ben", "Cid"}, IO.File.ReadAllLines(FilePath("Names.txt")))
        ' Nothing reuses the file just written, so this run reads back exactly what the closing
        ' run saved.
        Run(Nothing, Sub() Assert.Equal({"1 Ann", "2 Ben", "3 Cid"}, Names()))
    End Sub

    <Fact>
    Public Sub AddAndEditRefuseEmptyAndDuplicateNames()
        Run({"Ann", "Ben"}, Sub()
                                Main.txtname.Text = ""
                                ' An empty name is refused with "Please enter name.", and "Ann" is
                                ' refused as a duplicate. Neither changes the list.
                                Main.btnadd.PerformClick()
                                Main.txtname.Text = "Ann"
                                Main.btnadd.PerformClick()
                                Assert.Equal({"1 Ann", "2 Ben"}, Names())
                                SelectRow(1)
                                Main.btnedit.PerformClick()
                                Main.txtname.Text = ""
                                ' Edit refuses the same two cases as Add, and the button stays in
                                ' Save mode after each refusal.
                                Main.btnedit.PerformClick()
                                Main.txtname.Text = "Ann"
                                Main.btnedit.PerformClick()
                                Assert.Equal({"1 Ann", "2 Ben"}, Names())
                                Main.txtname.Text = "Ben"
                                ' Saving Ben's row under "Ben" is not counted as a duplicate of
                                ' itself. The save is accepted without a message and leaves Save
                                ' mode.
                                Main.btnedit.PerformClick()
                                Assert.Equal("Edit", Trim(Main.btnedit.Text))
                            End Sub)
        ' Four messages in all: one per refusal, in order, and none from the accepted save.
        Assert.Equal({"Please enter name.", "Name is duplicate.", "Please enter name.", "Name is duplicate."}, Messages)
    End Sub

    <Fact>
    Public Sub ApostrophesAreBlockedWhenTypedAndBreakNoFilter()
        Run({"Ann", "Ben"}, Sub()
                                Dim key As New KeyPressEventArgs("'"c)
                                ' Raise calls the protected OnKeyPress directly, as a typed key
                                ' would. Handled set to True means the apostrophe never reaches
                                ' the box.
                                Raise(Main.txtname, "OnKeyPress", key)
                                Assert.True(key.Handled)
                                Main.txtsearch.Text = "A'n"
                                Main.btnsearch.PerformClick()
                                ' A search containing an apostrophe runs without failing and shows
                                ' only Ann.
                                Assert.Equal({"1 Ann"}, Names())
                                ' A pasted apostrophe gets past the key.
                                Main.txtname.Text = "O'Neil"
                                Main.btnadd.PerformClick()
                                SelectRow(2)
                                Main.btnedit.PerformClick()
                                ' Opening and saving the edit unchanged leaves O'Neil listed and
                                ' the button back in Edit mode.
                                Main.btnedit.PerformClick()
                                Assert.Equal({"1 Ann", "2 Ben", "3 O'Neil"}, Names())
                                Assert.Equal("Edit", Trim(Main.btnedit.Text))
                            End Sub)
    End Sub

    <Fact>
    Public Sub ABlankLineEndsNamesTxt()
        ' Reading stops at the first blank line, so Ben, who comes after it, is never loaded.
        Run({"Ann", "", "Ben"}, Sub() Assert.Equal({"1 Ann"}, Names()))
    End Sub
End Class
