' Loads word lists from text files into in-memory lists and Form2 list views, and advances
' SplashScreen3's bar through the shared bari counter. It also writes the edited lists back when
' the form closes. databasaverbs and databasacitoslovcia parse tab-separated tables whose first
' line supplies the column headers. filesdic reads files with one entry per line, which uloz later
' rewrites with the same LF separator, so the two methods must stay in step. The last two methods
' add a single flagged word to lists when its flags or its ending match.
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one list-view row per data line of the verb table and fills slovesa, neurcitky,
    ''' kodverbs and slovpodstmena. The custom dictionary at custdic is then appended to the same
    ''' view and lists.
    ''' </summary>
    Public Sub databasaverbs()
        Dim lvd As ListView = Form2.ListView1
        lvd.Columns.Clear()
        l = My.Settings.lang
        ' Dropping the LF of CR LF lines keeps it off the first field of every line.
        verbs = My.Computer.FileSystem.ReadAllText(path & verbfile, System.Text.Encoding.Default).Replace(vbLf, "").Split(vbCr)
        ' tda is the progress added per line, so the table contributes about 150 to bari in total.
        ' With 3001 lines (uc 3000) it is 0.05, and the bar is redrawn every 800 lines, when
        ' percent reaches 40. A one-line file keeps 0.3.
        Dim tda As Single
        Dim uc As Integer = verbs.GetUpperBound(0)
        tda = 0.3
        If uc > 0 Then tda = 150 / uc
        Dim percent As Single = 0
        ' Any exception inside the loop silently ends reading of the table, keeping the rows and
        ' words loaded so far.
        Try
            For x = 0 To uc
                lvd.Items.Add("")

                percent += tda
                If percent >= 40 Then
                    bari += percent
                    SplashScreen3.ShowBar(bari)
                    percent = 0
                End If

                If verbs(x) <> String.Empty And verbs(x) <> Nothing Then
                    Dim slova As String() = verbs(x).Split(vbTab)
                    For y = 0 To slova.GetUpperBound(0)
                        Dim slovo As String = slova(y).ToLower

                        ' Header fields become columns only while the column count is below the
                        ' last field index, so a header of 5 fields gives 4 columns. The inner Try
                        ' skips any field whose column or kodverbs entry cannot be added, without
                        ' stopping the table.
                        If x = 0 Then
                            Try
                                If lvd.Columns.Count < slova.GetUpperBound(0) Then
                                    lvd.Columns.Add(slovo.ToLower).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                                    If lvd.Columns(lvd.Columns.Count - 1).Width < 100 Then lvd.Columns(lvd.Columns.Count - 1).Width = 100
                                    kodverbs.Add(y, slovo)
                                End If
                            Catch ex As Exception : End Try
                        ElseIf x > 0 Then
                            If y = 0 Then neurcitky.Add(slovo)
                            ' A new item already holds one subitem, its own text, so adding one
                            ' per field keeps index y valid. Field 0 sets the item text itself.
                            lvd.Items(x - 1).SubItems.Add("")
                            lvd.Items(x - 1).SubItems(y).Text = slovo
                            If slovo <> String.Empty And slovo <> " " And slovo <> Nothing Then
                                slovesa.Add(slovo.ToLower)
                                ' Only the first ten fields get extra forms. For l up to 2 that is
                                ' "ne"+word; for l equal to 3 it is "re"+word, word+"ing" and
                                ' word+"ed"; any other value of l adds none.
                                If y < 10 Then
                                    If l <= 2 Then
                                        slovesa.Add("ne" & slovo)
                                    ElseIf l = 3 Then
                                        slovesa.Add("re" & slovo)
                                        slovesa.Add(slovo.ToLower & "ing")
                                        slovesa.Add(slovo.ToLower & "ed")
                                    End If
                                Else
                                    ' Fields from index 10 onward are kept only when they end in
                                    ' "nie" or "tie". Each is stored bare and again with each
                                    ' entry of predpony in front, so two prefixes give three
                                    ' entries.
                                    If slovo.EndsWith("nie") Or slovo.EndsWith("tie") Then
                                        slovpodstmena.Add(slovo)
                                        For Each vodstp In predpony
                                            slovpodstmena.Add(vodstp & slovo)
                                        Next
                                    End If

                                End If
                            End If

                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try

        ' With no custom file, gocust is set False. Otherwise the file's lines share the progress
        ' counter, with tda reset to 200 spread over the lines. A single-line file instead adds
        ' 200 at once, and tda keeps its last value.
        If My.Computer.FileSystem.FileExists(custdic) Then
            Dim custdiclines As String() = My.Computer.FileSystem.ReadAllText(custdic).Replace(vbLf, "").Split(vbCr)
            Dim ucc As Integer = custdiclines.GetUpperBound(0)
            If ucc > 0 Then
                tda = (200 / ucc)
            Else
                bari += 200
                SplashScreen3.ShowBar(bari)
            End If
            For cc = 0 To ucc
                Dim custword = custdiclines(cc)
                If custword <> String.Empty And custword <> Nothing Then
                    ' Tabbed lines become a full row. Their first ten fields are added to slovesa
                    ' with the same variants, but without lowercasing or a duplicate check.
                    If custword.Contains(vbTab) Then
                        Dim slova As String() = custword.Split(vbTab)
                        Form2.ListView1.Items.Add("")
                        Dim li As Integer = Form2.ListView1.Items.Count - 1
                        For n = 0 To slova.GetUpperBound(0)
                            lvd.Items(li).SubItems.Add("")
                            lvd.Items(li).SubItems(n).Text = slova(n)
                            If n < 10 Then
                                slovesa.Add(slova(n))
                                percent += tda
                                If percent >= 40 Then
                                    bari += percent
                                    SplashScreen3.ShowBar(bari)
                                    percent = 0
                                End If
                                If l <= 2 Then
                                    slovesa.Add("ne" & slova(n))
                                ElseIf l = 3 Then
                                    slovesa.Add("re" & slova(n))
                                    slovesa.Add(slova(n) & "ing")
                                    slovesa.Add(slova(n) & "ed")
                                End If
                            End If
                        Next
                    Else
                        percent += tda
                        If percent >= 40 Then
                            bari += percent
                            SplashScreen3.ShowBar(bari)
                            percent = 0
                        End If
                        ' A single-word line is added, with its variants, only if slovesa does not
                        ' hold it yet.
                        If Not slovesa.Contains(custword) Then
                            lvd.Items.Add(custword)
                            slovesa.Add(custword)
                            If l <= 2 Then
                                slovesa.Add("ne" & custword)
                            ElseIf l = 3 Then
                                slovesa.Add("re" & custword)
                                slovesa.Add(custword & "ing")
                                slovesa.Add(custword & "ed")
                            End If
                        End If
                    End If
                End If
            Next
        Else
            gocust = False
        End If
        ' Runs after the autosizing above, so the first column ends at 150 pixels whatever its
        ' header width.
        lvd.Columns(0).Width = 150
        lvd = Nothing
    End Sub
    ''' <summary>
    ''' Loads the tab-separated table at path &amp; citoslovciafile into Form2.ListView2 the same
    ''' way databasaverbs does. Each non-blank cell is collected, lowercased and trimmed, into
    ''' citoslovcia. Lines are split on CR LF here, not on CR alone.
    ''' </summary>
    Public Sub databasacitoslovcia()
        Dim lines() As String
        Dim lv As ListView = Form2.ListView2
        lv.Columns.Clear()
        Try
            lines = Split(My.Computer.FileSystem.ReadAllText(path & citoslovciafile, System.Text.Encoding.Default), vbCrLf)
            ' Timer2 starts before parsing and Timer1 only after all lines are read. An exception
            ' during parsing skips Timer1.Start.
            Timer2.Start()
            For i = 0 To lines.GetUpperBound(0)
                Form2.ListView2.Items.Add("")
                Dim re As String() = Split(lines(i), vbTab)

                For n = 0 To re.GetUpperBound(0)
                    Dim nee As String = re(n)

                    If i = 0 Then
                        If lv.Columns.Count < re.GetUpperBound(0) Then
                            lv.Columns.Add(nee.ToLower).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                            If lv.Columns(lv.Columns.Count - 1).Width < 100 Then lv.Columns(lv.Columns.Count - 1).Width = 100
                        End If

                    ElseIf i > 0 Then
                        lv.Items(i - 1).SubItems.Add("")
                        lv.Items(i - 1).SubItems(n).Text = nee.ToLower
                        If n <= re.GetUpperBound(0) Then
                            If nee <> String.Empty And nee <> " " And nee <> Nothing Then citoslovcia.Add(nee.ToLower.Trim)
                        End If

                    End If
                Next
            Next
            Timer1.Start()
        Catch ex As Exception
        End Try
        lv.Columns(0).Width = 150

        ' Sorting once, after all rows are added, leaves citoslovcia in ascending order. The row
        ' order of the view is unchanged.
        citoslovcia.Sort()
        lv = Nothing
    End Sub

    ''' <summary>
    ''' The value returned by EncryptData of an M1.Simple3Des built from driveSerial goes into
    ''' My.Settings.pocetvietk. Each list is then written over its file, joined with LF, the
    ''' separator filesdic splits on. The lists are cleared at the end, so a second call before
    ''' filesdic reloads them would write empty files.
    ''' </summary>
    Public Sub uloz()
        ' A failure here is swallowed, so the word lists below are still written.
        Try
            Dim driveSerialNumber As String = driveSerial
            Dim Val As New M1.Simple3Des(driveSerialNumber)
            My.Settings.pocetvietk = Val.EncryptData(pocetviet)

        Catch f As Exception

        End Try
        My.Computer.FileSystem.WriteAllText(dicpodstpath, String.Join(vbLf, dicpodst), False)
        My.Computer.FileSystem.WriteAllText(dicpridpath, String.Join(vbLf, dicrid), False)
        My.Computer.FileSystem.WriteAllText(dicverbpath, String.Join(vbLf, dicrverb), False)
        My.Computer.FileSystem.WriteAllText(dicrestpath, String.Join(vbLf, dicrrest), False)
        My.Computer.FileSystem.WriteAllText(dicnumepath, String.Join(vbLf, dicnumerals), False)
        ' When l is below 3, podstprídarray goes to dicprpodstmenápath only if it has more than
        ' 100 entries; otherwise it goes to dicwtpath when non-empty. It is joined with vbNewLine,
        ' unlike the lists above.
        If l < 3 Then
            If podstprídarray.Count > 100 Then My.Computer.FileSystem.WriteAllText(dicprpodstmenápath, String.Join(vbNewLine, podstprídarray), False)
        ElseIf podstprídarray.Count > 0 Then
            My.Computer.FileSystem.WriteAllText(dicwtpath, String.Join(vbNewLine, podstprídarray), False)
        End If
        dicpodst.Clear()
        dicrid.Clear()
        dicrverb.Clear()
        dicrrest.Clear()
        podstprídarray.Clear()
        dicnumerals.Clear()
        ' dicpríslovky is cleared although nothing in this method writes it.
        dicpríslovky.Clear()

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' uloz runs first because it stores pocetvietk in My.Settings, which Save then persists.
        uloz()
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Reloads the saved word lists into memory and into Form2's list views. Each file after the
    ''' numerals file is read only while go is still True, and this method never sets go True, so
    ''' the first missing file stops all later ones. A trailing LF in a file leaves an empty last
    ''' entry.
    ''' </summary>
    Public Sub filesdic()
        dicpodst.Clear()
        dicrid.Clear()
        dicrverb.Clear()
        dicrrest.Clear()
        dicnumerals.Clear()
        dicpríslovky.Clear()
        If My.Computer.FileSystem.FileExists(dicnumepath) Then
            dicnumerals.AddRange(My.Computer.FileSystem.ReadAllText(dicnumepath, System.Text.Encoding.UTF8).ToLower.Split(vbLf))
            For Each it In dicnumerals
                Form2.ListView9.Items.Add(it)
            Next
        Else
            go = False
        End If
        If My.Computer.FileSystem.FileExists(dicpodstpath) And go = True Then

            dicpodst.AddRange(My.Computer.FileSystem.ReadAllText(dicpodstpath, System.Text.Encoding.UTF8).ToLower.Split(vbLf))
            bari += 50
            SplashScreen3.ShowBar(bari)
            For Each slovo In dicpodst
                Form2.ListView3.Items.Add(slovo)
            Next
            bari += 50
            SplashScreen3.ShowBar(bari)
        Else
            go = False
        End If
        If My.Computer.FileSystem.FileExists(dicpridpath) And go = True Then
            dicrid.AddRange(My.Computer.FileSystem.ReadAllText(dicpridpath, System.Text.Encoding.UTF8).ToLower.Split(vbLf))
            bari += 50
            SplashScreen3.ShowBar(bari)
            For Each slovo In dicrid
                Form2.ListView4.Items.Add(slovo)
            Next
            bari += 50
            SplashScreen3.ShowBar(bari)
        Else
            go = False
        End If
        If My.Computer.FileSystem.FileExists(dicverbpath) And go = True Then

            dicrverb.AddRange(My.Computer.FileSystem.ReadAllText(dicverbpath, System.Text.Encoding.UTF8).ToLower.Split(vbLf))
            ' Every saved verb also goes into slovesa, but only entries containing "/" get derived
            ' forms.
            slovesa.AddRange(dicrverb)
            bari = bari + 50
            SplashScreen3.ShowBar(bari)
            For Each vb1 In dicrverb
                Form2.ListView1.Items.Add(vb1)
                If vb1.Contains("/") Then
                    ' For l up to 2, the "ne" form is added to both slovesa and ListView1. For l
                    ' equal to 3, the part before the first "/" is inflected and vb(1) is kept:
                    ' "move/a" gives "moving/a" and "moved/a", while "walk/a" gives "walking/a"
                    ' and "walked/a". The Contains check guarantees that vb(1) exists.
                    If l <= 2 Then
                        slovesa.Add("ne" & vb1)
                        Form2.ListView1.Items.Add("ne" & vb1)
                    ElseIf l = 3 Then
                        Dim vb As String() = vb1.Split("/")
                        Dim ve1 As String = vb(0)
                        Dim ve2 As String = vb(1)
                        If ve1.EndsWith("e") Then
                            slovesa.Add(ve1.Remove(ve1.Length - 1) & "ing/" & ve2)
                            slovesa.Add(ve1 & "d/" & ve2)
                        Else
                            slovesa.Add(ve1 & "ing/" & ve2)
                            slovesa.Add(ve1 & "ed/" & ve2)
                        End If
                    End If
                End If
            Next
            bari = bari + 50
            SplashScreen3.ShowBar(bari)

        Else
            go = False
        End If
        If My.Computer.FileSystem.FileExists(dicrestpath) And go = True Then

            ' This 50 is shown on the bar together with the next one.
            bari = bari + 50

            ' Unlike the other files, these entries keep their case.
            dicrrest.AddRange(My.Computer.FileSystem.ReadAllText(dicrestpath, System.Text.Encoding.UTF8).Split(vbLf))
            bari = bari + 50
            SplashScreen3.ShowBar(bari)
            Dim chrl As New List(Of String)
            For Each rl In dicrrest

                ' Entries containing "/c" go to ListView7, and the name removebackslash writes
                ' into nml goes to dicnameslist. All other entries go to ListView5.
                If Not rl.Contains("/c") Then
                    Form2.ListView5.Items.Add(rl)

                Else
                    Dim nml As String = String.Empty
                    removebackslash(rl, nml, "")
                    dicnameslist.Add(nml)
                    Form2.ListView7.Items.Add(rl)
                    chrl.Add(rl)
                End If

            Next
            ' The "/c" entries are removed after the loop, since removing them during the For Each
            ' would throw. dicrrest then keeps only ListView5's entries, so uloz writes only those
            ' back to dicrestpath.
            dicrrest.RemoveAll(Function(ar) chrl.Contains(ar))
            bari = bari + 50
            SplashScreen3.ShowBar(bari)
        Else
            go = False
        End If

    End Sub
    ''' <summary>
    ''' Records word as a numeral when numeralsflag shares any element with flagArray, and as a
    ''' multiple when násobkyflag does, using ordinal comparison. Each match adds wordflag to
    ''' ListView9 and dicnumerals, so a word matching both appears twice. find is only ever set True
    ''' here, never reset.
    ''' </summary>
    Public Sub načítaniečíslovky(ByVal wordflag As String, ByVal flagArray As Array, ByVal word As String, ByRef find As Boolean)
        If numeralsflag IsNot Nothing Then
            If numeralsflag.Intersect(flagArray, StringComparer.Ordinal).Count > 0 Then
                číslovky.Add(word)
                find = True
                Form2.ListView9.Items.Add(wordflag)
                dicnumerals.Add(wordflag)
            End If
        End If
        If násobkyflag IsNot Nothing Then
            If násobkyflag.Intersect(flagArray, StringComparer.Ordinal).Count > 0 Then
                násobky.Add(word)
                find = True
                Form2.ListView9.Items.Add(wordflag)
                dicnumerals.Add(wordflag)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Checks koncovky in order and acts on the first ending that word ends with, then returns. It
    ''' adds wordflag to dicvar, sets lv.Name to "Form2.ListView" plus lvi, and adds wordflag to
    ''' lv's items. With koncovky {"ing", "g"} and word "running", only "ing" is used, so wordflag
    ''' is added once. With no match nothing changes, find included.
    ''' </summary>
    Public Sub druhpodľakoncovky(ByVal wordflag As String, ByVal word As String, ByRef find As Boolean, ByVal lvi As Integer, ByVal koncovky() As String, ByRef dicvar As List(Of String))

        For Each ending In koncovky
            If word.EndsWith(ending) Then
                dicvar.Add(wordflag)
                find = True
                lv.Name = "Form2.ListView" & lvi
                lv.Items.Add(wordflag)
                Exit Sub
            End If
        Next

    End Sub

End Class
