Imports Xunit

' One test a job of Draw and the settings window, then the rules those jobs rest on.
Public Class StyleTests
    Private Shared Function Centre(label As Label) As Point
        ' Integer division rounds down, so a label at Left 100 with Width 51 has its centre X at
        ' 100 + 25 = 125.
        Return New Point(label.Left + label.Width \ 2, label.Top + label.Height \ 2)
    End Function

    ''' <summary>
    ''' Each axis may differ by one, which is the rounding that halving an odd width or height
    ''' brings.
    ''' </summary>
    Private Shared Sub AssertNear(expected As Point, actual As Point)
        Assert.InRange(actual.X, expected.X - 1, expected.X + 1)
        Assert.InRange(actual.Y, expected.Y - 1, expected.Y + 1)
    End Sub

    ' Writes Settings.txt and a background image in background/ named in it.
    Private Shared Sub WriteSettings(style As Integer)
        IO.Directory.CreateDirectory(FilePath("background"))
        Using image As New Bitmap(8, 8)
            image.Save(FilePath("background/back.png"), Imaging.ImageFormat.Png)
        End Using
        ' The style code goes in the third comma field. The Winner line's two numbers are where
        ' the label's centre lands, as the Draw test checks.
        IO.File.WriteAllLines(FilePath("Settings.txt"), {"item;settings", $"general;back.png,DejaVu Sans,{style},20,-16776961,600x400,0", "Winner;300,120"})
    End Sub

    <Fact>
    Public Sub DrawShowsOneNameOnTheStyledWinnerWindow()
        WriteSettings(1)
        Run({"Ann", "Ben"}, Sub()
                                ' Draw hides the main window and shows the winner window, which
                                ' carries one of the names and every general setting.
                                Main.btnghoreh.PerformClick()
                                Assert.False(Main.Visible)
                                Assert.True(Winner.Visible)
                                Assert.Equal("Winners", Winner.Text)
                                Assert.Contains(Winner.Label1.Text, {"Ann", "Ben"})
                                Assert.Equal(New Size(600, 400), Winner.Size)
                                Assert.NotNull(Winner.BackgroundImage)
                                Assert.Equal(20, Winner.Label1.Font.Size)
                                ' ToArgb compares the colour as the single integer stored in the
                                ' fifth field.
                                Assert.Equal(-16776961, Winner.Label1.ForeColor.ToArgb())
                                AssertNear(New Point(300, 120), Centre(Winner.Label1))
                                Winner.Close()
                                ' frmwinner's FormClosed handler shows the main window again.
                                Assert.True(Main.Visible)
                            End Sub)
    End Sub

    <Fact>
    Public Sub DrawNeedsTwoNamesAndTakesThemAllWhateverTheSearch()
        WriteSettings(3)
        Dim drawn As New HashSet(Of String)
        Run({"Ann"}, Sub()
                         ' With one name, Draw refuses with a message, and the main window stays
                         ' shown.
                         Main.btnghoreh.PerformClick()
                         Assert.Equal({"Please add names."}, Messages)
                         Assert.True(Main.Visible)
                         Main.txtname.Text = "Ben"
                         Main.btnadd.PerformClick()
                         Main.txtsearch.Text = "Ann"
                         Main.btnsearch.PerformClick()
                         ' Each draw's name goes into a set. After 40 draws both names must have
                         ' come up, so the search that shows only Ann does not limit Draw.
                         For i As Integer = 1 To 40
                             Main.btnghoreh.PerformClick()
                             drawn.Add(Winner.Label1.Text)
                             Winner.Close()
                         Next
                     End Sub)
        Assert.Equal({"Ann", "Ben"}, drawn.OrderBy(Function(n) n))
    End Sub

    ''' <summary>
    ''' Style codes 0 to 3 give regular, bold, italic and bold italic, the four cases below.
    ''' </summary>
    <Theory>
    <InlineData(0, FontStyle.Regular)>
    <InlineData(1, FontStyle.Bold)>
    <InlineData(2, FontStyle.Italic)>
    <InlineData(3, FontStyle.Bold Or FontStyle.Italic)>
    Public Sub TheStyleCodeSetsTheFontStyle(code As Integer, style As FontStyle)
        WriteSettings(code)
        Run({"Ann", "Ben"}, Sub()
                                Main.btnghoreh.PerformClick()
                                Assert.Equal(style, Winner.Label1.Font.Style)
                                Winner.Close()
                            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsOpensWithSettingsTxtApplied()
        WriteSettings(2)
        Run({}, Sub()
                    ' The settings window opens in place of the main window and applies the same
                    ' Settings.txt fields as Draw.
                    Main.btnsettings.PerformClick()
                    Assert.False(Main.Visible)
                    Assert.True(Settings.Visible)
                    Assert.Equal(New Size(600, 400), Settings.Size)
                    Assert.NotNull(Settings.BackgroundImage)
                    Assert.Equal(FontStyle.Italic, Settings.Label1.Font.Style)
                    Assert.Equal(-16776961, Settings.Label1.ForeColor.ToArgb())
                    ' The label's centre, not its corner, lands on the Winner line's point.
                    AssertNear(New Point(300, 120), Centre(Settings.Label1))
                    Settings.Close()
                    Assert.True(Main.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub ImageShowsThePictureAndCopiesItIntoBackground()
        WriteSettings(0)
        Dim outside As String = FilePath("outside.png")
        Using image As New Bitmap(8, 8)
            image.Save(outside, Imaging.ImageFormat.Png)
        End Using
        ' The copy is deleted first, so the byte check after Run proves this run made it.
        IO.File.Delete(FilePath("background/outside.png"))
        Run({}, Sub()
                    Main.btnsettings.PerformClick()
                    ' Clearing the image first means the NotNull check proves the pick loaded one.
                    Settings.BackgroundImage = Nothing
                    ReplyFile(outside)
                    Settings.btnbackground.PerformClick()
                    Assert.NotNull(Settings.BackgroundImage)
                    ' A file outside background is copied into it, and pic keeps only the file
                    ' name.
                    Assert.Equal("outside.png", Module1.pic)
                    ' A file already in background is taken as it is, with no copy over itself and
                    ' no message, as the empty Messages check at the end shows.
                    ReplyFile(FilePath("background/back.png"))
                    Settings.btnbackground.PerformClick()
                    Assert.Equal("back.png", Module1.pic)
                    Settings.Close()
                End Sub)
        Assert.Equal(IO.File.ReadAllBytes(outside), IO.File.ReadAllBytes(FilePath("background/outside.png")))
        Assert.NotEmpty(IO.File.ReadAllBytes(FilePath("background/back.png")))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub FontChangesTheLabelAndKeepsItsCentre()
        WriteSettings(0)
        Run({}, Sub()
                    Main.btnsettings.PerformClick()
                    Dim before As Point = Centre(Settings.Label1)
                    Replies.Enqueue(Sub(f)
                                        ' The size list is the ListBox whose current text is a
                                        ' number. Choosing 36 and pressing OK sets the new size.
                                        Dim sizes As ListBox = f.Controls.OfType(Of ListBox).First(Function(l) IsNumeric(l.Text))
                                        sizes.SelectedItem = "36"
                                        Press(f, "OK")
                                    End Sub)
                    Settings.btnfont.PerformClick()
                    Assert.Equal(36, Settings.Label1.Font.Size)
                    ' The label grows, but it is moved so that its centre stays within one pixel
                    ' of where it was.
                    AssertNear(before, Centre(Settings.Label1))
                    Settings.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ColorChangesTheLabelColour()
        WriteSettings(0)
        Run({}, Sub()
                    Main.btnsettings.PerformClick()
                    Replies.Enqueue(Sub(f)
                                        ' This picks the first swatch in the dialog's
                                        ' BaseColorControl. A press inside it, then a click,
                                        ' selects it before OK.
                                        Dim swatch As Control = f.Controls.Cast(Of Control).Single(Function(c) c.GetType().Name = "BaseColorControl").Controls(0)
                                        Raise(swatch, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                                        Raise(swatch, "OnClick", EventArgs.Empty)
                                        Press(f, "OK")
                                    End Sub)
                    Settings.btncolor.PerformClick()
                    ' Only a change is checked, so the test holds whichever swatch colour was
                    ' picked.
                    Assert.NotEqual(-16776961, Settings.Label1.ForeColor.ToArgb())
                    Settings.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub TheLabelFollowsALeftButtonDrag()
        WriteSettings(0)
        Run({}, Sub()
                    Main.btnsettings.PerformClick()
                    Dim label As Label = Settings.Label1
                    Dim start As Point = label.Location
                    ' A move with no button records the grab point (5,5). The test expects a drag,
                    ' so that point lies outside the label's resize edges.
                    Raise(label, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                    Raise(label, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 25, 15, 0))
                    ' The left-button move to (25,15) shifts the label by 25 − 5 = 20 and 15 − 5 =
                    ' 10.
                    Assert.Equal(New Point(start.X + 20, start.Y + 10), label.Location)
                    Settings.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheSettingsThatTheNextDrawUses()
        WriteSettings(0)
        Run({"Ann", "Ben"}, Sub()
                                Main.btnsettings.PerformClick()
                                Settings.Size = New Size(640, 420)
                                ' The label's location is set directly, and its centre is taken
                                ' before saving.
                                Settings.Label1.Location = New Point(100, 50)
                                Dim middle As Point = Centre(Settings.Label1)
                                Settings.btnsavesettings.PerformClick()
                                Assert.Equal({"Settings saved."}, Messages)
                                Dim lines As String() = IO.File.ReadAllLines(FilePath("Settings.txt"))
                                ' The window size is saved as width x height in the sixth field,
                                ' and the font name is whatever the label carries.
                                Assert.Equal($"general;back.png,{Settings.Label1.Font.Name},0,20,-16776961,640x420,0", lines(1))
                                ' Splitting on both separators gives "Winner", then x, then y.
                                Dim saved As String() = lines(2).Split(";"c, ","c)
                                ' The Winner line stores the label's centre, not its location.
                                AssertNear(middle, New Point(saved(1), saved(2)))
                                Settings.Close()
                                Main.btnghoreh.PerformClick()
                                ' The next Draw reads what was just saved, for both the window
                                ' size and the label centre.
                                Assert.Equal(New Size(640, 420), Winner.Size)
                                AssertNear(middle, Centre(Winner.Label1))
                                Winner.Close()
                            End Sub)
    End Sub

    <Fact>
    Public Sub ResetWritesTheDefaultsThatSettingsAndDrawStillRead()
        WriteSettings(0)
        Run({"Ann", "Ben"}, Sub()
                                Main.btnsettings.PerformClick()
                                Reply("Yes")
                                ' Reset asks first, so its Yes is queued. It then rewrites all
                                ' three lines of Settings.txt with their defaults.
                                Settings.btnreset.PerformClick()
                                Assert.Equal({"item;settings", "general;sample.jpg,Tahoma,3,24,-65408,576x361,0", "Winner;215,150"}, IO.File.ReadAllLines(FilePath("Settings.txt")))
                                Assert.Equal(-65408, Settings.Label1.ForeColor.ToArgb())
                                ' Reset places the label's location at the Winner line's numbers.
                                Assert.Equal(New Point(215, 150), Settings.Label1.Location)
                                Settings.Close()
                                Main.btnsettings.PerformClick()
                                ' Reopening the window reads the default size back from the file
                                ' that Reset wrote.
                                Assert.Equal(New Size(576, 361), Settings.Size)
                                Settings.Close()
                                Main.btnghoreh.PerformClick()
                                ' Draw still opens the winner window with the default settings.
                                Assert.True(Winner.Visible)
                                Winner.Close()
                            End Sub)
        Assert.Equal({"Reset all settings?"}, Messages)
    End Sub
End Class
