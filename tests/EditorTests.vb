''' <summary>
''' Exercises Form1's editing features as a user would. These are opening, saving, dropping and
''' clearing files, the copy and paste buttons and the context menu, the font boxes, resizing,
''' printing, the About box and the buy dialog. Each test works on the forms of the running program
''' inside program.Run and often clicks NewToolStripButton first to clear what an earlier test left.
''' The Invoke helper reaches a control's protected On methods by reflection, standing in for
''' entering a box, dropping a file or closing a drop-down. Dialog replies are set beforehand with
''' program.Answer, and results are read back with program.Get or from files on disk.
''' </summary>
<Collection("program")>
Public Class EditorTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>
    ''' Raises an event of a control as the user's action would (entering a box, a drop, a key).
    ''' </summary>
    Private Shared Function Invoke(ByVal target As Object, ByVal method As String, ByVal e As EventArgs) As Object
        ' GetMethod with NonPublic and Instance also finds protected methods inherited from
        ' Control, which is where OnEnter, OnDragDrop and OnKeyDown live. A name that matches no
        ' instance method gives Nothing, and the call then throws.
        Return target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Function

    <Fact>
    Public Sub FilesOpenSaveDropAndNew()
        ' A GUID in the folder name keeps these files apart from earlier runs.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "comma-files-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim txt = IO.Path.Combine(folder, "in.txt")
        File.WriteAllText(txt, "Viem že to spravili.")
        ' Open remembers the file; the next Open starts from it, and a cancelled Open changes nothing.
        program.Run(Sub() App.Settings.lastsaved = txt)
        program.Answer("Open")
        program.Run(Sub() App.Forms.Form1.OpenToolStripButton.PerformClick())
        Assert.Equal("Viem že to spravili.", program.Get(Function() App.Forms.Form1.RichTextBox1.Text))
        ' The opened path is kept as lastsaved for the next Open.
        Assert.Equal(txt, program.Get(Function() App.Settings.lastsaved))
        program.Answer("Cancel")
        program.Run(Sub() App.Forms.Form1.OpenToolStripButton.PerformClick())
        ' After Cancel the box still holds the text from the first Open.
        Assert.Equal("Viem že to spravili.", program.Get(Function() App.Forms.Form1.RichTextBox1.Text))

        Dim saved = IO.Path.Combine(folder, "out.txt")
        Dim rtf = IO.Path.Combine(folder, "out.rtf")
        ' Entering RichTextBox1 makes it the box the save buttons write, since the editing buttons
        ' follow the box entered last.
        program.Run(Sub() Invoke(App.Forms.Form1.RichTextBox1, "OnEnter", EventArgs.Empty))
        For Each target In {saved, rtf}
            ' FileName is set before each save so the Save reply writes to that path.
            program.Run(Sub() App.Forms.Form1.SaveFileDialog1.FileName = target)
            program.Answer("Save")
            program.Run(Sub()
                            If target.EndsWith("rtf") Then
                                ' Mono writes RTF right only for ASCII text.
                                App.Forms.Form1.RichTextBox1.Text = "Viem, ze to spravili."
                                ' ToolStripButton4 writes rich text and SaveToolStripButton plain
                                ' text, which the two asserts below tell apart.
                                App.Forms.Form1.ToolStripButton4.PerformClick()
                            Else
                                App.Forms.Form1.SaveToolStripButton.PerformClick()
                            End If
                        End Sub)
        Next
        ' out.txt must keep the accented text exactly. out.rtf only has to begin with the RTF
        ' header.
        Assert.Equal("Viem že to spravili.", File.ReadAllText(saved))
        Assert.StartsWith("{\rtf", File.ReadAllText(rtf))

        ' An .rtf opens as rich text.
        program.Run(Sub() App.Settings.lastsaved = rtf)
        program.Answer("Open")
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        f.RichTextBox1.Text = String.Empty
                        f.OpenToolStripButton.PerformClick()
                        ' TrimEnd drops whatever line end loading the RTF leaves after the text.
                        Assert.Equal("Viem, ze to spravili.", f.RichTextBox1.Text.TrimEnd)
                        ' Dropped files are appended.
                        f.RichTextBox1.Text = "Text. "
                        Dim drop As New DataObject(DataFormats.FileDrop, New String() {txt})
                        ' The drop carries in.txt as a FileDrop list, and its text goes after the
                        ' existing "Text. " rather than replacing it.
                        Invoke(f.RichTextBox1, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                        Assert.Equal("Text. Viem že to spravili.", f.RichTextBox1.Text)
                        ' New empties both boxes and the counts.
                        f.ToolStripButton3.PerformClick()
                        f.NewToolStripButton.PerformClick()
                        ' Joining the three strings checks that all of them are empty in a single
                        ' assert.
                        Assert.Equal(String.Empty, f.RichTextBox1.Text & f.RichTextBox2.Text & f.Label3.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub EditButtonsAndContextMenuActOnTheBoxLastEntered()
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        f.NewToolStripButton.PerformClick()
                        f.RichTextBox1.Text = "hore"
                        f.RichTextBox2.Text = "dolu"
                        ' Entering RichTextBox2 makes it the box the Copy button acts on, so
                        ' "dolu" is copied, not "hore".
                        Invoke(f.RichTextBox2, "OnEnter", EventArgs.Empty)
                        f.RichTextBox2.SelectAll()
                        f.CopyToolStripButton.PerformClick()
                        Assert.Equal("dolu", Clipboard.GetText)
                        ' Paste always goes into the upper box.
                        Clipboard.SetText(" vložené")
                        ' The caret sits after "hore", so the pasted text lands at the end and
                        ' gives "hore vložené".
                        f.RichTextBox1.Select(4, 0)
                        f.PasteToolStripButton.PerformClick()
                        Assert.Equal("hore vložené", f.RichTextBox1.Text)
                        ' The right-click menu of the upper box copies from it, with the language's captions.
                        Dim menu = f.RichTextBox1.ContextMenuStrip
                        ' cut, copy and paste are the current language's captions, in the order
                        ' AddContextMenu adds them.
                        Assert.Equal({cut, copy, paste}, menu.Items.Cast(Of ToolStripItem).Select(Function(item) item.Text))
                        f.RichTextBox1.Select(0, 4)
                        ' Item 1 is copy. It copies from the box whose menu it is, even though
                        ' RichTextBox2 was entered last, because each menu captures its own box.
                        menu.Items(1).PerformClick()
                        Assert.Equal("hore", Clipboard.GetText)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FontBoxesChangeTheSelectionAndFollowIt()
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        f.NewToolStripButton.PerformClick()
                        f.RichTextBox1.Text = "jedno druhé"
                        Invoke(f.RichTextBox1, "OnEnter", EventArgs.Empty)
                        f.RichTextBox1.Select(0, 5)
                        Dim family = f.ToolStripComboBox1.Items(0).ToString
                        f.ToolStripComboBox1.SelectedIndex = 0
                        f.ToolStripComboBox2.SelectedIndex = f.ToolStripComboBox2.FindStringExact("12")
                        ' The size is applied by raising OnDropDownClosed after SelectedIndex, as
                        ' closing the list would.
                        Invoke(f.ToolStripComboBox2, "OnDropDownClosed", EventArgs.Empty)
                        Assert.Equal(family, f.RichTextBox1.SelectionFont.Name)
                        Assert.Equal(12.0F, f.RichTextBox1.SelectionFont.SizeInPoints)
                        ' Selecting "druhé" and then "jedno" again checks that both boxes follow
                        ' the selection back to the font just set.
                        f.RichTextBox1.Select(6, 5)
                        f.RichTextBox1.Select(0, 5)
                        Assert.Equal(family, f.ToolStripComboBox1.Text)
                        Assert.Equal("12", f.ToolStripComboBox2.Text)
                        ' A size the list lacks is added once, then found and shown.
                        f.RichTextBox1.Select(6, 5)
                        f.RichTextBox1.SelectionFont = New Drawing.Font(family, 8.25F)
                        ' Moving between 0 and 6 four times makes the size box look up 8.25 twice.
                        ' A count of one below shows the second visit finds the item the first one
                        ' added.
                        For Each start In {0, 6, 0, 6}
                            f.RichTextBox1.Select(start, 5)
                        Next
                        ' CDbl turns each item into a number, so the item matches 8.25 whether it
                        ' is stored as text or as a number.
                        Assert.Equal(1, f.ToolStripComboBox2.Items.Cast(Of Object).Count(Function(size) CDbl(size) = 8.25))
                        Assert.Equal(8.25, CDbl(f.ToolStripComboBox2.SelectedItem))
                        ' A selection over two sizes takes the chosen size as a whole.
                        f.RichTextBox1.Select(0, f.RichTextBox1.TextLength)
                        f.ToolStripComboBox2.SelectedIndex = f.ToolStripComboBox2.FindStringExact("14")
                        Invoke(f.ToolStripComboBox2, "OnDropDownClosed", EventArgs.Empty)
                        For Each start In {0, 6}
                            f.RichTextBox1.Select(start, 5)
                            Assert.Equal(14.0F, f.RichTextBox1.SelectionFont.SizeInPoints)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub BoxesKeepTheirSizeThroughResizesBelowTheScreenWidth()
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        ' The starting widths are kept so the boxes can be compared and the form
                        ' restored at the end.
                        Dim width = f.Width
                        Dim box = f.RichTextBox1.Width
                        Dim full = Screen.PrimaryScreen.WorkingArea.Width
                        ' The full width scales the boxes up; the first size below it scales them back,
                        ' and the next ones keep that size.
                        f.Width = full
                        ' The first narrower width must scale the boxes back to their starting
                        ' width, and the second must leave them there.
                        For Each narrower In {full - 100, full - 150}
                            f.Width = narrower
                            Assert.Equal(box, f.RichTextBox1.Width)
                        Next
                        ' Restoring the width leaves Form1 as the other tests expect it.
                        f.Width = width
                    End Sub)
    End Sub

    <Fact>
    Public Sub PrintWritesTheFocusedBoxBeforeHandingItOver()
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        ' Mono writes RTF right only for ASCII text.
                        f.RichTextBox2.Text = "na tlac"
                        Invoke(f.RichTextBox2, "OnEnter", EventArgs.Empty)
                        ' Deleting tmpfile.rtf first ensures the file read below is the one this
                        ' print wrote.
                        File.Delete("tmpfile.rtf")
                        ' Mono hands the file to no print handler here (see README); the file is written first.
                        Record.Exception(Sub() f.PrintToolStripButton.PerformClick())
                        Dim printed As New RichTextBox
                        printed.LoadFile("tmpfile.rtf")
                        Assert.Equal("na tlac", printed.Text.TrimEnd)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyInformation()
        ' The OK reply is set before the menu item opens the About box.
        program.Answer("OK")
        program.Run(Sub()
                        App.Forms.Form1.AboutToolStripMenuItem.PerformClick()
                        Dim about = App.Forms.AboutBox2
                        Assert.Equal("čiarka", about.LabelProductName.Text)
                        Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
                        Assert.Contains("commas", about.TextBoxDescription.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub BuyingTheFullVersionKeepsTheBuyerButIsNotPaid()
        Dim answer As String = Nothing
        program.Run(Sub()
                        ' Clicking up shows the buy dialog modally and returns only once it
                        ' closes. The timer, firing 300 ms later inside that modal loop, fills the
                        ' dialog, submits it and closes it with Button2.
                        Dim timer As New Windows.Forms.Timer With {.Interval = 300}
                        AddHandler timer.Tick, Sub()
                                                   timer.Stop()
                                                   Dim buy = App.Forms.Form10
                                                   buy.TextBox1.Text = "Ján Kupec"
                                                   buy.TextBox3.Text = "jan@example.sk"
                                                   buy.Button1.PerformClick()
                                                   ' Label4 is read right after Button1, which saves
                                                   ' the fields and then writes Purchase's result.
                                                   ' Purchase returns False, hence "nákup nie je
                                                   ' zaplatený".
                                                   answer = buy.Label4.Text
                                                   buy.Button2.PerformClick()
                                               End Sub
                        timer.Start()
                        App.Forms.Form1.up.PerformClick()
                    End Sub)
        Assert.Equal("nákup nie je zaplatený", answer)
        ' The buyer's name stays in settings although the purchase failed, because Button1 stores
        ' the fields before calling Purchase.
        Assert.Equal("Ján Kupec", program.Get(Function() App.Settings.user))
        ' Button2 has hidden the dialog by the time up's click returns.
        Assert.False(program.Get(Function() App.Forms.Form10.Visible))
    End Sub
End Class
