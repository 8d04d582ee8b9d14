''' <summary>
''' Keeps a list of unique names with running ID numbers, shown in DataGridView1. The list is read
''' from Names.txt beside the executable when the form loads, and written back when the form closes
''' or on Save. Add, Edit/Save, Delete, Search and Clear change the rows of dt, and the grid is
''' bound to them. Backups are copies of Names.txt kept in a backup folder. The Settings.txt lines,
''' parsed into dts, style and place Label1 on frmwinner (which shows a randomly drawn name) or on
''' frmsettings; Load creates both files with defaults when they are absent, so the other handlers
''' can expect them to exist.
''' </summary>
Public Class frmmain
    Dim editedId As Integer
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If txtname.Text = "" Then
            MessageBox.Show("Please enter name.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim id As Integer
        ' With no rows, Max(ID) would come back as DBNull, which cannot go into an Integer, so the
        ' first ID comes from id = 0 and becomes 1. An empty list also needs no duplicate check.
        If dt.Rows.Count < 1 Then
            id = 0
        Else
            Dim foundRows() As Data.DataRow
            ' txtname_KeyPress blocks the apostrophe key, but a pasted one still reaches the filter
            ' expression, so it is doubled there and does not end the quoted string.
            foundRows = dt.Select(" Name='" & txtname.Text.Replace("'", "''") & "'")
            ' The = comparison in Select follows the table's CaseSensitive setting, which is False
            ' by default, so entering "bob" while "Bob" exists counts as a duplicate.
            If foundRows.Length > 0 Then
                MessageBox.Show("Name is duplicate.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' Max is taken over every row, whatever the search filter, so IDs 1, 2, 5 give id 5
            ' and a new row with ID 6.
            id = dt.Compute("Max(ID)", "")
        End If
        Dim dr As DataRow = dt.NewRow
        dr.Item(0) = id + 1
        dr.Item(1) = txtname.Text
        dt.Rows.Add(dr)
        ' The search filter is cleared, so the new row is shown and is the last grid row.
        dt.DefaultView.RowFilter = Nothing
        txtsearch.Text = ""
        DataGridView1.DataSource = dt
        ' The grid's last row is made current before sorting. The new row has the largest ID, so
        ' sorting ascending by column 0 keeps it at the bottom and selected.
        DataGridView1.CurrentCell = DataGridView1(0, DataGridView1.RowCount - 1)
        DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        txtname.Text = ""
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If DataGridView1.Rows.Count < 1 Then Exit Sub
        ' The row position is read before either branch, so both Edit and Save reselect the same
        ' grid row at the end.
        Dim rowindex As Integer = DataGridView1.CurrentCell.RowIndex
        ' The button caption is the mode flag. Trim strips the leading spaces that pad the caption
        ' beside its image, so both "       Edit" and "      Save" compare cleanly.
        If Trim(btnedit.Text) = "Edit" Then
            ' editedId holds the edited row's ID between the Edit and Save clicks. Add, delete,
            ' search, clear and load stay disabled until Save, so that row cannot be removed or
            ' renumbered in between.
            editedId = DataGridView1.CurrentRow.Cells(0).Value
            txtname.Text = DataGridView1.CurrentRow.Cells(1).Value
            btnedit.Text = "      Save"
            btnedit.Image = My.Resources.ok16
            btnadd.Enabled = False
            btndelete.Enabled = False
            btnsearch.Enabled = False
            btnclear.Enabled = False
            btnload.Enabled = False
            ' While editing, Enter triggers Save instead of Add. The Save branch gives Enter back
            ' to btnadd.
            Me.AcceptButton = btnedit
        Else
            If txtname.Text = "" Then
                MessageBox.Show("Please enter name.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            Dim foundRows() As Data.DataRow
            Dim foundnowRows() As Data.DataRow

            foundRows = dt.Select(" Name='" & txtname.Text.Replace("'", "''") & "'")
            ' The row being edited is found again by its saved ID, not by grid position, because
            ' the grid may be sorted differently from the table.
            foundnowRows = dt.Select("ID='" & editedId & "'")
            If foundRows.Length > 0 Then
                ' A name match is only an error when it belongs to another row. Saving "Bob"
                ' unchanged, or as "bob", matches the edited row's own ID and goes through. Names
                ' are kept unique, so at most one row matches.
                If foundnowRows(0)(0) <> foundRows(0)(0) Then
                    MessageBox.Show("Name is duplicate.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
            ' Surrounding spaces are trimmed only here on Save; Add stores the text exactly as
            ' typed.
            foundnowRows(0)(1) = Trim(txtname.Text)
            btnedit.Text = "       Edit"
            btnedit.Image = My.Resources.edit3
            btnadd.Enabled = True
            btndelete.Enabled = True
            btnsearch.Enabled = True
            btnclear.Enabled = True
            btnload.Enabled = True
            Me.AcceptButton = btnadd
            txtname.Text = ""
        End If
        ' The grid selection goes back to the Name cell of the row that was edited.
        DataGridView1.CurrentCell = DataGridView1.Item(1, rowindex)
        DataGridView1.Rows(rowindex).Selected = True
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If DataGridView1.Rows.Count < 1 Then Exit Sub
        ' The dialog's default button is No, so pressing Enter does not delete.
        Dim result As DialogResult = MessageBox.Show("Delete selected name? (" & DataGridView1.CurrentRow.Cells(1).Value & ")", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If result = DialogResult.Yes Then
            Dim foundnowRows() As Data.DataRow
            ' The table row is located through the ID in the grid's current row, because grid
            ' order and table order can differ.
            foundnowRows = dt.Select("ID='" & DataGridView1.CurrentRow.Cells(0).Value & "'")
            dt.Rows.Remove(foundnowRows(0))
            ' IDs are renumbered by position in dt.Rows, not by grid order. Deleting ID 2 from
            ' rows 1, 2, 3, 4 leaves 1, 2, 3, so the next Add still gets Max + 1.
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i)(0) = i + 1
            Next
            ' Re-sorting makes the grid show the new numbering in order.
            DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        End If
    End Sub

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Dim s As String = ""
        Dim search As String = ""
        If txtsearch.Text <> "" Then
            s = txtsearch.Text
            ' Apostrophes are removed rather than doubled, so a search for O'Neil looks for ONeil.
            s = s.Replace("'", "")
            ' A Like pattern with % on both sides matches the text anywhere in the name. An empty
            ' search box leaves the filter as "", which shows every row.
            search = "Name Like '%" & s & "%'"
        End If
        dt.DefaultView.RowFilter = search
        DataGridView1.DataSource = dt
        ' The filter stays in place even when nothing matches; searching with an empty box lifts
        ' it.
        If DataGridView1.Rows.Count = 0 Then MessageBox.Show("No results found.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub frmmain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The filter is cleared so that the grid lists every row before it is written.
        dt.DefaultView.RowFilter = Nothing

        Try
            Dim writer As System.IO.StreamWriter = New System.IO.StreamWriter(Application.StartupPath & "\Names.txt")
            Dim sbd As New System.Text.StringBuilder
            sbd.Append("Names:")
            writer.WriteLine(sbd.ToString())
            Dim x As Integer = 0
            ' The header line "Names:" comes first, then one line per grid row in display order,
            ' the order that the next load numbers them in.
            For Each row As DataGridViewRow In DataGridView1.Rows
                sbd = New System.Text.StringBuilder
                x = 0
                For Each cell As DataGridViewCell In row.Cells
                    ' Only the second cell (Name) is written. IDs are not stored; the next load
                    ' numbers rows again from 1 by file position.
                    If x = 1 Then
                        sbd.Append(cell.Value)
                    End If
                    x += 1
                Next
                writer.WriteLine(sbd.ToString())
            Next
            x = 0
            writer.Close()
            writer.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmmain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Default files are created first, so the later readers and the settings parsers find
            ' the lines they expect.
            If IO.File.Exists(Application.StartupPath & "\Names.txt") = False Then
                Dim writer = New IO.StreamWriter(Application.StartupPath & "\Names.txt")
                writer.WriteLine("Names:")
                writer.Close()
                writer.Dispose()
            End If
            If IO.File.Exists(Application.StartupPath & "\Settings.txt") = False Then
                Dim writer = New IO.StreamWriter(Application.StartupPath & "\Settings.txt")
                writer.WriteLine("item;settings")
                ' The seven comma-separated fields on the general line are read by position:
                ' picture file, font name, style code, font size, colour value for Color.FromArgb,
                ' width x height, window state.
                writer.WriteLine("general;sample.jpg,Tahoma,3,24,-65408,576x361,0")
                ' The Winner line holds the x,y point on which the winner label is centred.
                writer.WriteLine("Winner;290,150")
                writer.Close()
                writer.Dispose()
            End If
            Me.AcceptButton = btnadd
            Dim reader As System.IO.StreamReader = New _
            System.IO.StreamReader(Application.StartupPath & "\Names.txt")
            Dim strH As String
            Dim strHarr() As String
            ' The first line is the "Names:" header and is not treated as a name.
            strH = reader.ReadLine
            ' Split, unlike String.Split, takes the Nothing of an empty file.
            strHarr = Split(strH, ",")
            ' Columns are added only here. btnload_Click clears rows but keeps these columns.
            dt.Columns.Add(New System.Data.DataColumn("ID", GetType(System.Int32)))
            dt.Columns.Add(New System.Data.DataColumn("Name", GetType(System.String)))
            Dim i As Integer = 1
            While True
                strH = reader.ReadLine()
                ' ReadLine returns Nothing at end of file, which VB's = treats as equal to
                ' String.Empty, so reading stops there. It also stops at the first blank line, and
                ' any names after it are not loaded.
                If Not strH = String.Empty Then
                    Dim dr As DataRow = dt.NewRow()
                    ' IDs are numbered from 1 in file order.
                    dr.Item(0) = i
                    dr.Item(1) = strH
                    dt.Rows.Add(dr)
                    i += 1
                Else
                    Exit While
                End If
            End While
            reader.Close()
            reader.Dispose()

            DataGridView1.DataSource = dt
            DataGridView1.RowHeadersVisible = False
            DataGridView1.Columns(0).HeaderText = "#"
            DataGridView1.Columns(1).HeaderText = "Name"
            DataGridView1.Columns(0).Width = 43
            DataGridView1.Columns(1).Width = 200
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnghoreh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnghoreh.Click
        ' An open settings preview is closed before the winner form is shown.
        frmsettings.Close()
        ' A draw needs at least two names.
        If dt.Rows.Count < 2 Then
            MessageBox.Show("Please add names.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        dts.Clear()
        ' Clear drops the rows and Reset drops the columns, so the header line of Settings.txt can
        ' define the columns again.
        dts.Reset()
        Try
            Dim reader As System.IO.StreamReader = New _
            System.IO.StreamReader(Application.StartupPath & "\Settings.txt")
            Dim strH As String
            Dim strHarr() As String
            strH = reader.ReadLine
            ' The header "item;settings" gives two columns. Each later line is split on ';' into
            ' as many fields, and a line with more fields than the header fails on ItemArray.
            strHarr = strH.Split(";")
            For Each s As String In strHarr
                dts.Columns.Add(New System.Data.DataColumn())
            Next

            Dim dr As DataRow
            While True
                strH = reader.ReadLine
                If Not strH = String.Empty Then
                    dr = dts.NewRow
                    ' Rows are taken by position, so the general line must come first and the
                    ' Winner line second, whatever their item names.
                    dr.ItemArray = strH.Split(";")
                    dts.Rows.Add(dr)
                Else
                    Exit While
                End If
            End While
            reader.Close()
            reader.Dispose()

            ' String.Join with a start index and a count of 1 picks out a single field. For
            ' "sample.jpg,Tahoma,3,24,-65408,576x361,0", index 1 gives "Tahoma" and index 5 gives
            ' "576x361".
            pic = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 0, 1)
            Dim fontName As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 1, 1)
            Dim styleCode As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 2, 1)
            Dim fs As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 3, 1)
            Dim fc As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 4, 1)
            Dim size As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 5, 1)
            Dim max As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 6, 1)
            ' "576x361" split on x gives "576" and "361", which VB converts to width 576 and
            ' height 361.
            Dim width As Integer = String.Join(",", size.Split("x"), 0, 1)
            Dim height As Integer = String.Join(",", size.Split("x"), 1, 1)
            frmwinner.Height = height
            frmwinner.Width = width
            ' The string is converted to the WindowState enum by its numeric value.
            frmwinner.WindowState = max
            Dim lblPosition As String = dts.Rows(1)(1)
            Dim x As Integer = String.Join(",", lblPosition.Split(","), 0, 1)
            Dim y As Integer = String.Join(",", lblPosition.Split(","), 1, 1)
            frmwinner.Label1.ForeColor = Color.FromArgb(fc)
            ' Style codes 0, 1 and 2 give regular, bold and italic; any other value gives bold
            ' italic.
            If styleCode = "0" Then
                frmwinner.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Regular)
            ElseIf styleCode = "1" Then
                frmwinner.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Bold)
            ElseIf styleCode = "2" Then
                frmwinner.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Italic)
            Else
                frmwinner.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Bold Or FontStyle.Italic)
            End If
            ' An empty or missing picture leaves the form with no background instead of failing in
            ' Image.FromFile.
            If pic = "" Or IO.File.Exists(Application.StartupPath & "\background\" & pic) = False Then
                frmwinner.BackgroundImage = Nothing
            Else
                ' Backslashes in the built path are replaced with the platform's directory
                ' separator.
                frmwinner.BackgroundImage = System.Drawing.Image.FromFile((Application.StartupPath & "\background\" & pic).Replace("\", IO.Path.DirectorySeparatorChar))
                frmwinner.BackgroundImageLayout = ImageLayout.Stretch
            End If
            ' The form is shown with a waiting title before the draw, and the title changes once
            ' the name is set.
            frmwinner.Text = "Please Wait"
            frmwinner.Show()
            Me.Hide()

            Dim namesList As New List(Of String)
            ' The Name column is copied into a list so that shuffling does not reorder the table's
            ' rows.
            For i2 As Integer = 0 To dt.Rows.Count - 1
                namesList.Add(dt.Rows(i2)(1))
            Next
            Dim rng As New Random
            ' Each position i2 swaps with a random index from i2 to Count - 1. With three names,
            ' position 0 swaps with index 0, 1 or 2, then position 1 with index 1 or 2.
            For i2 As Integer = 0 To namesList.Count - 1
                Dim temp = namesList(i2)
                Dim randomIndex = rng.Next(namesList.Count - i2) + i2
                namesList(i2) = namesList(randomIndex)
                namesList(randomIndex) = temp
            Next
            ' After the shuffle, one entry is drawn at a random index from 0 to Count - 1.
            Dim winner As String = namesList(rng.Next(namesList.Count))
            frmwinner.Text = "Winners"
            frmwinner.Label1.Text = winner
            ' Label1 is centred on the configured point using its size after the text is set. With
            ' x 290 and a label 100 wide, cx is 240.
            Dim cx As Integer = x - (frmwinner.Label1.Width / 2)
            Dim cy As Integer = y - (frmwinner.Label1.Height / 2)
            frmwinner.Label1.Location = New Point(cx, cy)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettings.Click
        ' Parses Settings.txt the same way as btnghoreh_Click, for frmsettings. There is no Try
        ' here, so a parse error escapes this handler.
        dts.Clear()
        dts.Reset()
        Dim reader As System.IO.StreamReader = New _
        System.IO.StreamReader(Application.StartupPath & "\Settings.txt")
        Dim strH As String
        Dim strHarr() As String
        strH = reader.ReadLine
        strHarr = strH.Split(";")
        For Each s As String In strHarr
            dts.Columns.Add(New System.Data.DataColumn())
        Next

        Dim dr As DataRow
        While True
            strH = reader.ReadLine
            If Not strH = String.Empty Then
                dr = dts.NewRow
                dr.ItemArray = strH.Split(";")
                dts.Rows.Add(dr)
            Else
                Exit While
            End If
        End While
        reader.Close()
        reader.Dispose()

        pic = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 0, 1)
        Dim fontName As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 1, 1)
        Dim styleCode As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 2, 1)
        Dim fs As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 3, 1)
        Dim fc As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 4, 1)
        Dim size As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 5, 1)
        Dim max As String = String.Join(",", dts.Rows(0)(1).ToString.Split(","), 6, 1)
        Dim width As Integer = String.Join(",", size.Split("x"), 0, 1)
        Dim height As Integer = String.Join(",", size.Split("x"), 1, 1)
        frmsettings.Height = height
        frmsettings.Width = width
        frmsettings.WindowState = max
        Dim lblPosition As String = dts.Rows(1)(1)
        Dim x As Integer = String.Join(",", lblPosition.Split(","), 0, 1)
        Dim y As Integer = String.Join(",", lblPosition.Split(","), 1, 1)
        frmsettings.Label1.ForeColor = Color.FromArgb(fc)
        If styleCode = "0" Then
            frmsettings.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Regular)
        ElseIf styleCode = "1" Then
            frmsettings.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Bold)
        ElseIf styleCode = "2" Then
            frmsettings.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Italic)
        Else
            frmsettings.Label1.Font = New Font(fontName, CDec(fs), FontStyle.Bold Or FontStyle.Italic)
        End If
        If pic = "" Or IO.File.Exists(Application.StartupPath & "\background\" & pic) = False Then
            frmsettings.BackgroundImage = Nothing
        Else
            frmsettings.BackgroundImage = System.Drawing.Image.FromFile((Application.StartupPath & "\background\" & pic).Replace("\", IO.Path.DirectorySeparatorChar))
            frmsettings.BackgroundImageLayout = ImageLayout.Stretch
        End If
        Me.Hide()
        frmsettings.Show()
        ' The label is centred only after the form is shown, with the same arithmetic as the
        ' winner form.
        Dim cx As Integer = x - (frmsettings.Label1.Width / 2)
        Dim cy As Integer = y - (frmsettings.Label1.Height / 2)
        frmsettings.Label1.Location = New Point(cx, cy)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' With no rows there is nothing to save, so Names.txt and the backups stay as they are.
        If dt.Rows.Count = 0 Then Exit Sub
        If IO.Directory.Exists(Application.StartupPath & "\backup\") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\backup\")
        End If
        Try
            ' Names.txt is rewritten first, so the backup copy holds the whole list. The search filter
            ' is lifted while the grid rows are written, as on close, and put back after.
            Dim filter As String = dt.DefaultView.RowFilter
            dt.DefaultView.RowFilter = Nothing
            Dim writer As System.IO.StreamWriter = New System.IO.StreamWriter(Application.StartupPath & "\Names.txt")
            Dim sbd As New System.Text.StringBuilder
            sbd.Append("Names:")
            writer.WriteLine(sbd.ToString())
            Dim x As Integer = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                sbd = New System.Text.StringBuilder
                x = 0
                For Each cell As DataGridViewCell In row.Cells
                    If x = 1 Then
                        sbd.Append(cell.Value)
                    End If
                    x += 1
                Next
                writer.WriteLine(sbd.ToString())
            Next
            ' The user's search filter is put back once every row has been written.
            dt.DefaultView.RowFilter = filter
            x = 0
            writer.Close()
            writer.Dispose()
            Dim SaveFileDialog1 As New SaveFileDialog()
            ' The suggested file name carries a timestamp to the second, in yyyy-MM-dd-HH-mm-ss
            ' form.
            SaveFileDialog1.FileName = "Data" & DateTime.Now.ToString("yyyy-MM-dd-HH-mm-ss") & ".txt"
            SaveFileDialog1.Title = "Select path"
            SaveFileDialog1.InitialDirectory = Application.StartupPath & "\backup\"
            SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True

            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                ' The Names.txt just written is copied to the chosen path and replaces any file
                ' already there.
                FileCopy(Application.StartupPath & "\Names.txt", SaveFileDialog1.FileName)
                MessageBox.Show("File saved.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnload.Click
        If IO.Directory.Exists(Application.StartupPath & "\backup\") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\backup\")
        End If
        Try
            ' No is the default button, because loading replaces the whole list.
            Dim result As DialogResult = MessageBox.Show("Current data will be deleted!Do you want to continue?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                Dim OpenFileDialog1 As New OpenFileDialog()
                OpenFileDialog1.Title = "Select path"
                OpenFileDialog1.InitialDirectory = Application.StartupPath & "\backup\"
                OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
                OpenFileDialog1.FilterIndex = 2
                OpenFileDialog1.RestoreDirectory = True

                If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    ' The chosen file overwrites Names.txt before it is parsed, so it becomes the
                    ' current list file even if reading then fails.
                    FileCopy(OpenFileDialog1.FileName, Application.StartupPath & "\Names.txt")

                    ' Clear removes the rows but keeps the ID and Name columns added on load, so
                    ' new rows still fit.
                    dt.Clear()

                    Dim reader As System.IO.StreamReader = New _
                    System.IO.StreamReader(Application.StartupPath & "\Names.txt")
                    Dim strH As String
                    Dim strHarr() As String
                    strH = reader.ReadLine
                    strHarr = Split(strH, ",")
                    Dim i As Integer = 1
                    While True
                        strH = reader.ReadLine()
                        ' The same stopping rule as on load applies: end of file or the first
                        ' blank line.
                        If Not strH = String.Empty Then
                            Dim dr As DataRow = dt.NewRow()
                            dr.Item(0) = i
                            dr.Item(1) = strH
                            dt.Rows.Add(dr)
                            i += 1
                        Else
                            Exit While
                        End If
                    End While
                    reader.Close()
                    reader.Dispose()

                    DataGridView1.DataSource = dt
                    DataGridView1.RowHeadersVisible = False
                    DataGridView1.Columns(0).HeaderText = "#"
                    DataGridView1.Columns(1).HeaderText = "Name"
                    DataGridView1.Columns(0).Width = 43
                    DataGridView1.Columns(1).Width = 200
                    ' Sorting by ID shows the reloaded rows in file order.
                    DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                    MessageBox.Show("File loaded.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        ' Character code 39 is the apostrophe. The Select filters built from this text double
        ' it, and typing one is still blocked.
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click
        Dim result As DialogResult = MessageBox.Show("Current data will be deleted!Do you want to continue?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If result = Windows.Forms.DialogResult.Yes Then
            ' Only the rows go; Names.txt is not touched until the form closes or Save runs.
            ' Closing then writes just the header line, and the next Add starts again at ID 1.
            dt.Clear()
        End If
    End Sub
End Class
