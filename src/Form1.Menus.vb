' Handles the main window's menu, toolbar and text-box events. One path counts sentence-ending
' characters in RichTextBox1 and calls subAnal until vetaint reaches that count. Other paths
' remove commas while keeping fonts, rescale both boxes on resize, reload dictionaries, and switch
' My.Settings.lang. richfocusint is set only by the two Enter handlers, and it picks the box that
' undo, redo, zmenafontu and zisteniefontu work on. Each of the eleven correction toggles writes
' its My.Settings flag, its menu check mark and the matching M1 field together, so the three stay
' in step.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Media
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Sub čend()
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' abet is reset whenever the text becomes shorter than it, so it never points past the
        ' end; abet 50 with the text cut to 30 characters becomes 0, not 30.
        If abet > RichTextBox1.TextLength Then
            abet = 0
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Earlier results in the label and in Form3's panel are cleared before the counters are
        ' zeroed, so a second click starts again from vetaint 0 rather than from where the last
        ' run stopped.
        eraselabel()
        Form3.FlowLayoutPanel1.Controls.Clear()
        čiarkaaddedsumaint = 0
        čiarkasuggestedsumaint = 0
        početviet = 0
        abet = 0
        vetaint = 0

        ' početviet counts every character of the text that appears in koniecvety; with three such
        ' characters it is 3 and subAnal is called until vetaint reaches 3. With none found,
        ' nothing is checked, but ToolStripButton7 is still enabled.
        For i As Integer = 0 To koniecvety.GetUpperBound(0)
            ' Select(Function(x) x) returns each item unchanged, so Count is just the number of
            ' matches. A character listed twice in koniecvety is counted twice.
            početviet = početviet + RichTextBox1.Text.Where(Function(r) r = koniecvety(i)).Select(Function(x) x).Count
        Next

        ' With exactly one sentence end, subAnal is called once without looking at vetaint; two or
        ' more go through the loop below.
        If početviet = 1 Then
            subAnal()
        ElseIf početviet > 1 Then
            ' Nothing in this loop but subAnal can move vetaint, so the loop ends only once that
            ' call raises vetaint to početviet.
            While vetaint < početviet
                subAnal()
            End While
        End If
        ' početviet and abet are zeroed after the run, so the next click recounts from scratch and
        ' the TextChanged check starts from 0.
        početviet = 0
        abet = 0
        ' The button is enabled after every run; its own handler turns it off again once the
        ' marked positions in RichTextBox2 are recolored.
        ToolStripButton7.Enabled = True
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form10.ShowDialog()
    End Sub

    ''' <summary>
    ''' richfocusint becomes 1 here and stays 1 until RichTextBox2 is entered, even while a toolbar
    ''' combo box has focus, so undo, redo and font changes keep going to this box.
    ''' </summary>
    Private Sub RichTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Enter
        richfocusint = 1
    End Sub
    Private Sub RichTextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox2.Enter
        richfocusint = 2
    End Sub
    ''' <summary>
    ''' Removes every comma from RichTextBox1 but keeps the font of every other character. Fonts are
    ''' first read one character at a time by selecting each, the plain text is rebuilt, and then
    ''' the fonts are put back by position.
    ''' </summary>
    Private Sub OdstrániťČiarkyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OdstrániťČiarkyToolStripMenuItem.Click
        Dim withoutcommas As String = String.Empty
        t3.Rtf = RichTextBox1.Rtf
        Dim fonts As New Dictionary(Of Integer, Font)
        Dim kept As Integer = 0
        ' Only non-comma characters get an entry in fonts, keyed 0, 1, 2… in the order they are
        ' kept. So the keys match positions in withoutcommas, and fonts(position) below always
        ' exists. boxindex is the character's place in the box, commas included.
        Dim boxindex As Integer = -1
        For Each znak As String In RichTextBox1.Text
            ' For "a,b", boxindex runs 0, 1, 2. fonts gets key 0 for the a at index 0 and key 1
            ' for the b at index 2, and withoutcommas becomes "ab".
            boxindex = boxindex + 1
            If znak <> "," Then
                ' Selecting each kept character in turn to read SelectionFont moves the box's
                ' caret and selection; they end on the last non-comma character.
                RichTextBox1.Select(boxindex, 1)
                fonts.Add(kept, RichTextBox1.SelectionFont)
                kept = kept + 1
                withoutcommas = withoutcommas + znak


            End If
        Next
        ' The box is emptied and refilled, then each character gets back the font recorded for it
        ' in fonts. (Mono drops the fonts of characters set between single appends.)
        RichTextBox1.ResetText()
        RichTextBox1.Text = withoutcommas
        Dim position As Integer = 0
        For Each c As String In withoutcommas
            RichTextBox1.Select(position, 1)
            ' The loop walks withoutcommas in the same order in which the keys were added. For
            ' "a,b", position 1 gets the font read at box index 2.
            RichTextBox1.SelectionFont = fonts(position)
            position = position + 1
        Next


    End Sub

    Private Sub slovníkyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slovníkyToolStripMenuItem.Click
        ' A Yes answer reloads the dictionaries into Form2's lists before they are used; No only
        ' shows Form2 with whatever it already holds.
        Dim Response As MsgBoxResult = MsgBox(znovunačítať, MsgBoxStyle.YesNo)
        If Response = MsgBoxResult.Yes Then
            ' go and novaverziaskdic are set before Form2.Show and the three database calls, so
            ' those calls run with the new values.
            go = False
            novaverziaskdic = True
            Form2.Show()

            ' BeginUpdate on all seven lists keeps them from redrawing after each added item, and
            ' EndUpdate redraws each once. There is no Try, so EndUpdate runs only if all three
            ' loads return.
            Dim lists As ListView() = {Form2.ListView1, Form2.ListView2, Form2.ListView3, Form2.ListView4, Form2.ListView5, Form2.ListView9, Form2.ListView10}
            Array.ForEach(lists, Sub(list) list.BeginUpdate())
            databasaverbs()
            databasacitoslovcia()
            databasadic()
            Array.ForEach(lists, Sub(list) list.EndUpdate())

        Else

            Form2.Show()
        End If

    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The box's current size is stored on every resize, before any rescale, so each branch
        ' below works from the size the box has now.
        t1width = RichTextBox1.Width
        t1height = RichTextBox1.Height


        ' The branch depends on whether the form is at least as wide as the screen's working area,
        ' as when it is maximized.
        If Me.Size.Width >= My.Computer.Screen.WorkingArea.Size.Width Then

            ' AutoSize is turned on only in this branch; the Else branch leaves it as it is.
            TableLayoutPanel1.AutoSize = True
            ' With meappwidth 800, a form 1600 wide and a box 400 wide, the ratio is 2, so the
            ' width becomes 800 and faktorw 2. CInt rounds to the nearest integer.
            RichTextBox1.Width = CInt(((Me.Width / meappwidth) * t1width))

            RichTextBox1.Height = CInt(((Me.Height / meappheight) * t1height))

            RichTextBox2.Width = CInt(((Me.Width / meappwidth) * t1width))

            RichTextBox2.Height = CInt(((Me.Height / meappheight) * t1height))
            faktorw = Me.Width / meappwidth
            faktorh = Me.Height / meappheight

        Else
            ' Below the screen width the box is divided by the last stored factor, so the 800-wide
            ' box above goes back to 400. The factors then return to 1, so a further resize keeps
            ' that size.
            RichTextBox1.Width = t1width / faktorw
            ' Width and Height are Integers, so the Double quotient is converted implicitly;
            ' Option Strict is not on in this file.
            RichTextBox1.Height = t1height / faktorh

            RichTextBox2.Width = t1width / faktorw
            RichTextBox2.Height = t1height / faktorh
            faktorw = 1
            faktorh = 1
        End If


    End Sub

    Private Sub NájdiRozdielToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Undo goes only to the box named by richfocusint; with any value other than 1 or 2 the
        ' click does nothing.
        If richfocusint = 1 Then
            If RichTextBox1.CanUndo = True Then
                RichTextBox1.Undo()

            End If
        ElseIf richfocusint = 2 Then
            If RichTextBox2.CanUndo = True Then
                RichTextBox2.Undo()
            End If
        End If
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Redo follows the same rule as the undo button: only the box recorded in richfocusint,
        ' and only when it can redo.
        If richfocusint = 1 Then


            If RichTextBox1.CanRedo = True Then
                RichTextBox1.Redo()

            End If
        ElseIf richfocusint = 2 Then
            If RichTextBox2.CanRedo = True Then
                RichTextBox2.Redo()
            End If
        End If
    End Sub


    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Control and D are tested, so Ctrl+Shift+D also matches. A form-level KeyDown
        ' receives keys typed in child controls only when the form's KeyPreview is on.
        If e.Control = True Then
            If e.KeyCode = Keys.D Then
                M1.keydown()
            End If
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' initload always runs before initfinish. This handler does not stop Timer1, so both calls
        ' repeat on each tick unless the timer is stopped elsewhere.
        M1.initload()
        M1.initfinish()

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        M1.Timer2()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox2.ShowDialog()
    End Sub

    Private Sub KúpiťPlnúVerzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles up.Click
        Form10.ShowDialog()
    End Sub

    Private Sub ZobraziťSlovnéDruhyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZobraziťSlovnéDruhyToolStripMenuItem.Click
        ' Flips My.Settings.show. When it becomes False the item shows skryťslov with no check;
        ' when it becomes True it shows zobraziťslov with a check.
        If My.Settings.show = True Then
            My.Settings.show = False

            ZobraziťSlovnéDruhyToolStripMenuItem.Text = skryťslov
            ZobraziťSlovnéDruhyToolStripMenuItem.Checked = False
        ElseIf My.Settings.show = False Then
            My.Settings.show = True

            ZobraziťSlovnéDruhyToolStripMenuItem.Text = zobraziťslov
            ZobraziťSlovnéDruhyToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The steps run in order: the setting, then uloz, then l, then the check marks, then
        ' start. So uloz runs while l still has its earlier value, and start runs after l matches
        ' My.Settings.lang.
        My.Settings.lang = 1
        uloz()
        l = 1
        ToolStripMenuItem1.Checked = True
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        start()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Same order as the first item, with the value 2.
        My.Settings.lang = 2
        uloz()
        l = 2
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = True
        ToolStripMenuItem3.Checked = False
        start()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Same order as the first item, with the value 3. Exactly one of the three items ends up
        ' checked.
        My.Settings.lang = 3
        uloz()
        l = 3
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = True
        start()
    End Sub

    Private Sub ToolStripComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.TextChanged
    End Sub

    Private Sub ToolStripComboBox1_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.DropDownClosed

        ' Closing the drop-down applies the font even if the same entry is picked again, when
        ' SelectedIndexChanged would not fire.
        zmenafontu()
    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' SelectedIndexChanged also fires when zisteniefontu sets SelectedIndex from code while a
        ' text box has focus; the Focused test keeps that read-back from being written into the
        ' selection again.
        If ToolStripComboBox1.Focused Then
            zmenafontu()
        End If
    End Sub

    Private Sub ToolStripComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.TextChanged
    End Sub

    Private Sub ToolStripComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.SelectedIndexChanged
        If ToolStripComboBox2.Focused Then
            zmenafontu()
        End If
    End Sub

    Private Sub ToolStripComboBox2_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.DropDownClosed
        zmenafontu()
    End Sub

    ''' <summary>
    ''' Builds a Font from the name and size combo boxes and applies it to the selection in the box
    ''' named by richfocusint, but only when text is selected and its font is not already equal to
    ''' the new one.
    ''' </summary>
    Sub zmenafontu()
        Dim myfont As Font
        Dim myfontsize As Single
        Try
            ' And evaluates both sides. In VB, comparing a String to Nothing is also True for an
            ' empty string, so an empty name or size skips the change.
            If Not ToolStripComboBox1.Text = Nothing And Not ToolStripComboBox2.Text = Nothing Then
                ' The size text is converted implicitly to Single. Text that is not a number
                ' throws, the Catch discards the error, and the selection keeps its font.
                myfontsize = ToolStripComboBox2.Text
                myfont = New Font(ToolStripComboBox1.Text, myfontsize)
                If richfocusint = 1 Then
                    If RichTextBox1.SelectionLength > 0 Then
                        ' SelectionFont is Nothing when the selection spans several fonts; the new
                        ' font is then applied without comparing.
                        If RichTextBox1.SelectionFont Is Nothing OrElse Not RichTextBox1.SelectionFont.Equals(myfont) Then
                            RichTextBox1.SelectionFont = myfont

                        End If
                    End If
                ElseIf richfocusint = 2 Then
                    If RichTextBox2.SelectionLength > 0 Then
                        If RichTextBox2.SelectionFont Is Nothing OrElse Not RichTextBox2.SelectionFont.Equals(myfont) Then
                            RichTextBox2.SelectionFont = myfont
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the font of the current selection in the two combo boxes. A size missing from the size
    ''' list is inserted so that the list stays in ascending order.
    ''' </summary>
    Sub zisteniefontu()
        Dim fontsize As Single
        Dim fontname As String
        Dim poradie As Integer
        Dim i As Integer
        Try
            If richfocusint = 1 Then
                ' For a selection that mixes fonts, SelectionFont is Nothing, nothing is read, and
                ' both combo boxes keep their values.
                If RichTextBox1.SelectionLength > 0 And Not RichTextBox1.SelectionFont Is Nothing Then

                    fontsize = RichTextBox1.SelectionFont.SizeInPoints
                    fontname = RichTextBox1.SelectionFont.Name

                    If Not RichTextBox1.SelectionFont.Equals(fontname) Then
                        ' If the name is not listed, FindStringExact returns -1, and setting
                        ' SelectedIndex to -1 leaves no font selected.
                        ToolStripComboBox1.SelectedIndex = ToolStripComboBox1.FindStringExact(fontname)
                        ' Contains looks for an equal Double; loadfont adds the sizes as Doubles,
                        ' so a 10.5 selection matches the 10.5 item.
                        If ToolStripComboBox2.Items.Contains(CDbl(fontsize)) Then
                            ToolStripComboBox2.SelectedIndex = ToolStripComboBox2.FindStringExact(CStr(fontsize))
                        Else
                            poradie = ToolStripComboBox2.Items.Count
                            For i = 0 To ToolStripComboBox2.Items.Count - 1
                                If CDbl(ToolStripComboBox2.Items(i)) > fontsize Then

                                    poradie = i
                                    Exit For

                                End If
                            Next
                            ' With sizes 8 to 24, a size of 10.25 first finds 10.5 at index 5 and
                            ' is inserted there. A size of 25 finds nothing larger and is added at
                            ' the end. The new item is inserted but not selected.
                            ToolStripComboBox2.Items.Insert(poradie, CDbl(fontsize))

                        End If
                    ElseIf RichTextBox1.SelectionFont.Equals(fontname) Then
                        ToolStripComboBox2.SelectedIndex = ToolStripComboBox2.FindStringExact(CStr(fontsize))

                    End If

                End If
            ElseIf richfocusint = 2 Then
                ' Same steps as the RichTextBox1 branch, for the second box; any exception in
                ' either branch is caught and discarded.
                If RichTextBox2.SelectionLength > 0 Then
                    fontsize = RichTextBox2.SelectionFont.SizeInPoints
                    fontname = RichTextBox2.SelectionFont.Name

                    If Not RichTextBox2.SelectionFont.Equals(fontname) Then
                        ToolStripComboBox1.SelectedIndex = ToolStripComboBox1.FindStringExact(fontname)
                        If ToolStripComboBox2.Items.Contains(CDbl(fontsize)) Then
                            ToolStripComboBox2.SelectedIndex = ToolStripComboBox2.FindStringExact(CStr(fontsize))
                        Else
                            poradie = ToolStripComboBox2.Items.Count
                            For i = 0 To ToolStripComboBox2.Items.Count - 1
                                If CDbl(ToolStripComboBox2.Items(i)) > fontsize Then

                                    poradie = i
                                    Exit For

                                End If
                            Next
                            ToolStripComboBox2.Items.Insert(poradie, CDbl(fontsize))


                        End If
                    ElseIf RichTextBox2.SelectionFont.Equals(fontname) Then
                        ToolStripComboBox2.SelectedIndex = ToolStripComboBox2.FindStringExact(CStr(fontsize))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Sub loadfont()

        Dim installedFonts As System.Drawing.Text.InstalledFontCollection
        Dim family As FontFamily
        installedFonts = New System.Drawing.Text.InstalledFontCollection()
        ' Every installed family name is added, in the order the collection returns them.
        For Each family In installedFonts.Families

            ToolStripComboBox1.Items.Add(family.Name)
        Next
        Try
            ToolStripComboBox1.SelectedIndex = ToolStripComboBox1.FindStringExact("Arial")
        Catch ex As Exception
            ToolStripComboBox1.SelectedIndex = 1
        End Try

        ' The loop adds 8, 8.5 and so on up to 24 as Doubles, 33 items in all. Steps of 0.5 are
        ' exact in binary, so 24 is reached exactly and the loop stops right after it.
        Dim i As Double = 8
        Do
            ToolStripComboBox2.Items.Add(i)
            i += 0.5
        Loop Until i > 24
        ' Index 1 is the second item, 8.5, not the first.
        ToolStripComboBox2.SelectedIndex = 1
    End Sub

    Private Sub RichTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.Click
        ' A click that changes the selection also raises SelectionChanged, so zisteniefontu can
        ' run twice for one click.
        zisteniefontu()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Try
            ' Each value in RANKSUM is used as a character position in RichTextBox2 and colored
            ' black there. An exception stops the loop at that point and is discarded; the button
            ' is disabled either way.
            For Each rank In RANKSUM
                RichTextBox2.Select(rank, 1)
                If RichTextBox2.SelectionFont IsNot Nothing Then
                    RichTextBox2.SelectionColor = Color.Black
                End If
            Next
        Catch ex As Exception

        End Try
        ToolStripButton7.Enabled = False
    End Sub

    Private Sub HomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToolStripMenuItem.Click
        ' l values above 2 open one help page, and 1 or 2 open the other.
        If l > 2 Then
            System.Diagnostics.Process.Start("https://help.example/comma")
        Else
            System.Diagnostics.Process.Start("https://help.example/ciarka")
        End If

    End Sub

    Private Sub InputTwinwodsFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputTwinwodsFileToolStripMenuItem.Click

        ' Nothing happens, not even the file dialog, when dicwtpath does not exist.
        If My.Computer.FileSystem.FileExists(dicwtpath) Then
            Dim existinglines = Split(My.Computer.FileSystem.ReadAllText(dicwtpath), vbCrLf)
            Dim newlines As New StringBuilder
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim filename1 As String
                filename1 = OpenFileDialog1.FileName

                If My.Computer.FileSystem.FileExists(filename1) Then
                    ' Both files are split on CRLF only, so an LF-only file is read as one line.
                    ' The existing file's lines are read once, so a line repeated in the chosen
                    ' file is appended each time it appears. When the existing text ends with
                    ' CRLF, its last element is empty, so empty lines in the chosen file count as
                    ' present and are skipped.
                    For Each line In Split(My.Computer.FileSystem.ReadAllText(filename1), vbCrLf)
                        If Not existinglines.Contains(line) Then
                            newlines.Append(line & vbCrLf)
                            ' uloz writes the English list over the file at the next switch or close.
                            If l = 3 Then podstprídarray.Add(line)
                        End If
                    Next
                End If
            End If
            If newlines.Length > 0 Then
                ' The True argument appends the new lines to dicwtpath instead of replacing its
                ' contents, and the write happens only when at least one new line was found.
                My.Computer.FileSystem.WriteAllText(dicwtpath, newlines.ToString, True)
            End If
        End If
    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged

        ' This runs on every caret move, but zisteniefontu changes the combo boxes only when text
        ' is selected.
        zisteniefontu()
    End Sub

    Private Sub NadstaveniaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NadstaveniaToolStripMenuItem1.Click
        Dialog2.ShowDialog()
    End Sub

    Sub writetorichitextbox2()

        ' newvetastr is emptied after it is appended, so each value is written once; a second call
        ' with nothing new appends an empty string.
        RichTextBox2.AppendText(newvetastr)
        newvetastr = String.Empty
    End Sub

    Private Sub RichTextBox1_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox1.DragEnter
        ' Only file drops show the copy effect; any other data is refused here, so DragDrop below
        ' only handles files.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub RichTextBox1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox1.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            For Each filex As String In CType(e.Data.GetData(DataFormats.FileDrop), String())

                ' Folders fail File.Exists and are skipped. Files are appended in drop order, each
                ' read whole with Encoding.Default.
                If IO.File.Exists(filex) Then

                    RichTextBox1.AppendText(IO.File.ReadAllText(filex, System.Text.Encoding.Default))

                End If
            Next
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem1.Click
        ' Each toggle below flips one My.Settings flag, then sets the menu check and the matching
        ' M1 field to the same new value, so the three never disagree after a click.
        If My.Settings.odstranenie_medzery_preklepu Then
            My.Settings.odstranenie_medzery_preklepu = False
            WordWordToolStripMenuItem1.Checked = False
            M1.odstranenie_medzery_preklepu_boo = False
        Else
            My.Settings.odstranenie_medzery_preklepu = True
            WordWordToolStripMenuItem1.Checked = True
            M1.odstranenie_medzery_preklepu_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem2.Click
        ' Same pattern: the setting, the check mark and the M1 field are all set from the one new
        ' value.
        If My.Settings.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami Then
            My.Settings.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami = False
            WordWordToolStripMenuItem2.Checked = False
            M1.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo = False

        Else

            My.Settings.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami = True
            WordWordToolStripMenuItem2.Checked = True
            M1.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo = True
        End If
    End Sub

    Private Sub WordwordToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles WordwordToolStripMenuItem3.Click
        If My.Settings.odstranenie_medzery_za_úvodzovkami Then
            My.Settings.odstranenie_medzery_za_úvodzovkami = False
            WordwordToolStripMenuItem3.Checked = False
            M1.odstranenie_medzery_za_úvodzovkami_boo = False


        Else

            My.Settings.odstranenie_medzery_za_úvodzovkami = True
            WordwordToolStripMenuItem3.Checked = True
            M1.odstranenie_medzery_za_úvodzovkami_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem4.Click
        ' The setting's current value picks the branch, so the menu check follows the setting even
        ' if the two were out of step before the click.
        If My.Settings.oprava_dvojbodkapridanie_medzery Then
            My.Settings.oprava_dvojbodkapridanie_medzery = False
            WordWordToolStripMenuItem4.Checked = False
            M1.oprava_dvojbodkapridanie_medzery_boo = False
        Else

            My.Settings.oprava_dvojbodkapridanie_medzery = True
            WordWordToolStripMenuItem4.Checked = True
            M1.oprava_dvojbodkapridanie_medzery_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem5.Click
        If My.Settings.oprava_úvodzovkyzpozadvojbodky_dopredu Then
            My.Settings.oprava_úvodzovkyzpozadvojbodky_dopredu = False
            WordWordToolStripMenuItem5.Checked = False
            M1.oprava_úvodzovkyzpozadvojbodky_dopredu_boo = False
        Else

            My.Settings.oprava_úvodzovkyzpozadvojbodky_dopredu = True
            WordWordToolStripMenuItem5.Checked = True
            M1.oprava_úvodzovkyzpozadvojbodky_dopredu_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem6.Click
        If My.Settings.oprava_úvodzovkyodstránenie_medzery Then
            My.Settings.oprava_úvodzovkyodstránenie_medzery = False
            WordWordToolStripMenuItem6.Checked = False
            M1.oprava_úvodzovkyodstránenie_medzery_boo = False
        Else

            My.Settings.oprava_úvodzovkyodstránenie_medzery = True
            WordWordToolStripMenuItem6.Checked = True
            M1.oprava_úvodzovkyodstránenie_medzery_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem7.Click
        If My.Settings.oprava_úvodzovkyzpozačiarky_dopredu Then
            My.Settings.oprava_úvodzovkyzpozačiarky_dopredu = False
            WordWordToolStripMenuItem7.Checked = False
            M1.oprava_úvodzovkyzpozačiarky_dopredu_boo = False


        Else

            My.Settings.oprava_úvodzovkyzpozačiarky_dopredu = True
            WordWordToolStripMenuItem7.Checked = True
            M1.oprava_úvodzovkyzpozačiarky_dopredu_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem8.Click
        If My.Settings.opravamedzierpred Then
            My.Settings.opravamedzierpred = False
            WordWordToolStripMenuItem8.Checked = False
            M1.opravamedzierpred_boo = False


        Else

            My.Settings.opravamedzierpred = True
            WordWordToolStripMenuItem8.Checked = True
            M1.opravamedzierpred_boo = True
        End If
    End Sub

    Private Sub WordWordToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles WordWordToolStripMenuItem9.Click
        If My.Settings.opravamedzierza Then
            My.Settings.opravamedzierza = False
            WordWordToolStripMenuItem9.Checked = False
            M1.opravamedzierza_boo = False
        Else

            My.Settings.opravamedzierza = True
            WordWordToolStripMenuItem9.Checked = True
            M1.opravamedzierza_boo = True
        End If
    End Sub

    Private Sub Addmissingquotemarks10_Click(sender As Object, e As EventArgs) Handles Addmissingquotemarks10.Click
        ' Same three-way update for the missing quote marks option.
        If My.Settings.pridanie_chýbajúcich_úvodzoviek Then
            My.Settings.pridanie_chýbajúcich_úvodzoviek = False
            Addmissingquotemarks10.Checked = False
            M1.pridanie_chýbajúcich_úvodzoviek_boo = False

        Else

            My.Settings.pridanie_chýbajúcich_úvodzoviek = True
            Addmissingquotemarks10.Checked = True
            M1.pridanie_chýbajúcich_úvodzoviek_boo = True
        End If
    End Sub

    Private Sub AddMissingCommaBeforeTheQuotes11_Click(sender As Object, e As EventArgs) Handles AddMissingCommaBeforeTheQuotes11.Click
        ' Same three-way update for the missing comma before quotes option.
        If My.Settings.chýbajúca_čiarka_pred_úvodzovkami Then
            My.Settings.chýbajúca_čiarka_pred_úvodzovkami = False
            AddMissingCommaBeforeTheQuotes11.Checked = False
            M1.chýbajúca_čiarka_pred_úvodzovkami_boo = False

        Else

            My.Settings.chýbajúca_čiarka_pred_úvodzovkami = True
            AddMissingCommaBeforeTheQuotes11.Checked = True
            M1.chýbajúca_čiarka_pred_úvodzovkami_boo = True
        End If
    End Sub

    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Shows one line per M1 flag in the form name, tab, value. Concatenating a Boolean with &
        ' gives True or False.
        MsgBox(" odstranenie_medzery_preklepu" & vbTab & M1.odstranenie_medzery_preklepu_boo & vbCrLf & _
               "odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami" & vbTab & M1.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo & vbCrLf & _
               "odstranenie_medzery_za_úvodzovkami" & vbTab & M1.odstranenie_medzery_za_úvodzovkami_boo & vbCrLf & _
               "oprava_dvojbodkapridanie_medzery" & vbTab & M1.oprava_dvojbodkapridanie_medzery_boo & vbCrLf & _
               "oprava_úvodzovkyzpozadvojbodky_dopredu" & vbTab & M1.oprava_úvodzovkyzpozadvojbodky_dopredu_boo & vbCrLf & _
               "oprava_úvodzovkyodstránenie_medzery " & vbTab & M1.oprava_úvodzovkyodstránenie_medzery_boo & vbCrLf & _
               "oprava_úvodzovkyzpozačiarky_dopredu" & vbTab & M1.oprava_úvodzovkyzpozačiarky_dopredu_boo & vbCrLf & _
               "opravamedzierpred" & vbTab & M1.opravamedzierpred_boo & vbCrLf & _
               "opravamedzierza" & vbTab & M1.opravamedzierza_boo & vbCrLf & _
               "pridanie_chýbajúcich_úvodzoviek" & vbTab & M1.pridanie_chýbajúcich_úvodzoviek_boo & vbCrLf & _
               "chýbajúca_čiarka_pred_úvodzovkami" & vbTab & M1.chýbajúca_čiarka_pred_úvodzovkami_boo & vbCrLf)


    End Sub
End Class
