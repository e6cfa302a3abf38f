' Loads the word lists and settings the editor needs at start-up, and handles the toolbar's new,
' open, save, print, clipboard and analyse buttons. The form's load event calls start, which sets
' the interface language, clears the in-memory dictionaries and Form2 list views, refills them
' from files and advances the splash bar as it goes. The menu captions and check marks come from
' the language strings, the quote characters and My.Settings, and the check marks are copied into
' matching M1 flags. The save, print, cut and copy handlers act on RichTextBox1 or RichTextBox2
' according to richfocusint. Save and open both use My.Settings.lastsaved, so the open dialog
' starts at the last file saved or opened.
Imports System.IO
Imports System.Text
Imports System.Linq

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        M1.ghj()
        start()

    End Sub
    Sub dicnames()

        ' Each UTF-8 line becomes one ListView7 row, and the header of the second column shows the
        ' total. That total is the whole of dicnameslist, because lines are appended to what the
        ' list already holds.
        If My.Computer.FileSystem.FileExists(namespath) = True Then

            dicnameslist.AddRange(File.ReadAllLines(namespath, Encoding.UTF8))

            For Each i In dicnameslist
                Form2.ListView7.Items.Add(i)
            Next
            Form2.ListView7.Columns(1).Text = dicnameslist.Count
        End If

    End Sub

    Sub dicplaces()

        ' A missing places file is skipped, so dicplacelist stays as it was.
        If My.Computer.FileSystem.FileExists(placespath) = True Then

            dicplacelist.AddRange(File.ReadAllLines(placespath, Encoding.UTF8))

        End If

    End Sub

    '#############
    Function IsDate(ByRef stringdate As Object) As Boolean

        Dim dte As DateTime
        Dim bDate As Boolean = False

        ' Only a DateTime value or a string that DateTime.TryParse accepts gives True; any other
        ' type, and Nothing, gives False.
        If stringdate <> Nothing Then
            If TypeOf stringdate Is DateTime Then
                Return True
            Else ' otherwise test it
                If stringdate.GetType Is GetType(String) Then ' only a string is parsed as a date
                    bDate = DateTime.TryParse(stringdate, dte)
                End If
            End If
        End If

        Return bDate
    End Function
    '################

    Sub rep()

        Dim item As String
        ' An aff with one entry or fewer is skipped entirely.
        If aff.Length > 1 Then


            For Each item In aff

                ' Any entry that contains REP anywhere is taken, not only entries that start with
                ' it.
                If item.Contains("REP") = True Then

                    ' The first word (index 0) is skipped and the next two non-empty words are
                    ' kept, so repeated spaces do not matter. For example, "REP  ab  cd" adds "ab"
                    ' & vbTab & "cd", while an entry with only one word after the first adds
                    ' nothing.
                    Dim array As String() = item.Split(" ")
                    Dim str1 As String = String.Empty
                    Dim str2 As String = String.Empty

                    For i = 1 To array.GetUpperBound(0)

                        If array(i) <> Nothing And array(i) <> String.Empty Then


                            If str1 = String.Empty Then
                                str1 = array(i)
                            Else
                                str2 = array(i)
                                replist.Add(str1 & vbTab & str2)
                                Exit For
                            End If

                        End If

                    Next

                End If
            Next

        End If

    End Sub

    Sub premenovanietoolstrip()
        Dim addquotes As String = "Add missing quote marks"
        Dim addcomma As String = "Add missing comma before the quotes "
        Dim spacing As String = "spacing between comma and quote  "

        ' The English texts set above stay in place for case 3 and for any value not listed here.
        ' The spacing text is replaced only in cases 1 and 2.
        Select Case l
            Case 1
                spacing = "medzera medzi čiarkou a úvodzovkami"
                addquotes = "pridanie chýbajúcich úvodzoviek"
                addcomma = "pridanie chýbajúcej čiarka pred úvodzovkami"
            Case 2
                spacing = "mezera mezi čárkou a úvozovkami"
                addquotes = "Přidání chýbajúcich úvozovek"
                addcomma = "Přidání chybějící čárky před uvozovkami"
            Case 3
                addquotes = "Add missing quote marks"
                addcomma = "Add missing comma before the quotes "
        End Select

        ' These captions use the current uvdole, so with "„" the second item reads "word :„ =
        ' word:„".
        WordWordToolStripMenuItem1.Text = "word , = word, finally"
        WordWordToolStripMenuItem2.Text = "word :" & uvdole & " = word:" & uvdole
        WordwordToolStripMenuItem3.Text = uvdole & " word = " & uvdole & "word"
        Addmissingquotemarks10.Text = addquotes
        WordWordToolStripMenuItem4.Text = "word:" & uvdole & " = word: " & uvdole
        WordWordToolStripMenuItem5.Text = "word" & uvdole & ": = word: " & uvdole
        WordWordToolStripMenuItem6.Text = spacing
        WordWordToolStripMenuItem7.Text = "word" & uvdole & ", = word," & uvdole
        AddMissingCommaBeforeTheQuotes11.Text = addcomma
        WordWordToolStripMenuItem8.Text = ",word = , word"
        WordWordToolStripMenuItem9.Text = "word , = word,"
    End Sub

    Sub itemcheckeditemonload()

        ' The show setting chooses the caption as well as the check mark: zobraziťslov when
        ' checked, skryťslov when not.
        If My.Settings.show Then
            ZobraziťSlovnéDruhyToolStripMenuItem.Text = zobraziťslov
            ZobraziťSlovnéDruhyToolStripMenuItem.Checked = True
        Else
            ZobraziťSlovnéDruhyToolStripMenuItem.Text = skryťslov
            ZobraziťSlovnéDruhyToolStripMenuItem.Checked = False
        End If

        ' Each setting below is handled the same way: the menu item's check mark and the matching
        ' M1 flag are both set from the saved value, so the menu and the flags agree from the
        ' start.
        If My.Settings.odstranenie_medzery_preklepu Then
            WordWordToolStripMenuItem1.Checked = True
            M1.odstranenie_medzery_preklepu_boo = True
        Else
            WordWordToolStripMenuItem1.Checked = False
            M1.odstranenie_medzery_preklepu_boo = False
        End If

        If My.Settings.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami Then
            WordWordToolStripMenuItem2.Checked = True
            M1.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo = True
        Else
            WordWordToolStripMenuItem2.Checked = False
            M1.odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo = False
        End If

        If My.Settings.odstranenie_medzery_za_úvodzovkami Then
            WordwordToolStripMenuItem3.Checked = True
            M1.odstranenie_medzery_za_úvodzovkami_boo = True
        Else
            WordwordToolStripMenuItem3.Checked = False
            M1.odstranenie_medzery_za_úvodzovkami_boo = False
        End If

        If My.Settings.oprava_dvojbodkapridanie_medzery Then
            WordWordToolStripMenuItem4.Checked = True
            M1.oprava_dvojbodkapridanie_medzery_boo = True
        Else
            WordWordToolStripMenuItem4.Checked = False
            M1.oprava_dvojbodkapridanie_medzery_boo = False
        End If

        If My.Settings.oprava_úvodzovkyzpozadvojbodky_dopredu Then
            WordWordToolStripMenuItem5.Checked = True
            M1.oprava_úvodzovkyzpozadvojbodky_dopredu_boo = True
        Else
            WordWordToolStripMenuItem5.Checked = False
            M1.oprava_úvodzovkyzpozadvojbodky_dopredu_boo = False
        End If

        If My.Settings.oprava_úvodzovkyodstránenie_medzery Then
            WordWordToolStripMenuItem6.Checked = True
            M1.oprava_úvodzovkyodstránenie_medzery_boo = True
        Else
            WordWordToolStripMenuItem6.Checked = False
            M1.oprava_úvodzovkyodstránenie_medzery_boo = False
        End If

        If My.Settings.oprava_úvodzovkyzpozačiarky_dopredu Then
            WordWordToolStripMenuItem7.Checked = True
            M1.oprava_úvodzovkyzpozačiarky_dopredu_boo = True
        Else
            WordWordToolStripMenuItem7.Checked = False
            M1.oprava_úvodzovkyzpozačiarky_dopredu_boo = False
        End If

        If My.Settings.opravamedzierpred Then
            WordWordToolStripMenuItem8.Checked = True
            M1.opravamedzierpred_boo = True
        Else
            WordWordToolStripMenuItem8.Checked = False
            M1.opravamedzierpred_boo = False
        End If

        If My.Settings.opravamedzierza Then
            WordWordToolStripMenuItem9.Checked = True
            M1.opravamedzierza_boo = True
        Else
            WordWordToolStripMenuItem9.Checked = False
            M1.opravamedzierza_boo = False
        End If

        If My.Settings.pridanie_chýbajúcich_úvodzoviek Then
            Addmissingquotemarks10.Checked = True
            M1.pridanie_chýbajúcich_úvodzoviek_boo = True
        Else
            Addmissingquotemarks10.Checked = False
            M1.pridanie_chýbajúcich_úvodzoviek_boo = False
        End If

        If My.Settings.chýbajúca_čiarka_pred_úvodzovkami Then
            AddMissingCommaBeforeTheQuotes11.Checked = True
            M1.chýbajúca_čiarka_pred_úvodzovkami_boo = True
        Else
            AddMissingCommaBeforeTheQuotes11.Checked = False
            M1.chýbajúca_čiarka_pred_úvodzovkami_boo = False
        End If
    End Sub

    Sub start()
        ' bari drives the splash bar. Six steps of 50 follow after the bar is set to 1000, so it
        ' reaches 300 before the final ShowBar(1000) fills it.
        bari = 0

        Try
            ' Any exception from enabling drag-and-drop is swallowed, so start-up goes on without
            ' it.
            RichTextBox1.AllowDrop = True
        Catch ex As Exception
        End Try

        SplashScreen3.BarLong(1000)

        ' The language strings and the menu check are only set while Form10 is not visible. rep()
        ' is only called for language 1.
        If Not Form10.Visible Then
            loadfont()
            If My.Settings.lang = 1 Then
                slovenčina()
                rep()
                ToolStripMenuItem1.Checked = True
            ElseIf My.Settings.lang = 2 Then
                čeština()
                ToolStripMenuItem2.Checked = True
            ElseIf My.Settings.lang = 3 Then
                english()
                ToolStripMenuItem3.Checked = True
            End If
        End If

        ' The dictionaries are emptied before the loaders below refill them. ListView1 to
        ' ListView5 lose their columns as well as their items, while ListView6 only loses its
        ' items here.
        dicpodst.Clear()
        dicrid.Clear()
        dicrverb.Clear()
        dicrrest.Clear()
        citoslovcia.Clear()
        slovesa.Clear()
        dicnumerals.Clear()
        dicpríslovky.Clear()
        Form2.ListView1.Clear()
        Form2.ListView2.Clear()
        Form2.ListView3.Clear()
        Form2.ListView4.Clear()
        Form2.ListView5.Clear()
        Form2.ListView6.Items.Clear()

        ' These captions take the strings of the language chosen above, so they must be set after
        ' that branch.
        slovníkyToolStripMenuItem.Text = slovníky
        NadstaveniaToolStripMenuItem1.Text = nadstavenia
        up.Text = buyfullvesion
        OdstrániťČiarkyToolStripMenuItem.Text = odstrániťčiarky
        ToolStripMenuItem1.Text = slov
        ToolStripMenuItem2.Text = češ
        ToolStripMenuItem3.Text = eng
        Tn2.Text = jazyk
        Tn1.Text = nástroje

        ' Menu check marks and M1 flags are set from My.Settings before any dictionary is loaded.
        itemcheckeditemonload()

        ' Mono lays a list out again on every add unless it is between BeginUpdate and EndUpdate.
        Dim lists As ListView() = {Form2.ListView1, Form2.ListView2, Form2.ListView3, Form2.ListView4, Form2.ListView5, Form2.ListView6, Form2.ListView7, Form2.ListView8, Form2.ListView9, Form2.ListView10}
        Array.ForEach(lists, Sub(list) list.BeginUpdate())
        bari += 50
        SplashScreen3.ShowBar(CInt(bari))
        go = True
        gocust = True
        databasaverbs()
        filesdic()
        databasacitoslovcia()
        bari += 50
        SplashScreen3.ShowBar(CInt(bari))
        dicplaces()
        bari += 50
        SplashScreen3.ShowBar(CInt(bari))
        databasadic()
        M1.adverbload()
        dicverbsalsonounsload()
        dicmoreclassload()
        bari += 50
        SplashScreen3.ShowBar(CInt(bari))

        ' The current form size is recorded in meappwidth and meappheight.
        meappwidth = Me.Width
        meappheight = Me.Height
        KeyPreview = True
        up.Visible = True
        M1.AddContextMenu()
        bari += 50
        SplashScreen3.ShowBar(CInt(bari))

        ' Adjectives are only loaded when l is 3. The quote characters chosen here change between
        ' the two branches.
        If l = 3 Then
            adjectivesload()
            uvdole = Chr(147)
            uvhore2 = Chr(148)
            uvhore1 = """"
        Else
            uvdole = "„"
            uvhore1 = """"
            uvhore2 = Chr(147)
        End If
        ' The menu captions are built from the uvdole of this language.
        premenovanietoolstrip()

        podstpríd()
        bari += 50
        SplashScreen3.ShowBar(CInt(bari))
        dicnames()
        ' EndUpdate runs only after the last loader, so every list added to above is drawn once.
        Array.ForEach(lists, Sub(list) list.EndUpdate())
        SplashScreen3.ShowBar(1000)

        ' The two-column table spojkakombočiarka is turned into a list of two-item lists, one per
        ' row. The list is cleared first, so calling start again does not add the rows twice.
        spojkakombočiarkalist.Clear()
        For i As Integer = 0 To spojkakombočiarka.GetUpperBound(0)
            Dim pair As New List(Of String)
            pair.Add(spojkakombočiarka(i, 0))
            pair.Add(spojkakombočiarka(i, 1))
            spojkakombočiarkalist.Add(pair)
        Next
    End Sub

    Private Sub SaveToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveFileDialog1.Filter = "(*.txt)|*.txt"
        SaveFileDialog1.DefaultExt = "txt"

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileadresa As String = SaveFileDialog1.FileName

            ' A missing file is first created empty, then overwritten with the chosen box's text.
            If My.Computer.FileSystem.FileExists(fileadresa) = False Then
                My.Computer.FileSystem.WriteAllText(fileadresa, String.Empty, True)
            End If

            ' Unless RichTextBox1 had focus last, RichTextBox2 is the one saved. (On Mono the save
            ' dialog leaves neither box focused.)
            If richfocusint = 1 Then
                My.Computer.FileSystem.WriteAllText(fileadresa, RichTextBox1.Text, False)
            Else
                My.Computer.FileSystem.WriteAllText(fileadresa, RichTextBox2.Text, False)
            End If

            ' Saving the path here makes the next Open start in this file's folder.
            My.Settings.lastsaved = fileadresa
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        SaveFileDialog1.Filter = "(*.rtf)|*.rtf"
        SaveFileDialog1.DefaultExt = "rtf"

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileadresa As String = SaveFileDialog1.FileName
            ' RichTextBox1 is saved only when richfocusint is 1; any other value saves
            ' RichTextBox2.
            If richfocusint = 1 Then
                RichTextBox1.SaveFile(fileadresa)
            Else
                RichTextBox2.SaveFile(fileadresa)
            End If
            My.Settings.lastsaved = fileadresa
        End If
    End Sub

    Private Sub OpenToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripButton.Click
        Dim fileadresa As String = My.Settings.lastsaved

        Try

            OpenFileDialog1.Filter = "(*.rtf)|*.rtf|(*.txt)|*.txt"
            ' The filter follows the last path's extension. The check is case-sensitive, so ".RTF"
            ' picks neither index.
            If fileadresa.EndsWith("rtf") Then
                OpenFileDialog1.FilterIndex = 1
            ElseIf fileadresa.EndsWith("txt") Then
                OpenFileDialog1.FilterIndex = 2
            End If

            ' When the last path still exists, the dialog opens in its folder with its name filled
            ' in; otherwise it opens in My Documents.
            If My.Computer.FileSystem.FileExists(fileadresa) Then
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(fileadresa).DirectoryName
                OpenFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(fileadresa).Name
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If


            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fileName As String = OpenFileDialog1.FileName


                If My.Computer.FileSystem.FileExists(fileName) Then

                    ' A name ending in "rtf" is loaded as RTF. Every other file is read as plain
                    ' text, and either way it goes into RichTextBox1.
                    If OpenFileDialog1.FileName.EndsWith("rtf") Then


                        RichTextBox1.LoadFile(fileName)

                    Else

                        RichTextBox1.Text = System.IO.File.ReadAllText(fileName)
                    End If
                    My.Settings.lastsaved = fileName


                End If
            End If

        Catch ex As Exception
            ' Any failure, from the dialog set-up or from reading the file, is only reported in a
            ' message box.
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub eraselabel()


        ' Only labels placed directly on the form are blanked; labels inside containers keep their
        ' text.
        For Each i As Control In Me.Controls

            If TypeOf i Is Label Then
                i.Text = ""
            End If

        Next
    End Sub

    Private Sub NewToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripButton.Click
        ' Both editors, t3, the sentence and comma counters and the form's labels are reset
        ' together, so a new text starts from zero.
        RichTextBox1.ResetText()
        RichTextBox2.ResetText()
        t3.ResetText()
        poradievety = 0
        abet = 0
        čiarkaaddedsumaint = 0
        vetaint = 0
        eraselabel()
    End Sub

    Private Sub PrintToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripButton.Click

        If richfocusint = 1 Then
            ' The focused editor is written to tmpfile.rtf in the working directory and printed
            ' with the shell's print verb. Only richfocusint values 1 and 2 write the file.
            RichTextBox1.SaveFile("tmpfile.rtf")
        ElseIf richfocusint = 2 Then
            RichTextBox2.SaveFile("tmpfile.rtf")
        End If

        Dim psi As New ProcessStartInfo
        psi.UseShellExecute = True
        psi.Verb = "print"

        Timer1.Start()
        ' The second assignment replaces the first, so the window style used is Minimized.
        psi.WindowStyle = ProcessWindowStyle.Hidden
        psi.WindowStyle = ProcessWindowStyle.Minimized

        psi.FileName = "tmpfile.rtf"
        Process.Start(psi)
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    End Sub

    Private Sub CutToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles CutToolStripButton.Click
        ' Nothing is cut when richfocusint is neither 1 nor 2. Copy below works the same way.
        If richfocusint = 1 Then
            RichTextBox1.Cut()
        ElseIf richfocusint = 2 Then
            RichTextBox2.Cut()
        End If
    End Sub

    Private Sub CopyToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripButton.Click
        If richfocusint = 1 Then
            RichTextBox1.Copy()
        ElseIf richfocusint = 2 Then
            RichTextBox2.Copy()
        End If
    End Sub

    Private Sub PasteToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripButton.Click


        ' Pasting is handed to M1.pasterch1.
        M1.pasterch1()

    End Sub

    Sub adjectivesload()
        ' Each tab-separated line of the adjectives file becomes one row of ListView8.
        With Form2.ListView8
            .Columns.Clear()
            Try
                Dim headerdone As Boolean = False
                Dim lines As String() = File.ReadAllLines(dicadjectivespath)

                For i As Integer = 0 To lines.GetUpperBound(0)
                    Dim cells As String() = lines(i).Split(ControlChars.Tab)

                    For j As Integer = 0 To cells.GetUpperBound(0)
                        Dim cell As String = cells(j)

                        ' The column headers come only from the first line. Each cell longer than
                        ' two characters adds a column titled with its first letter in upper case,
                        ' so "big" gives a column "B".
                        If Not headerdone AndAlso cell.Length > 2 Then
                            .Columns.Add(cell.Remove(1).ToUpper())
                        End If

                        ' Row i is created once, on its first cell. Each later cell adds a
                        ' subitem, and the text always goes into the newest one, so "big" & vbTab
                        ' & "small" gives a row "big" with the subitem "small".
                        If .Items.Count - 1 < i Then
                            .Items.Add("")
                        End If

                        If j > 0 Then
                            .Items(i).SubItems.Add("")
                        End If

                        Dim last As Integer = .Items(i).SubItems.Count - 1
                        .Items(i).SubItems(last).Text = cell

                        ' Each non-blank cell, the header line included, adds its lower-case form
                        ' and that form plus "ed", so "Walk" adds "walk" and "walked".
                        If cell <> String.Empty And cell <> " " And cell <> Nothing Then
                            adjectives.Add(cell.ToLower().Trim())
                            adjectives.Add((cell.ToLower() & "ed").Trim())
                        End If
                    Next

                    headerdone = True
                Next

                ' The list is sorted once after all lines are read. If a read error stops the
                ' loop, the catch swallows it and the sort is skipped.
                adjectives.Sort()
            Catch ex As Exception
            End Try
        End With
    End Sub

    Sub podstpríd()
        With Form2.ListView6
            .Items.Clear()
            .Columns.Clear()
            podstprídarray.Clear()

            ' When l is below 3, the list of nouns used as attributes comes from a file. When l is
            ' 3, ListView6 instead shows the tab-separated twin-words file.
            If l < 3 Then
                .Columns.Add("podstatné mená ako prívlastky").AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

                If My.Computer.FileSystem.FileExists(dicprpodstmenápath) Then
                    ' LF characters are removed and the text is split on CR. A file with no line
                    ' break therefore gives a single entry.
                    podstprídarray.AddRange(My.Computer.FileSystem.ReadAllText(dicprpodstmenápath).Replace(vbLf, "").Split(ControlChars.Cr))
                End If

                ' Fewer than two entries, which includes a missing file, makes the list be built
                ' from dicpodst instead.
                If podstprídarray.Count > 1 Then
                    For Each item As String In podstprídarray
                        .Items.Add(item.Trim())
                    Next
                Else
                    For Each entry As String In dicpodst
                        For Each ending As String In koncovkyprídavnýchpodstatnýchmien
                            ' Only the part before the first "/" is used, so an entry "abc/x" is
                            ' tested as "abc". A word matching several endings is added once per
                            ' ending.
                            Dim word As String = entry.Split("/"c)(0).Trim()
                            If word.EndsWith(ending) Then
                                podstprídarray.Add(word)
                                .Items.Add(word)
                            End If
                        Next
                    Next
                End If
            Else
                .Columns.Add("twinswords").Width = 100

                ' The twin-words file is created empty if it is missing, so the read below always
                ' finds it. An empty file still gives one empty row.
                If Not My.Computer.FileSystem.FileExists(dicwtpath) Then
                    My.Computer.FileSystem.WriteAllText(dicwtpath, String.Empty, False)
                End If

                ' The LF of CRLF lines is dropped, so the lines come back as uloz wrote them.
                podstprídarray.AddRange(My.Computer.FileSystem.ReadAllText(dicwtpath).Replace(vbLf, "").Split(ControlChars.Cr))

                For Each line As String In podstprídarray
                    Dim parts As String() = line.Split(ControlChars.Tab)
                    .Items.Add("")
                    ' At most one column is added per line, so the column count only grows by one
                    ' even when a line has more parts than that.
                    If .Columns.Count < parts.Length Then .Columns.Add("")
                    Dim row As Integer = .Items.Count - 1
                    Dim col As Integer = 0
                    For Each part As String In parts
                        ' Every part adds a subitem before setting the one at col. For "a" & vbTab
                        ' & "b" the row ends as "a", "b" and one empty subitem.
                        .Items(row).SubItems.Add("")
                        .Items(row).SubItems(col).Text = part
                        col += 1
                    Next
                Next
            End If
        End With
    End Sub

    Sub dicverbsalsonounsload()
        If My.Computer.FileSystem.FileExists(dicverbsalsonounpath) Then
            ' Lines are appended to dicverbsalsonouns as they are, with no de-duplication.
            dicverbsalsonouns.AddRange(File.ReadAllLines(dicverbsalsonounpath))
        End If
    End Sub

    Sub dicmoreclassload()
        If My.Computer.FileSystem.FileExists(dicmorelasspath) Then
            For Each line As String In File.ReadAllLines(dicmorelasspath)
                Dim classes As New List(Of String)
                ' The first cell is the key and the remaining cells are its classes, so a line
                ' with no tab maps to an empty list.
                Dim cells As String() = line.Split(ControlChars.Tab)
                For i As Integer = 1 To cells.GetUpperBound(0)
                    classes.Add(cells(i))
                Next
                ' When a key appears again, its first line wins and later lines are ignored.
                If Not dicmclasslist.ContainsKey(cells(0)) Then
                    dicmclasslist.Add(cells(0), classes)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Labels, the suggestion panel and both counters are reset before subAnal() runs, so results from an
    ''' earlier run do not add up.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        eraselabel()
        Form3.FlowLayoutPanel1.Controls.Clear()
        čiarkaaddedsumaint = 0
        čiarkasuggestedsumaint = 0
        subAnal()
    End Sub

End Class
