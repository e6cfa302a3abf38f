Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one fragment per call: the scan begins at abet and leaves it past the terminator, so
    ''' repeated calls walk through the whole text of RichTextBox1. Everything runs inside one Try
    ''' whose empty Catch ends the call silently on any exception, leaving whatever has already been
    ''' written to RichTextBox2 and to the shared counters.
    ''' </summary>
    Public Sub subAnal()
        ' Holds word numbers, not character offsets. pocetslov rises once per space kept in
        ' checkhyphen, so a fragment that starts with a space has the empty word 0 and its first
        ' real word at 1, matching that word's index in slova.
        Dim hyphenIndexList As List(Of Integer) = New List(Of Integer)
        ' The number of commas still suggested after the added ones are subtracted. It is set only
        ' by the estimate near the end and is then added to čiarkasuggestedsumaint.
        Dim popnamečiarky As Integer = 0
        ' Counts the commas this call inserts. Each insertion site raises it together with adding
        ' an offset to ciarkapozicie and a word index to noquantothers.
        Dim pocetpridanychčiarok As Integer = 0
        Dim sentence As String = RichTextBox1.Text
        Dim chýbajúceset As Integer = 0
        ' index is a Char, so when a string is assigned to it, only the string's first character
        ' is kept. It holds the terminator that was found, is removed from slovamale and cith, and
        ' is appended to newvetastr at the end.
        Dim index As Char
        ' Starts as Nothing. The & operator treats Nothing as an empty string, and the comparisons
        ' with String.Empty further down treat it the same way, so an empty scan behaves like "".
        Dim checkhyphen As String = Nothing
        ' Is " " right after a kept space and empty after any other character. A second space in a
        ' row therefore equals lastchecked and is dropped, so "a␣␣b" is kept as "a␣b".
        Dim lastchecked As String = String.Empty
        Dim fontvshort As Font
        ' Maps each character offset read in RichTextBox1 to its font. It is filled during the
        ' scan and replayed onto RichTextBox2 once the sentence has been written.
        Dim dictfontcolor As New Dictionary(Of Integer, Font)
        ' The length of RichTextBox2 before this sentence is written. Comma offsets, font slots
        ' and the green highlight are all computed as offsets added to it.
        Dim dlzkaoľh = RichTextBox2.TextLength
        Dim dlzka = sentence.Length
        Dim kontrola2apostr As Boolean = False

        ' When l is 3, the two upper-quote characters are set before the scan, so the quote
        ' look-ahead, the citoslov test and the quote counts all use these values.
        If l = 3 Then
            uvhore2 = ChrW(&H201D)
            uvhore1 = """"
        End If

        Try
            ' Empty text skips all analysis; only the final Else runs, which still increments
            ' vetaint.
            If sentence <> String.Empty Then
                Dim apostrof As String = Nothing
                Dim cont2apostrif As Boolean = False
                ' datumend starts at the first index scanned and i never goes below it. So the
                ' tests i < datumend can succeed only after the call to isdatumniekoniecvety has
                ' moved datumend forward.
                Dim datumend As Integer = abet
                Dim pocetslov = 0
                Dim znak As String

                ' Resumes at the shared abet and runs until the first terminator that ends the
                ' fragment, or to the end of the text when there is none.
                For i = abet To dlzka - 1
                    znak = sentence(i)
                    ' Reading SelectionFont needs a one-character selection, so this moves the
                    ' selection in RichTextBox1 for every character. The font is stored under that
                    ' character's offset.
                    RichTextBox1.Select(i, 1)
                    fontvshort = RichTextBox1.SelectionFont
                    dictfontcolor.Add(i, fontvshort)

                    ' Collapses runs of spaces, as described for lastchecked. pocetslov counts
                    ' only the spaces that are kept, so it stays in step with the positions
                    ' produced by splitting checkhyphen on single spaces.
                    If lastchecked <> znak Then
                        checkhyphen = checkhyphen & znak
                        lastchecked = String.Empty
                        If znak = " " Then
                            lastchecked = znak
                            ' Example: for checkhyphen " It rained", the first space makes
                            ' pocetslov 1 while "It" is read, and the next space makes it 2 for
                            ' "rained", which are their indices in slova.
                            pocetslov += 1
                        End If
                    End If

                    ' abet moves once for every character read, collapsed spaces included. After
                    ' an Exit For it therefore points just past the terminator, which is where the
                    ' next call starts.
                    abet += 1

                    ' Looks one character ahead for a quote. At the last character the index is
                    ' out of range, and the empty Catch leaves cont2apostrif and apostrof as they
                    ' were set for the previous character.
                    Try
                        If sentence(i + 1) = uvhore1 Or sentence(i + 1) = uvhore2 Then
                            Try
                                ' kontrola2apostr is True when the quote is followed directly
                                ' by something other than a space. It is passed to the
                                ' sentence-spacing step, vkladá_hýbajúcu_medzeru_medzi_vety.
                                If sentence(i + 2) <> " " Then
                                    kontrola2apostr = True
                                Else
                                    kontrola2apostr = False
                                End If
                            Catch ex As Exception

                            End Try
                            ' Marks that a quote follows the current character. When the loop
                            ' exits on a terminator, this flag makes the quote get appended after
                            ' the terminator near the end.
                            cont2apostrif = True
                            apostrof = sentence(i + 1)
                        Else
                            cont2apostrif = False
                        End If
                    Catch ex As Exception

                    End Try

                    ' When isdatumniekoniecvety returns True, the terminator does not end the
                    ' fragment. It stays inside checkhyphen, and the scan goes on after it.
                    If koniecvety.Contains(znak) Then
                        If Not isdatumniekoniecvety(i, sentence, datumend) Then
                            If cont2apostrif = True Then
                                index = znak & apostrof
                            Else
                                index = znak
                            End If

                            ' A line-break terminator sets novyodsek, and novyodsekreset False
                            ' keeps it set after this call. It is cleared near the end only after a
                            ' sentence ending in another terminator has been spaced.
                            If znak = vbCrLf Or znak = vbCr Or znak = vbLf Then
                                novyodsek = True
                                novyodsekreset = False
                                Exit For
                            Else
                                novyodsekreset = True
                                Exit For
                            End If
                        Else
                            ' A terminator judged part of a date (only characters before
                            ' datumend count) records the current word index. In the first
                            ' pass that word is tagged číslovkadruh with linkvar "date", and
                            ' comma rules skip words whose vzor is "date".
                            If Not hyphenIndexList.Contains(pocetslov) And i < datumend Then
                                hyphenIndexList.Add(pocetslov)
                            End If
                        End If
                    End If

                    ' Any non-space character before datumend also marks its word. So every word
                    ' overlapping the date span ends up in hyphenIndexList, not only the word
                    ' holding the terminator.
                    If Not hyphenIndexList.Contains(pocetslov) And i < datumend And znak <> " " Then
                        hyphenIndexList.Add(pocetslov)
                    End If

                Next

                ' vetaint counts fragments. It is compared with početviet before Form3 is shown,
                ' and it is copied into početviet once the end of the text is reached.
                vetaint += 1

                Try
                    ' pocetviet is increased only while it holds an Integer. If it is Nothing,
                    ' GetType throws, and the Catch skips the increment without stopping the
                    ' sentence.
                    If pocetviet.GetType Is GetType(Integer) Then
                        pocetviet = pocetviet + 1
                    End If
                Catch ex As Exception

                End Try

                ' Starts with the citoslovcia entries found among the words and later also gets
                ' hyphenated words containing one of them. The second pass puts commas around the
                ' matching words.
                Dim jedslov As New List(Of String)
                ' A fragment of at most three characters containing a quote is not analysed.
                ' When uvaddendclause is set it is handled in the last branch, where the quote is
                ' removed and the rest appended as is.
                Dim citoslov As Boolean = checkhyphen.Length <= 3 And (checkhyphen.Contains(uvhore1) Or checkhyphen.Contains(uvhore2))

                ' Only a non-empty fragment that is not a short quote fragment gets the two
                ' passes. The other two branches append checkhyphen to RichTextBox2 as it was
                ' read.
                If checkhyphen <> String.Empty And Not citoslov Then
                    Dim slova As String()
                    Dim slovamale As String()
                    Dim predslovo As String

                    ' povodneciarky counts the commas already in the sentence and feeds the
                    ' estimate of missing commas after the second pass.
                    Dim povodneciarky As Integer = (From t In checkhyphen Where t = "," Select t).Count
                    ' cith drops everything from the last occurrence of the terminator onwards, so
                    ' the last word in slova loses the terminator and any quote after it. Example:
                    ' " It rained." with index "." gives cith " It rained" and slova {"", "It",
                    ' "rained"}.
                    Dim pomcit As Integer = checkhyphen.LastIndexOf(index)
                    Dim cith As String = checkhyphen
                    If pomcit >= 0 Then
                        cith = checkhyphen.Remove(pomcit)
                    End If

                    slova = cith.Split(" "c)
                    ' slovamale is the copy used for lookups: lower case, trimmed (so it has no
                    ' empty leading word), with commas and the terminator removed. It is used for
                    ' membership tests, while slova keeps the original case and the positions.
                    slovamale = checkhyphen.ToLower.Trim.Replace(",", "").Replace(index, "").Split(" "c)

                    Dim citinarr = 0
                    ' Distinct keeps each matching citoslovcia entry once. Any match sets citinarr
                    ' to 1, which reaches form3table as a Boolean and also acts as an allowance in
                    ' the estimate of missing commas.
                    Dim citread = From cit As String In citoslovcia Where slovamale.Contains(cit) Distinct Select cit
                    Dim citoslovciacount = citread.Count()
                    jedslov.AddRange(citread.ToArray)

                    If citoslovciacount > 0 Then
                        citinarr = 1
                    End If

                    Dim typslova As New Dictionary(Of Integer, String)
                    Dim paslova As New List(Of String)
                    Dim posindex As New List(Of Integer)
                    Dim altercompliance As List(Of Integer) = New List(Of Integer)
                    Dim podstindex As List(Of Integer) = New List(Of Integer)

                    ' sloveso is a deferred LINQ query over slovamale, so it is evaluated again on
                    ' every Contains or Count call. pocetverb fixes its count once, here.
                    Dim sloveso = From H As String In slovamale Where pomocnéverbs.Contains(H) Or modálneverbs.Contains(H) Select H
                    Dim pocetverb As Integer = sloveso.Count
                    Dim msgonedealloweverbflag = False

                    ' Maps word indices to flags. It receives "dicVaN" for dicverbsalsonouns
                    ' matches, or a dicpodst entry's flags when ifflagisalsoverbflag sets
                    ' verbonouns. Words listed here get no typslova entry in the first pass.
                    Dim pepposition As New Dictionary(Of Integer, String)
                    ' wordcount is the last index of slova; both passes run from 0 to it
                    ' inclusive.
                    Dim wordcount = slova.GetUpperBound(0)

                    ' First pass. containsdialog turns True as soon as a step recognises the word,
                    ' and most later steps run only while it is still False, so the order of the
                    ' checks decides which tag wins.
                    For z = 0 To wordcount Step 1
                        Dim slovo As String = slova(z).ToLower
                        Dim containsdialog As Boolean = False
                        Dim druh = String.Empty

                        ' The empty word that a leading space produces is marked as handled, with
                        ' druh " ", so no dictionary lookup runs on it.
                        If slovo = String.Empty Then
                            containsdialog = True
                            druh = " "
                        End If

                        ' linkvar carries extra data for the tag: "date" for date words, the flags
                        ' of slovesa entries, or what the helper calls set. When it is shorter
                        ' than 3 characters, each of its characters is turned into a code through
                        ' koddruhov.
                        Dim linkvar = String.Empty

                        If sloveso.Contains(slovo) Then
                            Dim typPomocModal = String.Empty

                            ' Modal is tested before auxiliary, so a word in both lists gets
                            ' modálnedruh. The combined druh "slovesodruh/…" may later be
                            ' shortened by the split at the end of the second pass, which applies
                            ' when a tag is longer than 10 characters.
                            If modálneverbs.Contains(slovo) Then
                                typPomocModal = modálnedruh

                            ElseIf pomocnéverbs.Contains(slovo) Then
                                typPomocModal = pomocnédruh

                            End If

                            druh = slovesodruh & "/" & typPomocModal
                            posindex.Add(z)
                            containsdialog = True
                        End If

                        ' The date marking replaces any tag set above for the same word, including
                        ' an auxiliary or modal tag.
                        If hyphenIndexList.Contains(z) Then
                            druh = číslovkadruh
                            linkvar = "date"
                            containsdialog = True

                        End If

                        ' Called for every word, including the empty one, after the fixed-list
                        ' checks and before the dictionary lookups.
                        preflightclass(slovo, containsdialog, druh, linkvar)

                        ' Words still unrecognised, or tagged zamenodruh or príslovkydruh, are
                        ' checked against the spojky lists, exceptaiajanialeboči and the pairs in
                        ' spojkakombočiarkalist. A match puts the index in altercompliance, which
                        ' keeps the word out of typslova here; the second pass then tags it from
                        ' its neighbours.
                        If containsdialog = False Or druh.Contains(zamenodruh) Or druh.Contains(príslovkydruh) Then
                            If spojkyakočiarky.Contains(slovo) Or spojkyostatné.Contains(slovo) Or spojkyniekekdysčiarkoupodradovacie.Contains(slovo) Or spojkysčiarkou.Contains(slovo) Or exceptaiajanialeboči.Contains(slovo) Or spojkakombočiarkalist.Exists(Function(S As List(Of String)) S.Contains(slovo)) Then
                                altercompliance.Add(z)
                                containsdialog = True
                            End If
                        End If

                        ' The dictionary lookups run only for unrecognised words longer than two
                        ' characters. Shorter words stay untagged in this pass.
                        If slovo.Length > 2 And containsdialog = False Then
                            určenieprídavnýchmien(slovo, druh, linkvar, containsdialog, l)
                            ' slovpodstmena is consulted only when l is below 3.
                            If containsdialog = False And l < 3 Then
                                For Each por As String In slovpodstmena
                                    If por.Equals(slovo) Then
                                        druh = slovesné & podstmenadruh
                                        containsdialog = True
                                    End If
                                Next

                            End If

                            If containsdialog = False Then
                                Dim verbonouns As Boolean = False
                                ' When l is 3, a trailing "s" is removed before the
                                ' dicverbsalsonouns test, so a word such as "runs" is looked up as
                                ' "run".
                                If l = 3 Then
                                    Dim substrverbchecker As String

                                    If slovo.EndsWith("s") Then
                                        substrverbchecker = slovo.Remove(slovo.Length - 1)
                                        If dicverbsalsonouns.Contains(substrverbchecker) Then
                                            pepposition.Add(z, "dicVaN")
                                            verbonouns = True
                                        End If
                                    Else
                                        If dicverbsalsonouns.Contains(slovo) Then
                                            pepposition.Add(z, "dicVaN")
                                            verbonouns = True
                                        End If
                                    End If

                                End If

                                If verbonouns = False Then
                                    ' removebackslash splits each dicpodst entry into a form (wfn)
                                    ' and a flags part (vr). The loop stops at the first exact
                                    ' match of the form.
                                    For Each m As String In dicpodst

                                        Dim wfn = String.Empty
                                        Dim vr = String.Empty
                                        removebackslash(m, wfn, vr)
                                        If wfn.Equals(slovo) Then
                                            Dim pomontr As Boolean = False
                                            ' A word ending in any zaponyverb ending leaves the
                                            ' noun loop untagged, so the verb checks below still
                                            ' get a chance at it.
                                            For Each exc As String In zaponyverb
                                                If slovo.EndsWith(exc) Then
                                                    pomontr = True
                                                    Exit For
                                                End If
                                            Next
                                            If pomontr Then
                                                Exit For
                                            End If

                                            ' The flags in vr are checked by ifflagisalsoverbflag.
                                            ' If verbonouns stays False, the word becomes
                                            ' podstmenadruh and joins podstindex. Otherwise the
                                            ' flags go into pepposition, and the word gets no
                                            ' entry in the first pass.
                                            ifflagisalsoverbflag(vr, verbonouns)
                                            If verbonouns = False Then
                                                containsdialog = True
                                                podstindex.Add(z)
                                                druh = podstmenadruh

                                                ' When l is 1 or 2, the endings "nie"/"tie" and
                                                ' "ní"/"tí" turn the tag into slovesné &
                                                ' podstmenadruh. The second pass later settles that
                                                ' combined tag through the zaponypo and zaponyverb
                                                ' endings.
                                                If l = 1 Then
                                                    If slovo.EndsWith("nie") Or slovo.EndsWith("tie") Then
                                                        druh = slovesné & podstmenadruh

                                                    End If
                                                ElseIf l = 2 Then
                                                    If slovo.EndsWith("ní") Or slovo.EndsWith("tí") Then
                                                        druh = slovesné & podstmenadruh
                                                    End If
                                                End If
                                                Exit For
                                            Else
                                                pepposition.Add(z, vr)
                                                Exit For
                                            End If
                                        ElseIf containsdialog = False And slovo.StartsWith(wfn) Then
                                            ' A word equal to a dicpodst form plus one samohlásky
                                            ' character is tested as a slovesodruh instead. With a
                                            ' 4-character form, only a 5-character word can match.
                                            For Each text As String In samohlásky
                                                If slovo.Equals(wfn & text) Then
                                                    Dim kontrakceosobný As Boolean = False
                                                    ifflagisalsoverbflag(vr, verbonouns)
                                                    For Each exc As String In zaponyverb
                                                        If slovo.EndsWith(exc) Then
                                                            kontrakceosobný = True
                                                            Exit For
                                                        End If
                                                    Next

                                                    If kontrakceosobný = False Then
                                                        ifflagisalsoverbflag(vr, verbonouns)
                                                        If verbonouns Then
                                                            containsdialog = True
                                                            druh = slovesodruh
                                                        End If
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Next
                                End If

                            End If

                            If containsdialog = False Then
                                ' substrverbchecker is the index of the last character, that is,
                                ' length − 1. The stem tests below require it to be above 3, so
                                ' they apply only to words of at least 5 characters.
                                Dim substrverbchecker = slovo.Length - 1
                                Dim samohláskasub As String = slovo(substrverbchecker)
                                Dim verbdialog As Boolean = False

                                ' slovesa entries either carry flags after "/", split into vfstr
                                ' and vsstr, or are bare forms. An exact match tags the word
                                ' slovesodruh, and for a flagged entry its flags are kept in
                                ' linkvar.
                                For Each verbvar In slovesa

                                    If verbdialog = False Then
                                        If verbvar.Contains("/") Then

                                            Dim vfstr = String.Empty
                                            Dim vsstr = String.Empty
                                            removebackslash(verbvar, vfstr, vsstr)

                                            If vfstr.Equals(slovo) Then
                                                posindex.Add(z)
                                                druh = slovesodruh
                                                linkvar = vsstr
                                                verbdialog = True
                                                Exit For
                                            Else

                                                ' Stem matching. A word ending in a samohlásky
                                                ' character has that character removed, and the stem
                                                ' plus any samohlásky character must equal the
                                                ' entry; for flagged entries neurčitokend is
                                                ' stripped first. Example: a 6-character word has a
                                                ' 5-character stem and matches a 6-character entry
                                                ' with a different final samohlásky.
                                                If substrverbchecker > 3 Then
                                                    If vfstr.EndsWith(neurčitokend) Then
                                                        vfstr = vfstr.Replace(neurčitokend, "")

                                                    End If

                                                    If samohlásky.Contains(samohláskasub) Then
                                                        Dim kmen As String = slovo.Remove(substrverbchecker)

                                                        If vfstr.StartsWith(kmen) Then
                                                            For Each lsamo In samohlásky
                                                                If vfstr.Equals(kmen & lsamo) Then
                                                                    ' A dicrid entry that starts with the same stem
                                                                    ' rejects the match. Exit For leaves only the inner
                                                                    ' samohlásky loop, so the scan over slovesa
                                                                    ' continues with the next entry.
                                                                    If (From h In dicrid Where h.StartsWith(kmen) Select h).Count <> 0 Then
                                                                        Exit For

                                                                    Else
                                                                        druh = slovesodruh
                                                                        verbdialog = True
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Next
                                                        End If

                                                    End If


                                                End If
                                            End If

                                        Else
                                            If verbvar.Equals(slovo) Then
                                                druh = slovesodruh
                                                verbdialog = True
                                                Exit For

                                            ElseIf substrverbchecker > 3 Then
                                                If samohlásky.Contains(samohláskasub) Then
                                                    Dim kmenslovesa As String = slovo.Remove(substrverbchecker)

                                                    If verbvar.StartsWith(kmenslovesa) Then
                                                        For Each lsamo In samohlásky
                                                            If verbvar.Equals(kmenslovesa & lsamo) Then
                                                                If (From h In dicrid Where h.StartsWith(kmenslovesa) Select h).Count <> 0 Then
                                                                    Exit For
                                                                Else
                                                                    ' In the bare-form branch, the matched entry goes
                                                                    ' into paslova instead of the word itself. paslova's
                                                                    ' count after the first pass becomes alterverb.
                                                                    paslova.Add(verbvar)
                                                                    druh = slovesodruh
                                                                    verbdialog = True
                                                                    Exit For
                                                                End If

                                                            End If
                                                        Next
                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                Next
                                If verbdialog Then
                                    containsdialog = True
                                End If
                                If containsdialog = False Then
                                    ' The affix guess applies to words of at least 5 characters.
                                    ' remove fills predpona and pripona from the word; dicrverb
                                    ' entries starting with predpona and slovesa entries starting
                                    ' with pripona become the candidates.
                                    Dim dlz As Double = slovo.Length
                                    Dim dlzpref As Integer = 1

                                    If dlz > 4 Then
                                        Dim predpona As String = String.Empty
                                        Dim pripona As String = String.Empty

                                        remove(slovo, CInt(dlz), predpona, pripona, dlzpref)
                                        Dim verbkandid = From h As String In dicrverb Where h.StartsWith(predpona) Select h
                                        Dim verbkandid1 = From h As String In slovesa Where h.StartsWith(pripona) Select h
                                        Dim verblist As New List(Of String)
                                        verblist.AddRange(verbkandid)
                                        verblist.AddRange(verbkandid1)

                                        ' When there are more than 20 candidates, the list is cut
                                        ' to forms at most two characters longer than the word
                                        ' that end in neurčitokend. Example: for a 6-character
                                        ' word, forms of up to 8 characters stay.
                                        If verblist.Count > 20 Then
                                            Dim shortverb As New List(Of String)

                                            For Each rv As String In verblist
                                                Dim rvfw = String.Empty
                                                Dim ffw = rv

                                                If rv.Contains("/") Then
                                                    removebackslash(rv, ffw, rvfw)

                                                End If

                                                If ffw.Length <= dlz + 2 And ffw.EndsWith(neurčitokend) Then
                                                    shortverb.Add(rv)
                                                End If
                                            Next
                                            verblist.Clear()
                                            verblist.AddRange(shortverb)
                                            shortverb = Nothing
                                        End If

                                        Dim verbendingfound As Boolean = False
                                        Dim verbending = String.Empty

                                        ' The first zaponyverb ending that matches, in list order,
                                        ' is used, so an ending listed earlier takes priority over
                                        ' a longer one listed later.
                                        For Each fl In zaponyverb
                                            If slovo.EndsWith(fl) Then
                                                verbending = fl
                                                verbendingfound = True
                                                Exit For
                                            End If
                                        Next

                                        If verbendingfound Then
                                            ' detectkmen is the word without the ending. A
                                            ' candidate starting with it is accepted when the
                                            ' candidate, with or without its last character, plus
                                            ' the ending equals the word. Example: a 7-character
                                            ' word with a 2-character ending matches a 6-character
                                            ' candidate through its first 5 characters, or a
                                            ' 5-character candidate as a whole.
                                            Dim detectkmen As String = slovo.Remove(dlz - verbending.Length)
                                            Dim kandid = From verb As String In verblist Where verb.StartsWith(detectkmen) Select verb

                                            If kandid.Count > 0 Then
                                                For Each candidateverb As String In kandid
                                                    If containsdialog = False Then
                                                        Dim ffwf = String.Empty
                                                        Dim verfw = String.Empty
                                                        removebackslash(candidateverb, verfw, ffwf)
                                                        If (verfw.Remove(verfw.Length - 1) & verbending).Equals(slovo) Or (verfw & verbending).Equals(slovo) Then
                                                            paslova.Add(verfw)
                                                            containsdialog = True
                                                            druh = slovesodruh
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If

                                        If containsdialog = False Then
                                            ' As a last attempt for this word,
                                            ' určenieslovnéhodruhofast gets the candidate list,
                                            ' affPFXv, affSFXv and dicrverb.
                                            určenieslovnéhodruhofast(slovo, verblist, affPFXv, affSFXv, containsdialog, druh, linkvar, dlz, slovesodruh, dicrverb)
                                        End If
                                    End If

                                End If

                            End If

                        End If

                        ' And binds tighter than Or, so a číslovkadruh word is stored even when it
                        ' is in pepposition or altercompliance. Other words need containsdialog
                        ' and must be in neither of those.
                        If containsdialog And Not pepposition.ContainsKey(z) And Not altercompliance.Contains(z) Or druh = číslovkadruh Then
                            If druh = slovesodruh Then
                                ' Auxiliaries and modals, which are already counted in pocetverb,
                                ' are kept out of paslova. All slovesodruh words still go into
                                ' posindex.
                                If Not sloveso.Contains(slovo) Then
                                    paslova.Add(slovo)
                                End If
                                posindex.Add(z)

                            End If

                            Dim KodDRUH As String = String.Empty

                            If linkvar <> String.Empty Then

                                ' Each character of a linkvar shorter than 3 is looked up in
                                ' koddruhov, and the codes found are joined, each followed by a
                                ' tab. Characters without a code are skipped.
                                If linkvar.Length < 3 Then
                                    For Each testkodru As String In linkvar
                                        If koddruhov.ContainsKey(testkodru) Then
                                            KodDRUH = KodDRUH & koddruhov(testkodru) & vbTab
                                        End If
                                    Next
                                End If

                                If druh = zamenodruh Then
                                    kodzamensub(linkvar, KodDRUH)
                                End If
                            End If
                            ' Entry layout: the original word, the tag, the codes and linkvar,
                            ' separated by tabs. The second pass reads field 1 as the tag and
                            ' field 3 as vzor.
                            typslova.Add(z, slova(z) & vbTab & druh & vbTab & KodDRUH & vbTab & linkvar)

                        End If

                    Next

                    ' alterverb is the paslova count after the first pass only. Additions made
                    ' in the second pass don't change the estimate of missing commas.
                    Dim alterverb = paslova.Count
                    Dim defviety As String = Nothing
                    Dim altersuperskupinka As List(Of List(Of String)) = New List(Of List(Of String))
                    Dim sklght As Integer = 0

                    ' Keeps the spojkakombočiarkalist pairs whose two members both occur in
                    ' the sentence. In the second pass an h(0) word counts as the opening, and a
                    ' later h(1) word may take a comma.
                    altersuperskupinka = (From h As List(Of String) In spojkakombočiarkalist Where slovamale.Contains(h(0)) And slovamale.Contains(h(1)) Select h.ToList).ToList
                    ' sklght is the number of pairs kept. The pair rule in the second pass runs
                    ' only when it is above 0.
                    sklght = altersuperskupinka.Count

                    ' ciarkapozicie holds absolute RichTextBox2 offsets of inserted commas. It is
                    ' passed to the quote and spacing helpers together with newvetastr and
                    ' coloured red after the sentence is written.
                    Dim ciarkapozicie = New List(Of Integer)
                    Dim mozemerang2 = New List(Of Integer)
                    Dim mozemerang = New List(Of Integer)
                    ' The indices of words that got a comma; handed to form3table.
                    Dim noquantothers = New List(Of Integer)
                    Dim kniziet As Boolean = False
                    ' Keys are the pozicia values of slovesodruh words, and each value is
                    ' dlzkaoľh. It drives the green highlight.
                    Dim vpreposition As New Dictionary(Of Integer, Integer)
                    predslovo = String.Empty
                    Dim currentLV As String = String.Empty
                    Dim lvclass As String = String.Empty
                    Dim nextLV As String = String.Empty
                    ' Counts pair openings seen since the last reset; it goes back to 0 when it
                    ' reaches 2.
                    Dim nextcompliancecounter As Integer = 0
                    ' The index of the most recent pair opening. posindex words are counted
                    ' strictly between it and a closing member.
                    Dim lastverb As Integer = 0
                    ' The index of the last word tagged spojkydruh, or −1 before any. It is passed
                    ' to verb_before_and_after_special and to the l = 3 helper for subordinating
                    ' commas.
                    Dim indextemp As Integer = -1
                    Dim pomverbfindodsebaboo As Boolean = False
                    ' The running character offset within the fragment: each word adds its length
                    ' plus one separator. For slova {"", "It", "rained"} it reads 1, 4 and 11
                    ' after each word.
                    Dim pozicia As Integer
                    ' A sentence read from its leading space keeps it; only a missing one is asked
                    ' about at the end.
                    If slova(0) = String.Empty Then newvetastr = " "

                    ' Second pass. Each word is revisited with its first-pass entry and its
                    ' neighbours' tags, appended to newvetastr with a trailing space, and checked
                    ' for commas. predslovo, currentLV and lvclass carry the previous word's state
                    ' forward.
                    For c = 0 To wordcount Step 1
                        Dim nextprednp As String = String.Empty
                        Dim vzor As String = String.Empty
                        Dim candidateword As String = slova(c)
                        Dim nexttriedpp As Boolean = False
                        Dim nextcontainsdialog As Boolean = False
                        Dim contobjinverb As Boolean = False
                        Dim gercontainable As Boolean = False
                        pozicia += candidateword.Length + 1

                        Dim nextpp = String.Empty
                        Dim nextnextprednp = String.Empty
                        ' These are declared inside the loop without an initializer, so in VB they
                        ' keep their values from the previous word. The pkwstime branch is the
                        ' only place that clears them.
                        Dim noquantotherword As Boolean
                        Dim pkwstime As Boolean

                        ' predslovo is read from slova only when it is empty. Otherwise it is the
                        ' previous iteration's candidateword, including any ", " added there, so
                        ' the predslovo.Contains(",") tests also see inserted commas.
                        If predslovo = String.Empty AndAlso c > 0 Then
                            predslovo = slova(c - 1).ToLower
                        End If

                        Dim aktslovo As String = candidateword.ToLower.Trim
                        If c < wordcount Then
                            nextpp = slova(c + 1)

                            ' nextLV takes the next word's first-pass tag. When the next word has
                            ' no entry, nextLV keeps the value from an earlier word.
                            If typslova.ContainsKey(c + 1) Then
                                nextLV = typslova(c + 1).Split(vbTab)(1)
                                nextcontainsdialog = True
                            End If

                        End If

                        If c + 1 < wordcount Then
                            nextnextprednp = slova(c + 2)
                        End If

                        ' aktslovo becomes the cleaned form: lower case, trimmed, with every
                        ' oddelovace and koniecvety string removed. dlzcurrstslovovar is its
                        ' length and guards the checks below.
                        For Each oddelovač As String In oddelovace
                            If aktslovo.Contains(oddelovač) Then

                                aktslovo = aktslovo.Replace(oddelovač, "")
                            End If
                        Next

                        For Each oddelovačter As String In koniecvety
                            If aktslovo.Contains(oddelovačter) Then

                                aktslovo = aktslovo.Replace(oddelovačter, "")

                            End If
                        Next


                        Dim dlzcurrstslovovar = aktslovo.Length
                        Dim nextstrword = nextpp.ToLower
                        Dim detectcontraction As Boolean = False
                        Dim contractiondetect As Boolean = False
                        If dlzcurrstslovovar > 0 Then
                            ' A contractions match cuts the last two characters and records the
                            ' index in posindex. Example: a 5-character entry continues as its
                            ' first 3 characters.
                            If contractions.Contains(aktslovo) Then
                                aktslovo = aktslovo.Remove(dlzcurrstslovovar - 2)
                                posindex.Add(c)
                                contractiondetect = True
                            End If
                        End If
                        Dim kodslova = String.Empty
                        ' Everything from here to the tag storage is skipped for the empty leading
                        ' word, so that word contributes only its separator to pozicia.
                        If candidateword <> String.Empty Then

                            If nexttriedpp = False Then
                                ' A word held in altercompliance gets its tag from context. It is
                                ' spojkydruh when predslovo is not an auxiliary or modal. It is
                                ' príslovkydruh when the previous tag involves pomocnédruh or
                                ' modálnedruh, when it is the last word, or when either neighbour
                                ' is zamenodruh.
                                If altercompliance.Contains(c) Then
                                    nexttriedpp = True
                                    If Not pomocnéverbs.Contains(predslovo) And Not modálneverbs.Contains(predslovo) Then
                                        nextprednp = spojkydruh

                                    ElseIf currentLV.Contains(pomocnédruh) Or currentLV.Contains(modálnedruh) Or c = wordcount Or currentLV.Equals(zamenodruh) Or nextLV.Equals(zamenodruh) Then
                                        nextprednp = príslovkydruh

                                    ElseIf currentLV.Contains(pomocnédruh) And nextLV.Equals(prídmenadruh) Then
                                        nextprednp = zamenodruh

                                    End If
                                End If
                            End If


                            ' A stored entry overrides the context tag: field 1 becomes nextprednp
                            ' and field 3 becomes vzor. When l is 3 and the word follows a
                            ' zamenodruh, vzor "7" becomes "8"; it is recoded through kodzamensub,
                            ' and the entry is rewritten with the cleaned word.
                            If typslova.ContainsKey(c) Then

                                Dim splits() As String
                                splits = typslova(c).Split(vbTab)
                                nextprednp = splits(1)
                                If splits.Length > 3 Then
                                    vzor = splits(3)
                                End If
                                nexttriedpp = True

                                If currentLV = zamenodruh And vzor = "7" And l = 3 Then
                                    vzor = "8"
                                    kodzamensub(vzor, kodslova)
                                    typslova(c) = aktslovo & vbTab & nextprednp & vbTab & kodslova & vbTab & vzor

                                End If
                            End If

                            ' For a contraction, the tag becomes slovesodruh and pomocnédruh
                            ' joined by a tab. vzor gets the cut word and the old tag placed in
                            ' front of it before kodzamensub codes it.
                            If nexttriedpp And contractiondetect Then
                                vzor = aktslovo & nextprednp & vzor
                                nextprednp = slovesodruh & vbTab & pomocnédruh
                                kodzamensub(vzor, kodslova)
                            End If

                            ' IDmoreclass and číslovkyurčenie are called for each non-empty word
                            ' before the comma rules, and they receive most of the pass state,
                            ' including typslova, posindex and altercompliance.
                            IDmoreclass(aktslovo, nextprednp, vzor, nexttriedpp, l, nextstrword, nextnextprednp, predslovo, currentLV, nextLV, lvclass, nextcontainsdialog, vpreposition, typslova, posindex, sloveso, paslova, pozicia, dlzkaoľh, c, dlzcurrstslovovar, wordcount, altercompliance, indextemp)
                            číslovkyurčenie(candidateword, aktslovo, nextstrword, nextpp, predslovo, c, currentLV, nextLV, nextprednp, vzor, lvclass, nexttriedpp, nextcontainsdialog, číslovky, typslova)

                            ' A tagged word is handed, together with newvetastr, ciarkapozicie and
                            ' dlzkaoľh, to comma_from_conjuctions_back_to_front.
                            If nexttriedpp Then
                                comma_from_conjuctions_back_to_front(candidateword, nextprednp, newvetastr, ciarkapozicie, dlzkaoľh)
                            End If

                            ' A podstindex word counts as tagged unless it is also an auxiliary or
                            ' modal in sloveso.
                            If podstindex.Count > 0 Then
                                If podstindex.Contains(c) And Not (sloveso.Contains(aktslovo) And aktslovo <> String.Empty) Then
                                    nexttriedpp = True
                                End If
                            End If

                            If dlzcurrstslovovar > 0 Then
                                ' A word starting with an upper-case letter and not tagged
                                ' zamenodruh or príslovkydruh sets noquantotherword. If it is in
                                ' dicnameslist, it becomes podstmenadruh & namelng and joins
                                ' podstindex, and namelng in currentLV later steers the rule for
                                ' like words.
                                If Char.IsUpper(candidateword, 0) And Not nextprednp.Contains(zamenodruh) And Not nextprednp.Contains(príslovkydruh) Then
                                    If dicnameslist.Contains(candidateword) Then
                                        nextprednp = podstmenadruh & namelng
                                        nexttriedpp = True
                                        podstindex.Add(c)
                                    End If
                                    noquantotherword = True
                                End If
                            End If


                            If nexttriedpp = False And dlzcurrstslovovar > 0 Then
                                ' An untagged word equal to a dicplacelist entry, compared exactly
                                ' and case-sensitively, becomes podstmenadruh & placelng. The loop
                                ' does not stop at the first match.
                                For Each location As String In dicplacelist
                                    If candidateword = location Then
                                        nextprednp = podstmenadruh & placelng
                                        nexttriedpp = True
                                        podstindex.Add(c)

                                    End If
                                Next

                            End If

                            ' Words whose cleaned form has at least 4 characters go through the
                            ' guessers. remove fills zaciatok and koniec; dicpodst entries
                            ' starting with zaciatok seed the podstmenadruh guess and dicrid
                            ' entries starting with koniec seed the prídmenadruh guess. Each guess
                            ' runs only while the word is still untagged.
                            If dlzcurrstslovovar > 3 Then
                                Dim dlzpref2 As Integer = 1
                                Dim zaciatok As String = String.Empty
                                Dim koniec As String = String.Empty
                                remove(aktslovo, dlzcurrstslovovar, zaciatok, koniec, dlzpref2)

                                Dim podstlist As New List(Of String)
                                If nexttriedpp = False Then

                                    Dim podstkandid = From h As String In dicpodst Where h.StartsWith(zaciatok) Select h
                                    podstlist.AddRange(podstkandid)
                                    určenieslovnéhodruhofast(aktslovo, podstlist, affPFXp, affSFXp, nexttriedpp, nextprednp, vzor, dlzcurrstslovovar, podstmenadruh, dicpodst)

                                    If nextprednp.Contains(podstmenadruh) Then
                                        podstindex.Add(c)

                                    End If
                                End If

                                If nexttriedpp = False Then
                                    Dim pridlist As New List(Of String)
                                    Dim pridkandid = From h As String In dicrid Where h.StartsWith(koniec) Select h

                                    pridlist.AddRange(pridkandid)

                                    určenieslovnéhodruhofast(aktslovo, pridlist, affPFXa, affSFXa, nexttriedpp, nextprednp, vzor, dlzcurrstslovovar, prídmenadruh, dicrid)
                                    IDpartofspeechrest(aktslovo, dlzcurrstslovovar, l, nextprednp, vzor, nexttriedpp)

                                End If

                                ' These two run even for words that are already tagged. Any
                                ' podstmenadruh tag present afterwards adds the index to
                                ' podstindex again, so the list can hold repeats, which its
                                ' Contains tests ignore.
                                Idmoreclasslike_like(aktslovo, nextprednp, vzor, nexttriedpp, l, nextstrword, nextnextprednp, predslovo, currentLV, nextLV, lvclass, nextcontainsdialog, vpreposition, typslova, posindex, sloveso, paslova, pozicia, dlzkaoľh, c, dlzcurrstslovovar, wordcount, altercompliance, indextemp)
                                slovesodourčenie(slova, wordcount, aktslovo, nextstrword, predslovo, currentLV, nextLV, lvclass, l, nextprednp,
                                                 vzor, nexttriedpp, contobjinverb, nextcontainsdialog, gercontainable, pomverbfindodsebaboo, vpreposition,
                                                 typslova, posindex, sloveso, paslova, pozicia, dlzkaoľh, c, dlzcurrstslovovar, pepposition, detectcontraction, altercompliance)

                                If nextprednp.Contains(podstmenadruh) Then
                                    podstindex.Add(c)
                                End If

                                If nexttriedpp = False Then
                                    ' A word still untagged is matched against dicrrest prefixes
                                    ' and against dicpodst entries that start with the word. These
                                    ' lists feed the suffix helper and the helper for words
                                    ' without an ending.
                                    Dim restkandid = From h As String In dicrrest Where aktslovo.StartsWith(h) Select h
                                    Dim restlist As New List(Of String)
                                    restlist.AddRange(restkandid)

                                    IDpartofspeechrestflag(aktslovo, nextstrword, currentLV, nextLV, l, nextprednp, vzor, nexttriedpp, restkandid)

                                    Dim podstinrest = From h As String In dicpodst Where h.StartsWith(aktslovo) Select h
                                    restlist.AddRange(podstinrest)

                                    IDpartofspeechprípony(aktslovo, currentLV, l, nextprednp, vzor, nexttriedpp, restlist)
                                    IDpartofspeechrestbezkoncovky(aktslovo, l, nextprednp, vzor, nexttriedpp, restlist)


                                End If

                                ' These three helpers are called for each non-empty word whose
                                ' cleaned form has at least 4 characters, whatever tag it has so
                                ' far.
                                IDpartofspeechprídavnémenoakopríslovka(aktslovo, dlzcurrstslovovar, l, nextprednp, vzor, nexttriedpp, typslova, c)

                                IDpartofspeechsamohlásky(aktslovo, dlzcurrstslovovar, nextprednp, vzor, nexttriedpp)

                                IDpartofspeechpodobnosť(aktslovo, dlzcurrstslovovar, l, nextprednp, vzor, nexttriedpp)

                                If nexttriedpp = False And detectcontraction Then
                                    nextprednp = podstmenadruh & alebo & slovesodruh
                                End If

                                'part of speech filter
                                If candidateword <> String.Empty Then

                                    ' A slovesodruh word ending in "ing" is checked further. If an
                                    ' earlier posindex word is in exceptions, its typslova entry
                                    ' and every posindex occurrence of it are removed.
                                    If nextprednp.Contains(slovesodruh) And aktslovo.EndsWith("ing") Then
                                        Dim gerindex As Integer = c
                                        Dim gerexists As Boolean = posindex.Exists(Function(v) v < gerindex)
                                        Dim exceptionboolean As Boolean = False

                                        If gerexists Then
                                            For Each intvalue As Integer In posindex
                                                Dim slovesoindex As Integer = intvalue
                                                If slovesoindex < gerindex Then
                                                    If Array.Exists(exceptions, Function(h) slova(slovesoindex).ToLower.Equals(h)) Then
                                                        exceptionboolean = True
                                                        typslova.Remove(gerindex)
                                                        Do While posindex.Contains(gerindex)
                                                            posindex.Remove(c)
                                                        Loop
                                                        Exit For

                                                    End If
                                                End If
                                            Next
                                        End If

                                        Dim helpverbprevcurr As Boolean = False
                                        Dim nonverbprevcurr As Boolean = Not (currentLV.Equals(slovesodruh) Or nextLV.Equals(slovesodruh))
                                        helpverbprevcurr = currentLV.Contains(pomocnédruh) Or nextLV.Contains(pomocnédruh)

                                        ' The tag becomes podstmenadruh & ger when a neighbour tag
                                        ' equals slovesodruh while one contains pomocnédruh, when
                                        ' an exception was found, when predslovo or the next word
                                        ' is in predložkapred, or when this is the first word.
                                        ' Removing the entry lets the storage step store the new
                                        ' tag.
                                        If (Not nonverbprevcurr And helpverbprevcurr) Or exceptionboolean Or
                                            (predložkapred.Contains(predslovo) Or predložkapred.Contains(nextpp)) Or c = 0 Then
                                            nextprednp = podstmenadruh & ger
                                            Do While posindex.Contains(gerindex)
                                                posindex.Remove(c)
                                            Loop
                                            typslova.Remove(gerindex)
                                        Else
                                            nextprednp = slovesodruh

                                        End If
                                    End If

                                    ' When l is below 3, a word listed in podstprídarray gets
                                    ' podstmenadruh with "prívlastky".
                                    If podstprídarray.Contains(aktslovo) And l < 3 Then
                                        If l > 2 Then
                                            nextprednp = typslova(c - 1) = (podstmenadruh & vbTab & prídmenadruh)
                                        Else
                                            nextprednp = podstmenadruh & vbTab & "prívlastky"
                                        End If
                                    End If

                                End If
                            End If

                            Dim nextpprednppc As Boolean = False

                            ' nextpprednppc is True when this word and the previous one carry
                            ' the same non-empty tag that isn't spojkydruh, zamenodruh or
                            ' časticadruh. It is the precondition for the comma between like
                            ' words below.
                            If nextprednp = currentLV And nextprednp <> String.Empty And currentLV <> String.Empty And nextprednp <> spojkydruh And currentLV <> spojkydruh And nextprednp <> zamenodruh And currentLV <> zamenodruh AndAlso currentLV <> časticadruh And nextprednp <> časticadruh And (currentLV <> spojkydruh And nextprednp <> časticadruh) And (currentLV <> časticadruh And nextprednp <> spojkydruh) Then

                                ' When l is 3, two predložkadruh words in a row count as like
                                ' words unless predslovo is in predložkapred and this word is in
                                ' predpony.
                                If nextprednp = predložkadruh And l = 3 Then
                                    If Not (predložkapred.Contains(predslovo) And predpony.Contains(aktslovo)) Then
                                        nextpprednppc = True
                                    End If
                                Else
                                    nextpprednppc = True
                                End If

                            End If

                            Dim possiblegerund As Boolean = False

                            ' After an auxiliary or modal word, the comma between like words
                            ' is blocked. msgonedealloweverbflag then stays set on later words
                            ' until a slovesodruh word clears it.
                            If pomocnéverbs.Contains(predslovo) Or modálneverbs.Contains(predslovo) Or currentLV.Equals(modálnedruh) Or currentLV.Equals(pomocnédruh) Then
                                possiblegerund = True
                                msgonedealloweverbflag = True
                            End If


                            If c < slova.GetUpperBound(0) Then
                                nextpp = slova(c + 1)

                            End If

                            If c + 1 < slova.GetUpperBound(0) Then
                                nextnextprednp = slova(c + 2)

                            End If


                            If candidateword <> String.Empty Then

                                ' The comma between like words. It is skipped when either word
                                ' already has a comma or vzor is "date".
                                If nextpprednppc And possiblegerund = False Or nextpprednppc And possiblegerund = False And noquantotherword Then


                                    If Not candidateword.Contains(",") And Not predslovo.EndsWith(",") And vzor <> "date" Then

                                        ' When l is 3, a match in adjectives settles the case
                                        ' without a comma: either the previous entry is rewritten
                                        ' as prídmenadruh, or this word's tag becomes
                                        ' prídmenadruh.
                                        If l = 3 And adjectives.Contains(predslovo.ToLower) Then
                                            typslova(c - 1) = predslovo & vbTab & prídmenadruh
                                        ElseIf l = 3 And adjectives.Contains(aktslovo) Then
                                            nextprednp = prídmenadruh
                                        Else

                                            Dim addcompsub As Boolean = False
                                            Dim asksubprid As Boolean = False
                                            Dim exitpodstprid As Boolean = False

                                            ' Unless predslovo ends in a zaponypridalternate
                                            ' ending, podstprídarray is searched for an earlier
                                            ' decision. Entries are "previous
                                            ' word<tab>word<tab>True/False", where & has written
                                            ' the Boolean as its text.
                                            If Not Array.Exists(zaponypridalternate, Function(h) predslovo.EndsWith(h)) Then
                                                Dim podstpridcorecset = predslovo.Replace(",", "").Trim

                                                For Each podstpridmn As String In podstprídarray
                                                    If Not String.IsNullOrEmpty(podstpridmn) Then
                                                        If podstpridmn.Contains(podstpridcorecset) And podstpridmn.Contains(candidateword) Then
                                                            Dim wordsplit As String() = podstpridmn.Split(vbTab)
                                                            Dim podstfpm = wordsplit(0).Trim
                                                            Dim comppropsub = wordsplit(1).Trim
                                                            Dim resp = wordsplit(2).Trim

                                                            If podstpridcorecset.Equals(podstfpm) And candidateword.Equals(comppropsub) Then
                                                                exitpodstprid = True
                                                                If resp.Contains("True") Then
                                                                    asksubprid = True
                                                                    Exit For

                                                                Else
                                                                    If resp.Contains("False") Then
                                                                        asksubprid = False
                                                                        Exit For
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If

                                                            End If
                                                        End If

                                                    End If
                                                Next
                                                ' A stored True inserts the comma at once. A stored
                                                ' False rewrites the previous entry without a comma
                                                ' instead, except after a namelng word or before a
                                                ' slovesodruh.
                                                If exitpodstprid Then

                                                    If asksubprid Then
                                                        ' The comma insertion used throughout: the word gets
                                                        ' a ", " prefix, newvetastr loses its trailing
                                                        ' space, and the offset is RichTextBox2's length
                                                        ' plus newvetastr's length. Example: with 100
                                                        ' characters in RichTextBox2, " The cat " becomes "
                                                        ' The cat" (8 characters), so the comma sits at 108,
                                                        ' where ", dog" begins.
                                                        candidateword = candidateword.Replace(candidateword, ", " & candidateword)

                                                        newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                                        ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length)
                                                        pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                        noquantothers.Add(c)

                                                    ElseIf Not asksubprid Then
                                                        If Not currentLV.Contains(namelng) And nextprednp <> slovesodruh Then
                                                            If l > 2 Then
                                                                typslova(c - 1) = predslovo & vbTab & prídmenadruh
                                                            Else
                                                                typslova(c - 1) = predslovo & vbTab & podstmenadruh & vbTab & "prívlastky"
                                                            End If
                                                        End If

                                                    End If

                                                ElseIf l > 2 Or currentLV.Contains(namelng) Then

                                                    ' With msgbox_rovnaké_slovnédruhy_boo set, the user
                                                    ' decides by Yes or No, and the answer is stored in
                                                    ' podstprídarray for later sentences.
                                                    If msgbox_rovnaké_slovnédruhy_boo Then
                                                        If MsgBox(Ar & predslovo.Replace(",", "") & An & candidateword & Nis & vbCrLf & iffy, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                            candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                                            newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                                            ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length)
                                                            pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                            noquantothers.Add(c)
                                                            addcompsub = True

                                                        ElseIf Not currentLV.Contains(namelng) And nextprednp <> slovesodruh Then
                                                            If l > 2 Then
                                                                typslova(c - 1) = predslovo & vbTab & prídmenadruh
                                                            Else
                                                                typslova(c - 1) = predslovo & vbTab & podstmenadruh & vbTab & "prívlastky"
                                                            End If
                                                        End If
                                                        ' The answer is stored with the ", " removed from
                                                        ' the word, so the same pair of words is answered
                                                        ' from podstprídarray next time.
                                                        podstprídarray.Add(podstpridcorecset & vbTab & candidateword.Replace(", ", "") & vbTab & addcompsub)
                                                    End If

                                                ElseIf Not podstprídarray.Contains(aktslovo) Then
                                                    ' Without a stored decision (l below 3 and no
                                                    ' namelng), a koncovkyseries ending or
                                                    ' noquantotherword leads to the question when
                                                    ' msgbox_rovnaké_slovnédruhy_boo is set. If neither
                                                    ' holds, the comma is inserted without asking.
                                                    Dim sufxfornoun = False

                                                    For Each suff In koncovkyseries
                                                        If aktslovo.EndsWith(suff) Then
                                                            sufxfornoun = True
                                                        End If
                                                    Next

                                                    If sufxfornoun Or noquantotherword Then

                                                        If msgbox_rovnaké_slovnédruhy_boo Then
                                                            If MsgBox(Ar & predslovo.Replace(",", "") & An & candidateword & Nis & vbCrLf & iffy, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                                candidateword = Replace(candidateword, candidateword, ", " & candidateword)

                                                                newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                                                ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length)
                                                                pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                                noquantothers.Add(c)
                                                                addcompsub = True

                                                            Else
                                                                typslova(c - 1) = predslovo & vbTab & podstmenadruh & vbTab & "prívlastky"
                                                            End If

                                                            podstprídarray.Add(podstpridcorecset & vbTab & candidateword & vbTab & addcompsub)
                                                        End If

                                                    Else
                                                        candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                                        newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                                        ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length)
                                                        pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                        noquantothers.Add(c)
                                                    End If
                                                End If
                                            Else
                                                ' When predslovo ends in a zaponypridalternate
                                                ' ending, both currentLV and the previous entry
                                                ' become prídmenadruh, and no comma is added.
                                                currentLV = prídmenadruh
                                                typslova(c - 1) = predslovo & vbTab & prídmenadruh
                                            End If
                                        End If

                                    ElseIf pkwstime Then
                                        ' Reached when like tags meet but a comma is already there
                                        ' or vzor is "date". Flags left by an earlier word with an
                                        ' upper-case start are cleared here.
                                        noquantotherword = False
                                        pkwstime = False
                                    End If
                                    ' pkwstime records that noquantotherword was still set when a
                                    ' like-words check ran, so the next such check that finds a
                                    ' comma clears both flags.
                                    If noquantotherword Then
                                        pkwstime = True
                                    End If

                                End If
                            End If
                            ' Keeps posindex in ascending order for FindLastIndex and the
                            ' verb-range helpers that follow.
                            posindex.Sort()
                            ' The flag is still set from an earlier auxiliary or modal, but none
                            ' comes right before this word. A word tagged modálnedruh or
                            ' pomocnédruh then gets a comma when verb_before_and_after reports
                            ' slovesodruh words on both sides, the previous tag is zamenodruh,
                            ' lvclass has no "0" and no spojky list applies.
                            If msgonedealloweverbflag And Not possiblegerund Then

                                If nextprednp.Contains(modálnedruh) Or nextprednp.Contains(pomocnédruh) Then
                                    If Not candidateword.Contains(",") And Not predslovo.Contains(",") And Not currentLV.Contains(spojkydruh) Then
                                        Dim vbefore As Boolean
                                        Dim vafter As Boolean
                                        verb_before_and_after(lastverb, c, posindex, vbefore, vafter)

                                        If vafter Then
                                            If vbefore And currentLV.Contains(zamenodruh) Then
                                                If Not lvclass.Contains("0") Then
                                                    If Not (spojkyakočiarky.Contains(predslovo) Or spojkysčiarkou.Contains(predslovo) Or exceptaiajanialeboči.Contains(predslovo) Or spojkyostatné.Contains(predslovo) Or spojkyniekekdysčiarkoupodradovacie.Contains(aktslovo)) Then
                                                        candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                                        newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                                        ' The offset uses dlzkaoľh, captured at the start,
                                                        ' instead of reading RichTextBox2 again. Nothing in
                                                        ' this method writes to RichTextBox2 before
                                                        ' writetorichitextbox2 is invoked, so the two agree.
                                                        ciarkapozicie.Add(dlzkaoľh + newvetastr.Length)
                                                        pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                        noquantothers.Add(c)
                                                    End If
                                                End If
                                            End If
                                        End If

                                    End If
                                End If

                            ElseIf nextprednp = slovesodruh Then
                                msgonedealloweverbflag = False
                            End If


                            ' A hyphenated word that contains a citoslovcia entry in one of its
                            ' hyphen-separated parts is added to jedslov, so the comma rule below
                            ' treats it like the entries found earlier.
                            If jedslov.Contains(aktslovo) = False Then
                                For Each cit In citoslovcia
                                    If candidateword.ToLower.Contains(cit) Then
                                        If candidateword.Contains("-") Then
                                            Dim splcit = aktslovo.Split("-"c)
                                            For cv = 0 To splcit.GetUpperBound(0)

                                                If splcit(cv).Contains(cit) Then
                                                    jedslov.Add(aktslovo)
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If

                                Next

                            End If

                            If jedslov.Count > 0 Then
                                ' A jedslov entry equal to the word, with no comma on either side,
                                ' gets a comma. As the first word of a longer sentence it gets one
                                ' after it, unless the next word is in predpony or (when l is 3)
                                ' in posindex. A later word gets one before it when l is not 3.
                                ' citinarr grows by jedslov.Count each time.
                                If Not dicmclasslist.ContainsKey(aktslovo) Or nextprednp = citoslovcedruh Or Not (l = 3) Then
                                    For Each cita As String In jedslov

                                        Dim conthyphen As Boolean = False
                                        If cita.ToLower = aktslovo And Not predslovo.Contains(",") And Not nextpp.Contains(",") Then
                                            conthyphen = True
                                        End If

                                        Dim prednext As Boolean = False
                                        If l = 3 Then
                                            If posindex.Contains(c + 1) Then prednext = True
                                        End If

                                        If c < 1 And conthyphen = True And slova.Length > 1 And prednext = False And Not predpony.Contains(nextpp) Then
                                            citinarr = citinarr + jedslov.Count

                                            candidateword = candidateword.Replace(candidateword, candidateword & ",")
                                            nextprednp = citoslovcedruh

                                            ' This comma follows the word, so its offset is
                                            ' RichTextBox2's length plus the cleaned word's
                                            ' length. Example: 50 and a 2-character word give 52.
                                            ciarkapozicie.Add(RichTextBox2.TextLength + dlzcurrstslovovar)
                                            pocetpridanychčiarok = pocetpridanychčiarok + 1
                                            noquantothers.Add(c)

                                        ElseIf c >= 1 And conthyphen = True AndAlso l <> 3 Then
                                            citinarr = citinarr + jedslov.Count
                                            candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                            nextprednp = citoslovcedruh

                                            newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                            ciarkapozicie.Add(dlzkaoľh + newvetastr.Length)
                                            pocetpridanychčiarok = pocetpridanychčiarok + 1
                                            noquantothers.Add(c)

                                        End If
                                    Next
                                End If
                            End If

                            ' Paired spojky. A closing member of a kept pair gets a comma when an
                            ' opening member was seen and a posindex word lies strictly between
                            ' them. Example: opening at word 2 (counter 1, lastverb 2),
                            ' slovesodruh at 4, closing member at 6 → ", " before word 6. When l
                            ' is 3, predslovo in exceptions or predpony prevents it.
                            If sklght > 0 And nextprednp = spojkydruh Then
                                Dim lvlistcurrent = From h In altersuperskupinka Where h.Contains(aktslovo) Select h(1)

                                Dim lvnextlistnext = From h In altersuperskupinka Where h.Contains(aktslovo) Select h(0)

                                Try
                                    If lvlistcurrent.Contains(aktslovo) And Not predslovo.Contains(",") And currentLV <> spojkydruh Then
                                        Dim verbinbetween As Integer = 0

                                        For Each verb As Integer In posindex
                                            If lastverb < verb And verb < c Then
                                                verbinbetween = verbinbetween + 1
                                            End If
                                        Next

                                        If verbinbetween > 0 AndAlso nextcompliancecounter > 0 Then
                                            If l = 3 Then

                                                If Not exceptions.Contains(predslovo) And Not predpony.Contains(predslovo) Then
                                                    candidateword = ", " & candidateword
                                                    newvetastr = newvetastr.TrimEnd
                                                    ciarkapozicie.Add(dlzkaoľh + newvetastr.Length)
                                                    pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                    noquantothers.Add(c)
                                                End If
                                            Else
                                                candidateword = ", " & candidateword
                                                newvetastr = newvetastr.TrimEnd
                                                ciarkapozicie.Add(dlzkaoľh + newvetastr.Length)
                                                pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                noquantothers.Add(c)
                                            End If

                                        End If
                                    End If
                                    ' An opening member raises the counter and moves lastverb, so
                                    ' a later closing member counts verbs only from the latest
                                    ' opening.
                                    If lvnextlistnext.Contains(aktslovo) Then
                                        nextcompliancecounter = nextcompliancecounter + 1
                                        lastverb = c
                                    End If
                                Catch ex As Exception

                                End Try

                            End If

                            ' A second opening resets the counter to 0, so a closing member after
                            ' it gets no comma until yet another opening is seen.
                            If nextcompliancecounter = 2 Then
                                nextcompliancecounter = 0
                            End If

                            ' Words in spojkyačastice or spojkyniekekdysčiarkoupodradovacie, and
                            ' words tagged zamenodruh, are candidates for a comma. candidateword
                            ' is compared as written, so a word that has already received ", " in
                            ' this iteration no longer matches the lists.
                            If c > 0 Then
                                If spojkyačastice.Contains(candidateword) Or spojkyniekekdysčiarkoupodradovacie.Contains(candidateword) Or nextprednp = zamenodruh Then
                                    Dim lastcandidateword = candidateword

                                    If currentLV <> spojkydruh Then
                                        If Not predslovo.Contains(",") And Not spojkyakočiarky.Contains(predslovo) And (Not spojkyakočiarky.Contains(candidateword) Or l = 3) And Not currentLV.Contains(časticadruh) Then

                                            Dim vbbaafter As Boolean = False
                                            Dim vbbabefore As Boolean = False
                                            verb_before_and_after_special(vbbabefore, vbbaafter, posindex, altercompliance, indextemp, c, wordcount)
                                            Dim deliminclause = False
                                            If vbbaafter And vbbabefore Then
                                                deliminclause = True
                                            End If
                                            Dim aktindex As Integer = c

                                            If deliminclause Then

                                                Dim beforestr As String = String.Empty
                                                Dim afterstr As String = String.Empty

                                                ' posindex was sorted above, so FindLastIndex gives
                                                ' the closest slovesodruh position before this word.
                                                ' beforestr is that word and afterstr is the word
                                                ' following it.
                                                Dim indexofwordbefore = posindex.FindLastIndex(Function(v) v < aktindex)

                                                ' With no earlier posindex word, FindLastIndex gives
                                                ' -1. The exception leaves both strings empty, so
                                                ' the negation test below fails.
                                                Try
                                                    beforestr = slova(posindex(indexofwordbefore))
                                                    afterstr = slova(posindex(indexofwordbefore) + 1)
                                                Catch ex As Exception

                                                End Try

                                                If nextprednp = spojkydruh Then
                                                    If Not predpony.Contains(predslovo) Then
                                                        If Not exceptions.Contains(predslovo) And spojkyačastice.Contains(candidateword) And Not spojkyakočiarky.Contains(candidateword) Then
                                                            candidateword = ", " & candidateword
                                                            ' Here newvetastr still ends with its space, so the
                                                            ' comma position is length - 1 and the space is
                                                            ' trimmed afterwards. Example: newvetastr of
                                                            ' 5 characters including the space gives dlzkaoľh +
                                                            ' 4.
                                                            ciarkapozicie.Add(dlzkaoľh + newvetastr.Length - 1)
                                                            pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                            noquantothers.Add(c)
                                                        ElseIf spojkyniekekdysčiarkoupodradovacie.Contains(candidateword) Then
                                                            ' A spojkyniekekdysčiarkoupodradovacie word gets a
                                                            ' comma only when the closest earlier posindex word
                                                            ' contains "n’t" or "n`t", or is followed by "not".
                                                            If beforestr.Contains("n’t") Or beforestr.Contains("n`t") Or afterstr.Equals("not") Then
                                                                candidateword = ", " & candidateword
                                                                ciarkapozicie.Add(dlzkaoľh + newvetastr.Length - 1)
                                                                pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                                noquantothers.Add(c)
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                            ElseIf nextprednp = časticadruh Then
                                                ' A časticadruh word gets a comma unless the next
                                                ' word is in spojkyačastice and predslovo is an
                                                ' auxiliary. It also needs predslovo outside
                                                ' exceptions and predpony, and a previous tag
                                                ' without zamenodruh or slovesodruh.
                                                If Not spojkyačastice.Contains(nextpp) Or Not pomocnéverbs.Contains(predslovo) Then
                                                    If Not exceptions.Contains(predslovo) And Not predpony.Contains(predslovo) And Not currentLV.Contains(zamenodruh) And Not currentLV.Contains(slovesodruh) Then
                                                        candidateword = ", " & candidateword
                                                        ciarkapozicie.Add(dlzkaoľh + newvetastr.Length - 1)
                                                        pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                        noquantothers.Add(c)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' The trim runs only when candidateword has changed, which
                                    ' completes the length − 1 placement used in both branches
                                    ' above.
                                    If lastcandidateword <> candidateword Then
                                        newvetastr = newvetastr.TrimEnd

                                    End If
                                End If

                                ' A spojkyakočiarky word followed by an exceptaiajanialeboči word
                                ' gets a comma. newvetastr keeps its trailing space here, so the
                                ' offset is its full length.
                                If spojkyakočiarky.Contains(candidateword) And exceptaiajanialeboči.Contains(nextpp) And Not predslovo.Contains(",") Then
                                    If currentLV <> spojkydruh Then

                                        candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                        ciarkapozicie.Add(dlzkaoľh + newvetastr.Length)
                                        pocetpridanychčiarok = pocetpridanychčiarok + 1
                                        noquantothers.Add(c)

                                    End If

                                End If

                                ' When l is 3, two more helpers apply their own comma rules and
                                ' receive the comma list and counters as arguments.
                                If l = 3 Then
                                    comma_add_subbordinating_conjuction_start(candidateword, nextprednp, vzor, newvetastr, ciarkapozicie, dlzkaoľh, c, pocetpridanychčiarok, posindex, indextemp, altercompliance, wordcount, noquantothers, slova)
                                    comma_correct_from_depended_conjuctions(candidateword, aktslovo, predslovo, nextprednp, vzor, newvetastr, ciarkapozicie, dlzkaoľh, c, slova, pocetpridanychčiarok, noquantothers)

                                End If
                            End If

                            ' A zamenasmedzi word with slovesodruh words on both sides, or a
                            ' predložkapred word followed by a zamenasmedzi word, gets a comma
                            ' before it. Exit For after an insertion allows at most one such comma
                            ' per word in this loop.
                            If (zamenasmedzi.Contains(candidateword) Or predložkapred.Contains(candidateword)) And c > 0 And nextprednp <> slovesodruh And nextprednp <> podstmenadruh Then

                                Dim corrcandword = candidateword

                                For Each zameno As String In zamenasmedzi
                                    If Not predslovo.Contains(",") And Not spojkyakočiarky.Contains(predslovo) And Not exceptaiajanialeboči.Contains(nextpp) And Not spojkyakočiarky.Contains(candidateword) And Not spojkysčiarkou.Contains(predslovo) Then
                                        If Not predložkapred.Contains(predslovo) Then
                                            If zameno.Equals(candidateword) Then

                                                Dim nopress As Boolean = False
                                                Dim vbp As Boolean = False
                                                verb_before_and_after_special(vbp, nopress, posindex, altercompliance, indextemp, c, wordcount)

                                                If nopress And vbp Then

                                                    candidateword = candidateword.Replace(zameno, ", " & zameno)
                                                    ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length - 1)
                                                    pocetpridanychčiarok = pocetpridanychčiarok + 1
                                                    noquantothers.Add(c)
                                                    Exit For

                                                End If

                                            End If
                                        End If
                                    End If

                                    If predložkapred.Contains(candidateword) And Not predslovo.Contains(",") And nextpp = zameno Then
                                        If Not (pomocnédruh.Contains(currentLV) And modálnedruh.Contains(nextLV)) Then
                                            candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                            ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length - 1)
                                            pocetpridanychčiarok = pocetpridanychčiarok + 1
                                            noquantothers.Add(c)
                                            Exit For
                                        End If
                                    End If
                                Next

                                ' The offsets above are length − 1 because the trailing space is
                                ' still in newvetastr; the space is removed only when the word has
                                ' changed.
                                If corrcandword <> candidateword Then
                                    newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                                End If
                            End If

                            ' Rules for the last words. When l is above 2, a modálnedruh or
                            ' pomocnédruh word just before a final zamenodruh word gets a comma.
                            ' Otherwise, a final recnickeot word in a sentence ending in "?" gets
                            ' one.
                            If l > 2 Then
                                If (nextprednp.Contains(modálnedruh) Or nextprednp.Contains(pomocnédruh)) And nextLV.Contains(zamenodruh) And c + 1 = wordcount Then
                                    newvetastr = newvetastr.TrimEnd
                                    candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                    ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length)
                                    pocetpridanychčiarok = pocetpridanychčiarok + 1
                                    noquantothers.Add(c)
                                End If
                            ElseIf c = wordcount And recnickeot.Contains(aktslovo) And index = "?" Then
                                newvetastr = newvetastr.TrimEnd
                                candidateword = candidateword.Replace(candidateword, ", " & candidateword)
                                ciarkapozicie.Add(RichTextBox2.TextLength + newvetastr.Length)
                                pocetpridanychčiarok = pocetpridanychčiarok + 1
                                noquantothers.Add(c)

                            End If


                            ' Both helpers receive candidateword and newvetastr just before the
                            ' word is appended, so whatever they leave in them goes into the
                            ' output.
                            chýbajúca_čiarka_pred_úvodzovkami(candidateword, newvetastr, ciarkapozicie, predslovo, nextpp, c, checkhyphen, wordcount, pocetpridanychčiarok, posindex, indextemp, noquantothers)
                            opravamedzier(candidateword, newvetastr, ciarkapozicie, dlzcurrstslovovar)
                            If nextprednp = spojkydruh Then
                                ' Remembers the last spojkydruh word for
                                ' verb_before_and_after_special on the words that follow.
                                indextemp = c
                            End If

                            ' c counts words while checkhyphen.Length counts characters. When the
                            ' two are equal, the terminator is appended with this word and abet
                            ' moves once more; otherwise the terminator is added after the loop.
                            If c = checkhyphen.Length Then
                                newvetastr = newvetastr & candidateword & index & " "
                                abet += 1
                            Else
                                newvetastr = newvetastr & candidateword & " "
                            End If
                            ' predslovo keeps the word as written, including any comma added,
                            ' while currentLV and lvclass carry this word's tag and vzor to the
                            ' next iteration.
                            predslovo = candidateword
                            currentLV = nextprednp
                            lvclass = vzor
                            ' As in the first pass, each character of a vzor shorter than 3 adds
                            ' its koddruhov code to kodslova, which goes into the entry stored
                            ' below.
                            If vzor <> String.Empty Then
                                If vzor.Length < 3 Then
                                    For Each co As String In vzor
                                        If koddruhov.ContainsKey(co) Then
                                            kodslova = kodslova & koddruhov(co) & vbTab
                                        End If
                                    Next
                                End If

                            End If
                        End If

                        ' Words tagged slovesodruh go into posindex and vpreposition; the
                        ' latter drives the green highlighting after a shortfall.
                        If nextprednp = slovesodruh Then
                            If Not posindex.Contains(c) Then
                                posindex.Add(c)

                            End If

                            ' Keyed by pozicia, the offset just after this word within the
                            ' fragment; the first slovesodruh word at a given offset keeps the
                            ' entry.
                            If Not vpreposition.ContainsKey(pozicia) Then
                                vpreposition.Add(pozicia, dlzkaoľh)
                            End If

                        End If


                        ' A combined tag is settled by the word's ending. A zaponypo match gives
                        ' podstmenadruh; a zaponyverb match then gives slovesodruh and overrides
                        ' it when both endings match. vzor records the ending.
                        If nextprednp = slovesné & podstmenadruh Or nextprednp.Contains(slovesodruh & alebo & podstmenadruh) Then
                            For Each nouns In zaponypo

                                If aktslovo.EndsWith(nouns) Then
                                    nextprednp = podstmenadruh
                                    vzor = nouns
                                    Exit For
                                End If

                            Next
                            For Each verbs As String In zaponyverb

                                If aktslovo.EndsWith(verbs) Then
                                    nextprednp = slovesodruh
                                    vzor = verbs
                                    Exit For
                                End If
                            Next
                        End If

                        Try
                            ' A combined tag longer than 10 characters keeps only the part
                            ' before "/", and the rest goes to vzor. The stored entry is
                            ' removed so the typslova.Add below stores the simplified tag. A value
                            ' without "/" splits into one part, and the catch leaves it as it was.
                            If nextprednp.Contains("/") And nextprednp.Length > 10 Then

                                Dim NPsplits() As String = nextprednp.Split("/"c)
                                nextprednp = NPsplits(0)
                                vzor = vzor & NPsplits(1)
                                typslova.Remove(c)

                            End If
                        Catch ex As Exception

                        End Try

                        ' Stores words that have no entry yet, including those removed above,
                        ' keyed by index. The stored text is candidateword, so it includes any
                        ' comma prefix added in this iteration.
                        If typslova.ContainsKey(c) = False Then

                            If nextprednp = zamenodruh Then
                                kodzamensub(vzor, kodslova)
                            End If
                            typslova.Add(c, candidateword & vbTab & nextprednp & vbTab & kodslova & vbTab & vzor)

                        End If

                    Next

                    ' form3table gets the tagged words and this sentence's counts. Form3 is shown
                    ' when classshowforeach is 1 and vetaint has reached početviet − 1.
                    form3table(typslova, noquantothers, povodneciarky, defviety, popnamečiarky, chýbajúceset, alterverb, pocetverb, CBool(citinarr))
                    If classshowforeach = 1 AndAlso početviet - 1 <= vetaint Then
                        Form3.Show()
                    End If

                    ' citinarr is reduced by one before it enters the estimate below as an
                    ' allowance.
                    If citinarr >= 1 Then
                        citinarr = citinarr - 1
                    End If

                    ' Estimate of missing commas. Example: alterverb 5, povodneciarky 1,
                    ' chýbajúceset 1, citinarr 0 → spočnavets 2. Since 4 > 2, defviety reports 2.
                    ' With 1 comma added, 4 > 3 still holds, which sets kniziet and makes
                    ' popnamečiarky 1.
                    If alterverb - 1 > povodneciarky Then
                        Dim spočnavets As Integer
                        chýbajúceset = (From H As String In slova Where spojkyakočiarky.Contains(H) Select H).Count

                        spočnavets = povodneciarky + chýbajúceset + citinarr

                        If alterverb - 1 > spočnavets Then

                            defviety = chýbalo & čiarok & CStr(alterverb - spočnavets - 1)
                            If alterverb - 1 > spočnavets + pocetpridanychčiarok Then
                                kniziet = True
                                popnamečiarky = alterverb - spočnavets - pocetpridanychčiarok - 1
                            End If

                        End If

                    End If


                    ' The trailing space is trimmed and the terminator put back; any quote that
                    ' followed it is appended next.
                    newvetastr = newvetastr.TrimEnd() & index


                    ' When a quote followed the terminator, abet moves once more, the font of the
                    ' character now at abet is recorded, checkhyphen is extended with that
                    ' character, and apostrof is appended after the terminator.
                    If cont2apostrif = True Then
                        abet += 1
                        Dim apostrofpozicia As Integer = abet
                        If apostrofpozicia < dlzka Then
                            Dim schar As String = sentence(apostrofpozicia)
                            RichTextBox1.Select(apostrofpozicia, 1)
                            fontvshort = RichTextBox1.SelectionFont
                            dictfontcolor.Add(apostrofpozicia, fontvshort)

                            If lastchecked <> schar Then
                                checkhyphen = checkhyphen & schar
                                lastchecked = String.Empty

                                If schar = " " Then
                                    lastchecked = schar
                                End If

                            End If

                        End If
                        newvetastr = newvetastr & apostrof

                    End If

                    ' kki counts uvhore1 and uvhore2 characters and kkv counts uvdole characters
                    ' in newvetastr; both counts go to pridanie_chýbajúcich_úvodzoviek.
                    Dim kki As Integer
                    Dim kkv As Integer
                    Dim nocits = From h In newvetastr Where h = uvdole Select h
                    kki = (From h In newvetastr Where h = uvhore1 Or h = uvhore2 Select h).Count()
                    kkv = nocits.Count()

                    ' The quote and colon corrections run only on sentences longer than 3
                    ' characters. Each gets newvetastr together with ciarkapozicie.
                    If newvetastr.Length > 3 Then

                        oprava_úvodzovkyzpozačiarky_dopredu(newvetastr, ciarkapozicie, uvdole)
                        oprava_úvodzovkyodstránenie_medzery(newvetastr, ciarkapozicie, mozemerang2, uvdole, dlzkaoľh)
                        oprava_úvodzovkyzpozadvojbodky_dopredu(newvetastr, ciarkapozicie, uvdole)
                        oprava_dvojbodkapridanie_medzery(newvetastr, ciarkapozicie, mozemerang2, uvdole)
                        pridanie_chýbajúcich_úvodzoviek(newvetastr, ciarkapozicie, mozemerang2, uvdole, uvhore1, uvhore2, kkv, kki, checkhyphen, index, uvaddendclause)

                    End If

                    vkladá_hýbajúcu_medzeru_medzi_vety(newvetastr, uvdole, ciarkapozicie, mozemerang2, mozemerang, kontrola2apostr, novyodsek, vetaint, index)

                    ' Trace: a fragment ending in a line break sets novyodsek and leaves
                    ' novyodsekreset False. The next fragment, ending in ".", sets novyodsekreset,
                    ' so vkladá_hýbajúcu_medzeru_medzi_vety still sees novyodsek True for it
                    ' before this line clears it.
                    If novyodsekreset Then
                        novyodsek = False
                    End If

                    ' In VB, comparing a String with Nothing treats Nothing as "", so this tests
                    ' for a non-empty newvetastr.
                    If newvetastr <> Nothing Then

                        odstranenie_medzery_za_úvodzovkami(newvetastr, uvdole, ciarkapozicie, mozemerang2, mozemerang)
                        odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami(newvetastr, uvdole, ciarkapozicie, mozemerang2)
                        odstranenie_medzery_preklepu(newvetastr, uvdole, ciarkapozicie, mozemerang2)

                    End If

                    ' Control.Invoke runs writetorichitextbox2 on the thread that owns the form
                    ' and waits for it to finish, so the sentence is in RichTextBox2 before the
                    ' colouring below selects by offset.
                    Invoke(New InvokeDelegate2(AddressOf writetorichitextbox2))

                    Dim oddfontvshort As New Dictionary(Of Integer, Font)

                    ' Each offset in ciarkapozicie is coloured red and added to RANKSUM.
                    For Each rank As Integer In ciarkapozicie
                        RichTextBox2.Select(rank, 1)
                        RichTextBox2.SelectionColor = Color.Red
                        RANKSUM.Add(rank)
                    Next

                    Dim oddfontindex = 0

                    Try
                        ' Builds the font slots in output order, numbered from 0. Where a
                        ' dictfontcolor key also appears in ciarkapozicie, an extra slot with the
                        ' same font comes first, shifting later fonts by one. Any exception stops
                        ' the rebuild, keeping the slots added so far.
                        For Each tivfont As KeyValuePair(Of Integer, Font) In dictfontcolor
                            If ciarkapozicie.Contains(tivfont.Key) Then
                                For Each posit In ciarkapozicie
                                    If posit = tivfont.Key Then
                                        If oddfontvshort.ContainsKey(oddfontindex) = False Then
                                            oddfontvshort.Add(oddfontindex, tivfont.Value)
                                        End If
                                    End If
                                Next
                                oddfontindex = oddfontindex + 1
                            End If
                            oddfontvshort.Add(oddfontindex, tivfont.Value)
                            oddfontindex = oddfontindex + 1
                        Next
                    Catch ex As Exception

                    End Try

                    ' Slot n is applied at dlzkaoľh + n. Example: with dlzkaoľh 100, slot 3's font
                    ' goes to the character at 103.
                    For Each itvfont As KeyValuePair(Of Integer, Font) In oddfontvshort
                        RichTextBox2.Select(itvfont.Key + dlzkaoľh, 1)
                        RichTextBox2.SelectionFont = itvfont.Value
                    Next

                    ' The highlight runs only when the estimate set kniziet. For each slovesodruh
                    ' offset with no comma after it in newvetastr, only the next larger offset is
                    ' tried, and the span up to it is coloured if it has no comma. Example:
                    ' dlzkaoľh 100 with offsets 8 and 20 colours 12 characters from 108.
                    If kniziet And newvetastr <> Nothing Then

                        Dim pp As Integer = 0

                        For Each entry As Integer In vpreposition.Keys
                            If entry < newvetastr.Length Then

                                If Not newvetastr.Substring(entry).Contains(",") Then

                                    For Each a As Integer In vpreposition.Keys
                                        If a > entry Then
                                            If newvetastr.Substring(entry, a - entry).Contains(",") Then
                                                Exit For
                                            Else
                                                RichTextBox2.Select(vpreposition.Values(pp) + entry, a - entry)
                                                RichTextBox2.SelectionBackColor = Color.LightGreen
                                                Exit For

                                            End If
                                        End If

                                    Next

                                End If
                            End If
                            pp = pp + 1
                        Next

                    End If

                ElseIf citoslov And uvaddendclause Then
                    ' While uvaddendclause is set, a short quote fragment is written without its
                    ' quote and clears the flag; uvhore1 is removed when present, otherwise
                    ' uvhore2.
                    vetaint += 1
                    If checkhyphen.Contains(uvhore1) Then
                        checkhyphen = checkhyphen.Replace(uvhore1, "")

                    ElseIf checkhyphen.Contains(uvhore2) Then
                        checkhyphen = checkhyphen.Replace(uvhore2, "")

                    End If

                    RichTextBox2.AppendText(checkhyphen)

                    uvaddendclause = False

                Else
                    ' Text not analysed is appended as read; abet has already moved past it.
                    vetaint += 1
                    RichTextBox2.AppendText(checkhyphen)

                End If

                'global variable
                čiarkaaddedsumaint += pocetpridanychčiarok
                čiarkasuggestedsumaint += popnamečiarky
                ' abet at or beyond the last character means the end of the text: abet goes back
                ' to 0 for the next run, and početviet takes the number of fragments counted.
                If abet >= sentence.Length - 1 Then
                    abet = 0
                    početviet = vetaint


                    Try
                        ' The percentages divide by the difference in comma counts between t3.Text
                        ' and RichTextBox1. Example: 3 commas in RichTextBox1 and 8 in t3 give 5;
                        ' 4 added gives " 80.00 %", since the % format multiplies by 100.
                        If t3.Text <> Nothing Then

                            Dim testvone As IEnumerable(Of Char) = From r In RichTextBox1.Text Where r = "," Select r
                            Dim testvthree = From r In t3.Text Where r = "," Select r

                            Dim contcomma As Integer = testvone.Count
                            Dim contcommatwo As Integer = testvthree.Count


                            Label3.Text = pridaných & čiarok & CStr(čiarkaaddedsumaint) & vbCrLf & malobyť & CStr(contcommatwo - contcomma) & vbCrLf & úspešnosť & (čiarkaaddedsumaint / (contcommatwo - contcomma)).ToString(" 0.00 %") & vbCrLf & navrhovaných & čiarok & CStr(čiarkasuggestedsumaint) & vbCrLf & spolu & čiarok & CStr(čiarkaaddedsumaint + čiarkasuggestedsumaint) & vbCrLf & relúsp & ((čiarkaaddedsumaint + čiarkasuggestedsumaint) / (contcommatwo - contcomma)).ToString(" 0.00 %")

                        Else
                            ' With empty t3 text, only the added and suggested totals are shown.
                            Label3.Text = pridaných & čiarok & CStr(čiarkaaddedsumaint) & vbCrLf & navrhovaných & CStr(čiarkasuggestedsumaint)

                        End If
                    Catch ex As Exception

                    End Try
                End If

            Else
                ' Empty text still counts as a fragment in vetaint.
                vetaint += 1
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
