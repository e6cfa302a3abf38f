''' <summary>
''' Shows word lists in ListViews on tab pages and lets the user edit the focused row or add a new
''' row through input boxes. After either change, the handler rewrites a text file with a
''' tab-separated header line and then one line per item, in the list's sorted order. Clicking a
''' column header installs a comparer that orders that list by the column's text. A search marks
''' matching cells light green in the lists on the selected tab; it runs from Button3 or from Enter.
''' The two button handlers share focusedlwindex, and each sets it before reading it.
''' </summary>
Public Class Form2
    Dim focusedlwindex As Integer = 1
   
    ''' <summary>
    ''' Orders items by the text of one subitem using String.Compare, which is culture-sensitive.
    ''' Both items need a subitem at index col, or SubItems(col) throws. For example, with col 1, a
    ''' row holding "b" compares after a row holding "a", because the result is positive.
    ''' </summary>
    Class ListViewItemComparer
        Implements IComparer
        Private col As Integer
        Public Sub New()
            col = 0
        End Sub
        Public Sub New(ByVal column As Integer)
            col = column
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return [String].Compare(DirectCast(x, ListViewItem).SubItems(col).Text, DirectCast(y, ListViewItem).SubItems(col).Text)
        End Function
    End Class
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim pathfile As String = ""
        ' The list on the shown tab is the one edited: the click on the button has taken the focus.
        Dim listviewused As ListView = ListView1
        ' The checks run in order, so if several lists are visible the last one wins. If none of
        ' the three is visible, the list stays ListView1 and pathfile stays unset.
        If ListView1.Visible Then
            listviewused = ListView1
            pathfile = Application.StartupPath & "/verb.txt"
        End If
        If ListView2.Visible Then
            listviewused = ListView2
            pathfile = Application.StartupPath & "/citoslovcia.txt"
        End If
        If ListView3.Visible Then
            listviewused = ListView3
            pathfile = Application.StartupPath & "/cit.txt"
        End If

        ' A focused item is required. FocusedItem is Nothing when no row has focus, and then
        ' nothing is edited.
        If listviewused.FocusedItem Is Nothing Then Exit Sub
        focusedlwindex = listviewused.FocusedItem.Index
        Dim columcount As Integer = listviewused.Columns.Count
        ' Append False empties the file before the input boxes appear, so the appended lines below
        ' make up its whole content.
        My.Computer.FileSystem.WriteAllText(pathfile, Nothing, False, System.Text.Encoding.Default)
        For i As Integer = 0 To columcount - 1
            ' Pads the row so SubItems(i) exists for every column. A row with one subitem under
            ' three columns gets two empty ones.
            If listviewused.Items(focusedlwindex).SubItems.Count <= i Then listviewused.Items(focusedlwindex).SubItems.Add("")
            ' InputBox returns an empty string on Cancel, so cancelling clears that cell.
            listviewused.Items(focusedlwindex).SubItems(i).Text = InputBox("úprava", listviewused.Columns(i).Text, listviewused.Items(focusedlwindex).SubItems(i).Text)
        Next i

        Dim s As String = Nothing
        For i2 As Integer = 0 To columcount - 1 ' ulozim aj hlavicku 
            ' Concatenating Nothing acts as an empty string. Columns "a" and "b" give "a", tab,
            ' "b", tab, so the line ends with a trailing tab.
            s = s + listviewused.Columns(i2).Text + vbTab
        Next
        My.Computer.FileSystem.WriteAllText(pathfile, s + vbNewLine, True, System.Text.Encoding.Default) ' ulozim pozmenene slovko 
        ' ulozim zoradene slova
        listviewused.Sorting = SortOrder.Ascending
        ' The rows are written below in the order the list has after this sort.
        listviewused.Sort()

        For Each itm As ListViewItem In listviewused.Items
            Dim s2 As String = Nothing
            ' Each row is written with as many fields as it has subitems. This can differ from the
            ' column count, since only edited rows are padded.
            For x As Integer = 0 To itm.SubItems.Count - 1
                s2 = s2 & itm.SubItems(x).Text + vbTab
            Next
            My.Computer.FileSystem.WriteAllText(pathfile, s2 + vbNewLine, True, System.Text.Encoding.Default)
        Next
    End Sub

    ''' <summary>
    ''' Unlike Button1, this checks all five lists, and the last visible one is used.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim listviewused As ListView = ListView1
        If ListView1.Visible Then listviewused = ListView1

        If ListView2.Visible Then listviewused = ListView2

        If ListView3.Visible Then listviewused = ListView3

        If ListView4.Visible Then listviewused = ListView4

        If ListView5.Visible Then listviewused = ListView5

        ' With no focused row, row 0 supplies the default values. That row always exists, because
        ' the new item is added below before any row is read.
        If listviewused.FocusedItem IsNot Nothing Then
            focusedlwindex = listviewused.FocusedItem.Index
        Else : focusedlwindex = 0
        End If
        Dim columcount As Integer = listviewused.Columns.Count
        ' nove slovo
        Dim noveslovo As ListViewItem = listviewused.Items.Add("")
        ' Every list writes to this same file, whichever tab is shown.
        Dim pathfile As String = Application.StartupPath & "/new.txt"
        My.Computer.FileSystem.WriteAllText(pathfile, Nothing, False, System.Text.Encoding.Default)
        For i As Integer = 0 To (columcount - 1)

            If listviewused.Items(focusedlwindex).SubItems.Count <= i Then listviewused.Items(focusedlwindex).SubItems.Add("")
            If noveslovo.SubItems.Count <= i Then noveslovo.SubItems.Add("")
            ' Each prompt is prefilled with the focused row's cell, so accepting every box copies
            ' that row. The prompt title is the column's Name, not its header Text.
            noveslovo.SubItems(i).Text = InputBox("nové", listviewused.Columns(i).Name, listviewused.Items(focusedlwindex).SubItems(i).Text, 0, 5)
        Next
        ' New words

        Dim s As String = Nothing
        For i As Integer = 0 To (columcount - 1)
            s = s & listviewused.Columns(i).Text + vbTab
        Next
        My.Computer.FileSystem.WriteAllText(pathfile, s & vbNewLine, True, System.Text.Encoding.Default)
        ' ulozim zoradene slova
        listviewused.Sorting = SortOrder.Ascending
        listviewused.Sort()

        For Each itm As ListViewItem In listviewused.Items
            Dim s2 As String = Nothing
            For x As Integer = 0 To itm.SubItems.Count - 1
                s2 = s2 & itm.SubItems(x).Text + vbTab
            Next
            My.Computer.FileSystem.WriteAllText(pathfile, s2 & vbNewLine, True, System.Text.Encoding.Default)
        Next
    End Sub


    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Adds a column whose header is the item count converted to text, for example "0" for an
        ' empty list.
        ListView1.Columns.Add(ListView1.Items.Count).Width = 100
        ListView2.Columns.Add(ListView2.Items.Count).Width = 100
        ListView3.Columns.Add(ListView3.Items.Count).Width = 100
        ListView4.Columns.Add(ListView4.Items.Count).Width = 100
        ListView5.Columns.Add(ListView5.Items.Count).Width = 100

        TabControl1.TabPages(0).Text = (slovesá)
        TabControl1.TabPages(1).Text = (citoslovcedruh)
        TabControl1.TabPages(2).Text = (podstmenadruh)
        TabControl1.TabPages(3).Text = (prídmenadruh)
        TabControl1.TabPages(4).Text = (ostatnédruh)
        TabControl1.TabPages(5).Text = (exceptionlng)
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick


        ' Assigning ListViewItemSorter sorts the list immediately. The empty Catch swallows any
        ' failure, such as an item that lacks a subitem for the clicked column, and the list is
        ' then left as it was.
        Try
            ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick


        Try
            ListView2.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick


        Try
            ListView3.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick


        Try
            ListView4.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick


        Try
            ListView5.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks only at ListViews placed directly on the selected tab page. The members are reached by
    ''' late binding, because pagecontrol is typed Object.
    ''' </summary>
    Public Sub finditem()

        ' An empty search text changes nothing, so earlier highlighting stays.
        If TextBox1.Text = String.Empty Then

        Else
            For Each pagecontrol As Object In TabControl1.TabPages(TabControl1.SelectedIndex).Controls ' for every control on the selected tab page
                If TypeOf pagecontrol Is ListView Then
                    For Each s As ListViewItem In pagecontrol.items ' for each listview item
                        For Each litemSubItems In s.SubItems
                            ' Contains is an ordinal, case-sensitive match: "Ab" matches "xAby"
                            ' but not "xaby".
                            If litemSubItems.Text.Contains(TextBox1.Text) Then
                                ' The per-cell BackColor shows only once the item stops using its
                                ' own style for its subitems.
                                s.UseItemStyleForSubItems = False
                                litemSubItems.BackColor = Color.LightGreen
                                ' Scrolls to every match in turn, so the last matching row ends up
                                ' in view.
                                pagecontrol.EnsureVisible(s.Index)
                            Else
                                litemSubItems.BackColor = Color.White
                            End If

                        Next
                    Next
                End If
            Next

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        finditem()
    
    End Sub


    ''' <summary>
    ''' Pressing Enter here, on Button3, on the tab control or in the search box runs the same
    ''' search.
    ''' </summary>
    Private Sub Form2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = vbCr Then


            finditem()
        End If
    End Sub

    Private Sub Button3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Button3.KeyPress
        If e.KeyChar = vbCr Then
            finditem()
        End If
    End Sub


    Private Sub TabControl1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TabControl1.KeyPress
        If e.KeyChar = vbCr Then

            finditem()
        End If
    End Sub


    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = vbCr Then

            finditem()
        End If
    End Sub

    Private Sub ListView7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView7.SelectedIndexChanged

    End Sub
End Class
