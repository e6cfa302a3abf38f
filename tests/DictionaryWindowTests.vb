''' <summary>
''' Drives Form2, the dictionary window, through one long sequence in which each step depends on the
''' one before. The steps are opening it from Form1's menu, searching, editing a verb.txt entry and
''' a single-cell dictionary entry, adding a noun, sorting by a column and reopening it with Ctrl+D.
''' Replies to the dialogs an action raises are given through program.Answer before that action
''' runs. Edits are checked both in the ListView and in verb.txt beside the program. The window is
''' hidden at the end, so later tests in the collection find it closed.
''' </summary>
<Collection("program")>
Public Class DictionaryWindowTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub WindowOpensSearchesEditsAndSorts()
        ' The "No" reply is set before the menu click, so any question raised while the window
        ' opens is declined.
        program.Answer("No")
        program.Run(Sub() App.Forms.Form1.slovníkyToolStripMenuItem.PerformClick())
        program.Run(Sub()
                        Dim f = App.Forms.Form2
                        Assert.True(f.Visible)
                        ' A row for each line of verb.txt: only the rows past its last line are empty.
                        Assert.InRange(f.ListView1.Items.Cast(Of ListViewItem).Count(Function(item) item.Text = String.Empty), 0, 2)
                        f.TabControl1.SelectedIndex = 0
                        f.TextBox1.Text = String.Empty
                        ' An empty search term must colour no cell. The real term after it must
                        ' mark the first cell of its row LightGreen.
                        f.Button3.PerformClick()
                        Assert.DoesNotContain(f.ListView1.Items.Cast(Of ListViewItem), Function(item) item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(cell) cell.BackColor = Drawing.Color.LightGreen))
                        f.TextBox1.Text = "povedať"
                        f.Button3.PerformClick()
                        Dim found = f.ListView1.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "povedať")
                        Assert.Equal(Drawing.Color.LightGreen, found.SubItems(0).BackColor)
                        ' Focusing the found row makes it the entry that Button1 edits next.
                        found.Focused = True
                        Assert.Equal("povedať", f.ListView1.FocusedItem.Text)
                    End Sub)
        ' Button1 asks for each column of the focused entry; the last one, the verbal noun, is changed.
        Dim columns = program.Get(Function() App.Forms.Form2.ListView1.Columns.Count)
        ' Nothing is passed for every column before the last, and the last column's answer is
        ' povedanie2.
        program.Answer("OK", Enumerable.Repeat(Of String)(Nothing, columns - 1).Concat({"povedanie2"}).ToArray)
        program.Run(Sub()
                        Dim f = App.Forms.Form2
                        f.Button1.PerformClick()
                        Dim edited = f.ListView1.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "povedať")
                        Assert.Equal("povedanie2", edited.SubItems(columns - 1).Text)
                        ' verb.txt is read with the system's default encoding, so the accented
                        ' word must round-trip through that encoding.
                        Assert.Contains("povedanie2", File.ReadAllText(Application.StartupPath & "/verb.txt", Text.Encoding.Default))
                    End Sub)
        ' An entry from the dictionary has a single cell; the edit gives it the other columns.
        Dim entry = program.Get(Function()
                                    Dim item = App.Forms.Form2.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems.Count = 1 AndAlso i.Text.Contains("/"))
                                    item.Focused = True
                                    ' The entry's text is returned so the same row can be found by
                                    ' its text after the edit.
                                    Return item.Text
                                End Function)
        program.Answer("OK", Enumerable.Repeat(Of String)(Nothing, columns - 1).Concat({"nové"}).ToArray)
        program.Run(Sub()
                        Dim f = App.Forms.Form2
                        f.Button1.PerformClick()
                        Assert.Equal("nové", f.ListView1.Items.Cast(Of ListViewItem).First(Function(item) item.Text = entry).SubItems(columns - 1).Text)
                        ' The tabs on both sides show that nové was saved as a field of its own in
                        ' verb.txt.
                        Assert.Contains(vbTab & "nové" & vbTab, File.ReadAllText(Application.StartupPath & "/verb.txt", Text.Encoding.Default))
                    End Sub)
        ' With no row focused, Button1 edits nothing; Button2 adds an entry whose cells take the
        ' answers in order.
        Dim nouns = program.Get(Function()
                                    Dim f = App.Forms.Form2
                                    f.TabControl1.SelectedIndex = 2
                                    ' Clearing the focus leaves Button1 nothing to edit. The
                                    ' column count returned here sizes the answers for Button2.
                                    If f.ListView3.FocusedItem IsNot Nothing Then f.ListView3.FocusedItem.Focused = False
                                    f.Button1.PerformClick()
                                    Return f.ListView3.Columns.Count
                                End Function)
        ' nové1, nové2 and so on give each column a distinct answer, so a cell's value shows which
        ' answer it took.
        program.Answer("OK", Enumerable.Range(1, nouns).Select(Function(i) "nové" & i).ToArray)
        program.Run(Sub()
                        Dim f = App.Forms.Form2
                        f.Button2.PerformClick()
                        Dim added = f.ListView3.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = "nové1")
                        Assert.Equal("nové2", added.SubItems(1).Text)
                        ' Sorting is reset to None so the order checked below can only come from
                        ' the sorter the column click installs.
                        f.ListView3.Sorting = SortOrder.None
                        ' A click on a column header of the shown list sorts it by that column.
                        f.TabControl1.SelectedIndex = 2
                        ' OnColumnClick is protected, so reflection raises it as a click on the
                        ' first header would.
                        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ListView3, {New ColumnClickEventArgs(0)})
                        Assert.NotNull(f.ListView3.ListViewItemSorter)
                        ' Items 0 to 21 are compared in pairs, so ListView3 must hold at least 22
                        ' rows.
                        For i = 0 To 20
                            Assert.True(String.Compare(f.ListView3.Items(i).Text, f.ListView3.Items(i + 1).Text) <= 0)
                        Next
                        f.Hide()
                        ' Ctrl+D in the main window opens it again.
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App.Forms.Form1, {New KeyEventArgs(Keys.Control Or Keys.D)})
                        Assert.True(f.Visible)
                        ' Hiding Form2 again leaves it closed for the tests that follow.
                        f.Hide()
                    End Sub)
    End Sub
End Class
