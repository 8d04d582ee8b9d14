''' <summary>
''' A settings form where the user picks the label's colour, font, position and a stretched
''' background image, and saves them to Settings.txt in the startup folder. The file has a header
''' line, a "general" line of comma-separated values and a "Winner" line with the label's centre
''' point. Module1.pic carries the background file name between picking, saving and resetting. The
''' fields w and h keep the last size seen while the form was not maximised. Reset writes default
''' values, parses the file back through dts and applies them, then re-runs the Load setup.
''' </summary>
Public Class frmsettings
    ''' <summary>
    ''' Stays 0 until a save happens while the form is not maximised, so a first save while
    ''' maximised writes "0x0".
    ''' </summary>
    Dim w As Integer
    Dim h As Integer
    Private Sub frmsettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmmain.Show()
    End Sub
    Private Sub frmsettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MinimumSize = New Size(576, 361)
        ' ResizeRedraw repaints the whole form on resize, which the stretched background needs,
        ' and double buffering keeps those repaints from flickering.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
        Me.UpdateStyles()
    End Sub
    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btncolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncolor.Click
        Dim colord As New ColorDialog
        If colord.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Label1.ForeColor = colord.Color
        End If
    End Sub
    Private Sub btnfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont.Click
        ' The label's centre is captured before the font changes, so the label can be re-centred
        ' on it afterwards. Integer conversion rounds half to even: X 100 and Width 51 give 125.5,
        ' stored as 126.
        Dim startX As Integer = Label1.Location.X + Label1.Width / 2 'label center point X axis
        Dim startY As Integer = Label1.Location.Y + Label1.Height / 2 'label center point Y axis
        Dim fntdialog As New FontDialog
        fntdialog.Font = Label1.Font
        fntdialog.ShowColor = True
        fntdialog.ShowEffects = False
        fntdialog.ShowDialog()
        Label1.Font = fntdialog.Font
        ' Re-centres on the old point using the new size: centre 126 and new width 80 give X 86.
        Dim X As Integer = startX - Label1.Width / 2
        Dim Y As Integer = startY - Label1.Height / 2
        Label1.Location = New Point(X, Y)
    End Sub
    Private Sub btnbackground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbackground.Click
        Dim folder As String
        If Not IO.Directory.Exists(Application.StartupPath & "\background\") Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\background\")
        End If
        Dim openDial As New OpenFileDialog
        openDial.Title = "Select image"
        openDial.InitialDirectory = Application.StartupPath & "\background\"
        openDial.Filter = "Image Files (*.bmp, *.jpg, *.gif *.png)|*.bmp;*.jpg;*.gif;*.png"
        openDial.RestoreDirectory = True
        Try
            If openDial.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Cutting the bare file name out of the full path leaves the folder with its
                ' trailing separator, e.g. "C:\imgs\a.png" becomes "C:\imgs\".
                folder = openDial.FileName.Replace(openDial.SafeFileName, "")
                Module1.pic = My.Computer.FileSystem.GetName(openDial.FileName)
                ' The old image is released first, as its file may be the one copied over below.
                Dim oldImage As Image = Me.BackgroundImage
                Me.BackgroundImage = Nothing
                If oldImage IsNot Nothing Then oldImage.Dispose()
                ' An image already in the background folder is used in place; any other image is
                ' copied there first. Settings store only the file name, and reset looks it up in
                ' that folder.
                If (Application.StartupPath & "\background\").Replace("\", IO.Path.DirectorySeparatorChar) = folder.Replace("\", IO.Path.DirectorySeparatorChar) Then
                    Me.BackgroundImage = Image.FromFile(openDial.FileName.Replace("\", IO.Path.DirectorySeparatorChar))
                Else
                    FileCopy(openDial.FileName, Application.StartupPath & "\background\" & Module1.pic)
                    ' The form shows the image from where it was picked, not from the copy.
                    Me.BackgroundImage = Image.FromFile(openDial.FileName.Replace("\", IO.Path.DirectorySeparatorChar))
                End If


                Me.BackgroundImageLayout = ImageLayout.Stretch


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub btnsavesettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsavesettings.Click
        If Me.WindowState <> FormWindowState.Maximized Then
            w = Me.Width
            h = Me.Height
        End If
        ' Saves the label's centre, computed from its preferred size rather than its current size.
        Dim X As Integer = Label1.PreferredWidth / 2 + Label1.Location.X
        Dim Y As Integer = Label1.PreferredHeight / 2 + Label1.Location.Y

        Try
            Dim sw As New IO.StreamWriter(Application.StartupPath & "\Settings.txt")
            sw.WriteLine("item;settings")
            ' Field order is picture, font name, style, size, colour as an ARGB integer, WxH and
            ' window state. Reset reads them back by position, so the order must not change. CInt
            ' rounds the size half to even, so 10.5 is written as 10.
            sw.WriteLine("general;" & Module1.pic & "," & Label1.Font.Name & "," & Label1.Font.Style & "," & CInt(Label1.Font.Size) & "," & Label1.ForeColor.ToArgb.ToString & "," & w & "x" & h & "," & Me.WindowState)
            sw.WriteLine("Winner;" & X & "," & Y)
            sw.Close()
            sw.Dispose()
            MessageBox.Show("Settings saved.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        ' Mouse moves over the label are passed to cmove.ResizeOBJ along with this form and the
        ' value 10.
        Call cmove.ResizeOBJ(sender, e, Me, 10)
    End Sub
    Private Sub btnreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnreset.Click
        Select Case MessageBox.Show("Reset all settings?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case Windows.Forms.DialogResult.Yes
                ' These defaults use the same layout as a saved file. They are then read back
                ' through the normal parser rather than applied directly.
                Dim sw As New IO.StreamWriter(Application.StartupPath & "\Settings.txt")
                sw.WriteLine("item;settings")
                sw.WriteLine("general;sample.jpg,Tahoma,3,24,-65408,576x361,0")
                sw.WriteLine("Winner;215,150")
                sw.Close()
                sw.Dispose()
                ' Clearing and resetting dts means its columns come only from the header line
                ' below.
                dts.Clear()
                dts.Reset()
                Dim countPart As String
                Dim s As String
                Dim dr As System.Data.DataRow
                Try
                    Dim sr As New IO.StreamReader(Application.StartupPath & "\Settings.txt")
                    s = sr.ReadLine
                    'carico le intestazioni
                    For Each countPart In s.Split(";")
                        dts.Columns.Add(New DataColumn())
                    Next
                    'carico il resto
                    While True
                        s = sr.ReadLine()
                        ' At end of file ReadLine returns Nothing, which VB treats as equal to
                        ' String.Empty, so the loop stops either at the first blank line or at the
                        ' end of the file.
                        If s <> String.Empty Then
                            dr = dts.NewRow
                            dr.ItemArray = s.Split(";")
                            dts.Rows.Add(dr)
                        Else
                            Exit While
                        End If
                    End While
                    sr.Close()
                    sr.Dispose()
                    'verifico i valori
                    Dim general As String = dts.Rows(0)(1).ToString
                    'assegno le variabili con i valori letti dal file
                    'general
                    pic = String.Join(",", general.Split(","), 0, 1)
                    Dim FontNome As String = String.Join(",", general.Split(","), 1, 1)
                    Dim fonttipo As String = String.Join(",", general.Split(","), 2, 1)
                    Dim fontsize As String = String.Join(",", general.Split(","), 3, 1)
                    Dim scolor As String = String.Join(",", general.Split(","), 4, 1)
                    'Winner
                    Dim item As String = dts.Rows(1)(1)
                    ' The field text is converted implicitly to Integer, so a non-numeric value
                    ' throws and is reported by the Catch.
                    Dim X As Integer = String.Join(",", item.Split(","), 0, 1)
                    Dim Y As Integer = String.Join(",", item.Split(","), 1, 1)
                    'assegno valori
                    Me.Label1.Location = New Point(X, Y)
                    Me.Label1.ForeColor = Color.FromArgb(scolor)
                    'font
                    If fonttipo = "0" Then
                        Label1.Font = New Font(FontNome, CDec(fontsize), FontStyle.Regular)
                    ElseIf fonttipo = "1" Then
                        Label1.Font = New Font(FontNome, CDec(fontsize), FontStyle.Bold)
                    ElseIf fonttipo = "2" Then
                        Label1.Font = New Font(FontNome, CDec(fontsize), FontStyle.Italic)
                    Else
                        Label1.Font = New Font(FontNome, CDec(fontsize), FontStyle.Bold Or FontStyle.Italic)
                    End If
                    'background
                    If pic = "" Or Not IO.File.Exists(Application.StartupPath & "\background\" & Module1.pic) Then
                        Me.BackgroundImage = Nothing
                    Else
                        Me.BackgroundImage = Image.FromFile((Application.StartupPath & "\background\" & Module1.pic).Replace("\", IO.Path.DirectorySeparatorChar))
                        Me.BackgroundImageLayout = ImageLayout.Stretch
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End Try
                ' Re-applies the minimum size and paint styles. The saved size and window state
                ' are not applied here.
                Call frmsettings_Load(sender, e)
        End Select

    End Sub
End Class
