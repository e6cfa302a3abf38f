Imports System.Globalization
Module Module1
    ''' <summary>
    ''' Opening brackets. In opravamedzier a word that is exactly one of these is kept out of the
    ''' branch that pulls lone punctuation back onto the previous word, and gets its own branch
    ''' instead.
    ''' </summary>
    Dim znakysmedzerpred() As String = New String() {"[", "(", "{"}
    Dim znakyedzerza() As String = New String() {"]", ")", "}"}
    ''' <summary>
    ''' Adjusts the spaces around the first of , ; ( ) [ ] { } found in word, checked in that order,
    ''' and records changed positions in rank. With opravamedzierpred_boo, a word that is only the
    ''' mark has the trailing spaces of newvetastr trimmed so the mark joins the previous word, and
    ''' a mark inside a word gets a space inserted after it. With opravamedzierza_boo, a word that
    ''' begins with the mark gets a space after it.
    ''' </summary>
    Sub opravamedzier(ByRef word As String, ByRef newvetastr As String, ByRef rank As List(Of Integer), wordlength As Integer)
        ' Defaults to a comma; when word holds none of the eight marks, uvcez stays "," and the
        ' Contains test below is False, so nothing changes.
        Dim uvcez As String = ","
        If word.Contains(",") Then
            uvcez = ","
        ElseIf word.Contains(";") Then
            uvcez = ";"
        ElseIf word.Contains("(") Then
            uvcez = "("
        ElseIf word.Contains(")") Then
            uvcez = ")"
        ElseIf word.Contains("[") Then
            uvcez = "["
        ElseIf word.Contains("]") Then
            uvcez = "]"
        ElseIf word.Contains("{") Then
            uvcez = "{"
        ElseIf word.Contains("}") Then
            uvcez = "}"
        End If

        ' IndexOf finds the first occurrence only, so in "a,b,c" just the comma at offset 1 is
        ' considered.
        Dim Indexčiarkymedzier As Integer = word.IndexOf(uvcez)
        Dim wordwithoutspace As String = Trim(word)
        If word.Contains(uvcez) Then
            ' Length of the box before this sentence is added; every position pushed onto rank
            ' below adds it, so the value is an offset into the whole box text.
            Dim leftmedzier As Integer = Form1.RichTextBox2.TextLength
            If opravamedzierpred_boo = True Then
                ' Lone mark: with newvetastr "word " and word ",", the space is trimmed to "word"
                ' and rank gets TextLength + 4, the spot the comma will occupy.
                If word.Equals(uvcez) And Not (znakysmedzerpred.Contains(word)) Then
                    newvetastr = RTrim(newvetastr)
                    rank.Add(leftmedzier + newvetastr.Length)
                    Return
                ElseIf word.Contains(uvcez) And znakysmedzerpred.Contains(word) Then
                    ' A word that is exactly an opening bracket is left as it is; only its
                    ' position after newvetastr is recorded, and the Return keeps the later branch
                    ' from adding a space after the bracket.
                    word = RTrim(word)
                    rank.Add(leftmedzier + newvetastr.Length)
                    Return
                ElseIf Indexčiarkymedzier > 1 And Indexčiarkymedzier < wordlength And Not (wordwithoutspace.Contains(Space(1))) And Not (word.EndsWith(uvhore1) Or word.EndsWith(uvhore2)) Then
                    ' Inner mark: the offset must be above 1 and below wordlength, the trimmed
                    ' word must have no inner space, and it must not end with either upper quote.
                    ' For word "ab,cd" the offset is 2, the word becomes "ab, cd", and rank gets
                    ' TextLength + newvetastr.Length + 2.
                    word = word.Insert(Indexčiarkymedzier + 1, Space(1))
                    rank.Add(leftmedzier + newvetastr.Length + Indexčiarkymedzier)
                    Return
                End If
            End If
            ' Leading mark, as in ",next": if the character after it is not a space, the trailing
            ' spaces of newvetastr are trimmed so the mark attaches to the previous word, and a
            ' space goes in after the mark, giving ", next".
            If word.StartsWith(uvcez) AndAlso opravamedzierza_boo = True Then
                Try

                    ' For a word that is only the mark, word(1) is past the end and throws; the
                    ' empty Catch then leaves word, newvetastr and rank as they were.
                    If CStr(word(Indexčiarkymedzier + 1)) <> Space(1) Then
                        newvetastr = RTrim(newvetastr)
                        word = word.Insert(1, Space(1))
                        rank.Add(leftmedzier + newvetastr.Length)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts a comma in front of a quotation character in word when the current clause already
    ''' holds a verb, and counts the addition in čiarkaddedint and addedcommwordi.
    ''' </summary>
    Sub chýbajúca_čiarka_pred_úvodzovkami(ByRef word As String, ByRef newvetastr As String, ByRef rank As List(Of Integer), wordoneback As String, wordoneforward As String, wordi As Integer, veta As String, wordcount As Integer, ByRef čiarkaddedint As Integer, verbi As List(Of Integer), lastspojkai As Integer, ByRef addedcommwordi As List(Of Integer))
        ' The word must hold a straight double quote, Chr(147) or Chr(148); neither it nor its
        ' neighbours may hold , . ! ? or :, and no neighbour may be in spojkyakočiarky. wordi must
        ' lie strictly between 1 and wordcount. VB compares a String with Nothing as with the
        ' empty string, so an empty newvetastr or veta also fails here, which keeps
        ' newvetastr.Last below from running on an empty string.
        If chýbajúca_čiarka_pred_úvodzovkami_boo = True AndAlso ((word.Contains("""") Or word.Contains(Chr(147)) Or word.Contains(Chr(148))) And Not word.Contains(",") And Not word.Contains(".") And Not word.Contains("!") And Not word.Contains("?") And Not word.Contains(":") _
                        And Not wordoneback.Contains(",") And Not wordoneback.Contains(".") And Not wordoneback.Contains("!") And Not wordoneback.Contains("?") And Not wordoneback.Contains(":") _
                        And Not wordoneforward.Contains(",") And Not wordoneforward.Contains(".") And Not wordoneforward.Contains("!") And Not wordoneforward.Contains("?") And Not wordoneforward.Contains(":") _
                        And Not spojkyakočiarky.Contains(wordoneforward) And Not spojkyakočiarky.Contains(wordoneback) And wordi > 1 And wordi < wordcount) AndAlso (newvetastr <> Nothing And veta <> Nothing) Then

            Try


                ' Same order as the condition: a straight quote is chosen over the other two when
                ' word holds several.
                Dim uvcez As String = """"
                If word.Contains("""") Then
                    uvcez = """"
                ElseIf word.Contains(Chr(147)) Then
                    uvcez = Chr(147)
                ElseIf word.Contains(Chr(148)) Then
                    uvcez = Chr(148)
                End If

                ' Counts verbs strictly between the last conjunction and this word, that is, verbs
                ' of the current clause before the quote. With lastspojkai 2, wordi 6 and verbi
                ' {1, 4, 7}, only 4 counts, giving 1.
                Dim countCompVerbs As Integer = 0
                For Each verb As Integer In verbi
                    If lastspojkai < verb And verb < wordi Then
                        countCompVerbs = countCompVerbs + 1
                    End If
                Next

                ' Needs a trailing space for the comma to take its place: newvetastr "He said "
                ' becomes "He said", word "Hi with a leading quote becomes ," plus that word, and
                ' rank gets TextLength + 7 + 0. Word had no comma before, so IndexOf(",") finds
                ' the inserted one.
                If countCompVerbs > 0 AndAlso newvetastr.Last = Space(1) Then
                    newvetastr = newvetastr.Remove(newvetastr.Length - 1)
                    word = word.Insert(word.IndexOf(uvcez), ",")
                    čiarkaddedint = čiarkaddedint + 1
                    addedcommwordi.Add(wordi)
                    rank.Add(Form1.RichTextBox2.TextLength + newvetastr.Length + word.IndexOf(","))
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Swaps each lower quote followed by a comma into comma then quote, and records two positions
    ''' per marked occurrence in rank.
    ''' </summary>
    Sub oprava_úvodzovkyzpozačiarky_dopredu(ByRef newvetastr As String, ByRef rank As List(Of Integer), uvdole As String)
        If oprava_úvodzovkyzpozačiarky_dopredu_boo = True AndAlso (newvetastr.Contains(uvdole & ",")) Then
            ' Splitting on the two-character pair gives one piece more than there are occurrences;
            ' a sentence holding the pair once gives two pieces.
            Dim texts As String() = newvetastr.Split(New String() {uvdole & ","}, StringSplitOptions.None)
            Dim sum As Integer = Form1.RichTextBox2.TextLength
            ' The running sum starts at TextLength plus the first piece's length, so for "ab" &
            ' uvdole & ",c" the marks are TextLength + 2 and + 3, the two characters that trade
            ' places. Marks are added only at even piece indexes, and each later piece advances
            ' the sum by its length plus one.
            For i As Integer = 0 To UBound(texts)

                If i = 0 Then
                    sum = sum + texts(i).Length
                End If

                If i Mod 2 = 0 Then
                    rank.Add(sum)
                    rank.Add(sum + 1)
                End If

                If i > 0 Then
                    sum = sum + texts(i).Length + 1
                End If
            Next

            ' Replace acts on every occurrence at once, after the positions were computed from the
            ' unchanged text; the length stays the same.
            newvetastr = newvetastr.Replace(uvdole & ",", "," & uvdole)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds newvetastr character by character so that an opening quote right after a comma gets
    ''' a space before it and loses a space after it, while a closing quote after comma-space loses
    ''' that space. Quotes are paired by alternation: the first quote seen opens, the next closes,
    ''' and so on, with uvdole, uvhore1 and uvhore2 all counted alike.
    ''' </summary>
    Sub oprava_úvodzovkyodstránenie_medzery(ByRef newvetastr As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer), uvdole As String, r2tl As Integer)
        If oprava_úvodzovkyodstránenie_medzery_boo = True AndAlso (newvetastr.Contains(", " & uvdole) Or newvetastr.Contains(", " & uvhore1) Or newvetastr.Contains(", " & uvhore2) Or newvetastr.Contains("," & uvdole) Or newvetastr.Contains("," & uvhore1) Or newvetastr.Contains("," & uvhore2)) Then

            Dim sb As New System.Text.StringBuilder()
            ' Holds the literal "nepárne" before an opening quote and "párne" inside a quoted
            ' span; each quote character flips it.
            Dim parita As String = "nepárne"
            ' Keyed by the first offset to mark in newvetastr, with the second offset as value;
            ' both are made absolute with r2tl later. Keys are j - 1 for distinct j, so Add never
            ' meets a duplicate.
            Dim countArray As New Dictionary(Of Integer, String)
            Dim countij As Boolean = False
            ' Set when a space follows an opening quote that just received a space in front; the
            ' next character, that space, is not copied.
            Dim skippingnext As Boolean = False
            Dim másmedzeru As String = ""
            For j As Integer = 0 To newvetastr.Length - 1
                Dim znak As String = newvetastr(j)
                If znak = uvdole Or znak = uvhore1 Or znak = uvhore2 Then
                    If parita = "nepárne" Then
                        parita = "párne"

                        ' Opening quotes at offsets 0 to 2 are copied unchanged. When the previous
                        ' character is a comma the test uses only comma plus quote, so only a
                        ' comma touching the quote matches: "He said," followed by a quote at
                        ' offset 8 yields "He said, " plus the quote, with key 7 and value 9.
                        If j > 2 Then
                            másmedzeru = newvetastr(j - 2) & newvetastr(j - 1) & newvetastr(j)

                            If newvetastr(j - 1) = "," Then
                                másmedzeru = newvetastr(j - 1) & newvetastr(j)
                            End If

                            If másmedzeru = "," & uvdole Or másmedzeru = "," & uvhore1 Or másmedzeru = "," & uvhore2 Then
                                sb.Append(Space(1))
                                sb.Append(znak)
                                countij = True
                                countArray.Add(j - 1, j + 1)

                                If newvetastr(j + 1) = Space(1) Then
                                    skippingnext = True
                                End If
                            Else
                                sb.Append(znak)
                            End If
                        Else
                            sb.Append(znak)
                        End If

                    ElseIf parita = "párne" Then
                        parita = "nepárne"
                        If j + 1 <= newvetastr.Length Then
                            ' For a closing quote the three characters ending at j must be comma,
                            ' space, quote; the space already copied into sb is removed and the
                            ' quote appended, so comma-space-quote becomes comma-quote, recorded
                            ' as key j - 1 and value j.
                            If j > 2 Then
                                másmedzeru = newvetastr(j - 2) & newvetastr(j - 1) & newvetastr(j)

                                If másmedzeru = ", " & uvdole Or másmedzeru = ", " & uvhore1 Or másmedzeru = ", " & uvhore2 Then
                                    sb.Remove(sb.Length - 1, 1)
                                    sb.Append(znak)
                                    countij = True
                                    countArray.Add(j - 1, j)
                                Else
                                    sb.Append(znak)
                                End If
                            Else
                                sb.Append(znak)
                            End If
                        End If
                    End If
                Else
                    ' Drops exactly one character after a flagged opening quote, then resumes
                    ' copying.
                    If skippingnext = False Then
                        sb.Append(znak)
                    Else
                        skippingnext = False
                    End If
                End If
            Next

            ' Positions and text change only when at least one edit was made; otherwise newvetastr
            ' and rank stay untouched although the loop ran.
            If countArray.Keys.Count > 0 And countij = True Then

                ' Old marks at or after r2tl move one place back into rank2; marks before the
                ' sentence are dropped, because rank is cleared next and only what rank2 holds
                ' comes back.
                Dim rank2sum As Integer = r2tl
                For Each rank2hodnota In rank
                    If rank2hodnota >= rank2sum Then
                        rank2.Add(rank2hodnota - 1)
                    End If
                Next


                rank.Clear()
                ' Each edit adds r2tl + key and r2tl + value. The carried-over marks wait in rank2
                ' and join rank together with the first edit's pair, after which rank2 is emptied.
                ' Keys are at least 2 here, so the index = 0 branch does not fire.
                For Each index As Integer In countArray.Keys

                    If index = 0 Then
                        rank2sum = rank2sum + index
                    End If

                    If index > 0 Then
                        rank2sum = r2tl + index
                        rank2.Add(rank2sum)
                        rank2.Add(r2tl + countArray(index))
                        rank.AddRange(rank2)
                        rank2.Clear()
                    End If
                Next

                ' newvetastr is replaced only at the end, so every offset above refers to the
                ' original text.
                newvetastr = sb.ToString()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Moves a colon in front of a lower quote and adds a space after it, so uvdole &amp; ":"
    ''' becomes ": " &amp; uvdole; the marks follow the same piece-sum scheme as the comma version
    ''' above.
    ''' </summary>
    Sub oprava_úvodzovkyzpozadvojbodky_dopredu(ByRef newvetastr As String, ByRef rank As List(Of Integer), uvdole As String)
        If oprava_úvodzovkyzpozadvojbodky_dopredu_boo = True AndAlso (newvetastr.Contains(uvdole & ":")) Then
            Dim texts As String() = newvetastr.Split(New String() {uvdole & ":"}, StringSplitOptions.None)
            Dim sum As Integer = Form1.RichTextBox2.TextLength
            For i As Integer = 0 To UBound(texts)

                If i = 0 Then
                    sum = sum + texts(i).Length
                End If

                If i Mod 2 = 0 Then
                    rank.Add(sum)
                    rank.Add(sum + 1)
                End If

                If i > 0 Then
                    sum = sum + texts(i).Length + 1
                End If
            Next

            ' Each occurrence grows by one character, so text after the first occurrence shifts
            ' right by one per earlier occurrence; rank is appended to here, not rebuilt, so marks
            ' already in it keep their values.
            newvetastr = newvetastr.Replace(uvdole & ":", ": " & uvdole)
        End If
    End Sub
    ''' <summary>
    ''' Adds a space between a colon and a following lower quote, rebuilding rank with the older
    ''' marks shifted and two marks per piece boundary.
    ''' </summary>
    Sub oprava_dvojbodkapridanie_medzery(ByRef newvetastr As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer), uvdole As String)
        If oprava_dvojbodkapridanie_medzery_boo = True AndAlso (newvetastr.Contains(":" & uvdole)) Then
            ' New Char() keeps only the first character of the joined string, a colon, so texts
            ' holds the pieces between colons.
            Dim texts As String() = newvetastr.Split(New Char() {": " & uvdole})

            Dim leftTextLength As Integer = Form1.RichTextBox2.TextLength

            ' Marks at or after the box length move back one place into rank2; rank is then
            ' cleared, so marks before this sentence are dropped.
            For Each rank2hodnota In rank
                If rank2hodnota >= leftTextLength Then
                    rank2.Add(rank2hodnota - 1)
                End If
            Next

            rank.Clear()
            ' For "He said:" & uvdole & "Hi" the pieces are "He said" and uvdole & "Hi"; at i = 0
            ' the sum becomes TextLength + 7, and TextLength + 7 and + 8, the colon and the space
            ' to insert, join the carried-over marks. From i = 2 on, each piece adds its length
            ' without the colon and two more marks follow it.
            For i As Integer = 0 To UBound(texts)

                If i = 0 Then
                    leftTextLength = leftTextLength + texts(i).Length
                End If

                If i Mod 2 = 0 Then
                    rank2.Add(leftTextLength)
                    rank2.Add(leftTextLength + 1)
                    rank.AddRange(rank2)
                    rank2.Clear()
                End If

                If i > 0 Then
                    leftTextLength = leftTextLength + texts(i).Length
                End If

                If i > 1 Then
                    rank2.Add(leftTextLength)
                    rank2.Add(leftTextLength + 1)
                    rank.AddRange(rank2)
                    rank2.Clear()
                End If
            Next

            ' Replace uses the full colon-plus-quote pair, so colons not followed by uvdole keep
            ' their text.
            newvetastr = newvetastr.Replace(":" & uvdole, ": " & uvdole)
        End If
    End Sub
    ''' <summary>
    ''' Adds one missing quote when the counts of lower and upper quotes differ. With fewer lower
    ''' quotes, a lower quote goes at the start or right after the last colon. With more lower
    ''' quotes, a straight double quote goes after the first comma that follows the first lower
    ''' quote, or at the end of a colon-introduced quote.
    ''' </summary>
    Sub pridanie_chýbajúcich_úvodzoviek(ByRef newvetastr As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer), uvdole As String, uvhore1 As String, uvhore2 As String, početúdole As Integer, početúhore As Integer, veta As String, znamienko As Char, ByRef uvaddendclause As Boolean)
        If pridanie_chýbajúcich_úvodzoviek_boo = True AndAlso (početúdole <> početúhore) Then
            Dim dlznak As String = ""
            If (početúdole < početúhore) Then
                dlznak = uvdole

                ' Remove(3, Length - 3) keeps only the first three characters, trimmed; newvetastr
                ' needs at least three characters here.
                Dim wordfindendclause As String = Trim(newvetastr.Remove(3, newvetastr.Length - 3))
                ' A comma followed by an upper quote within the first three characters is taken as
                ' the end of a quote opened earlier, so a lower quote goes in at offset 0 and
                ' TextLength + 0 is marked, unless the start already is a quote or a double comma.
                If wordfindendclause.Contains("," & uvhore1) Or wordfindendclause.Contains("," & uvhore2) Then
                    If Not wordfindendclause.StartsWith(uvhore1) And Not wordfindendclause.StartsWith(uvhore2) And Not wordfindendclause.StartsWith(dlznak) And Not wordfindendclause.StartsWith(",,") Then
                        Dim indexuvdole As Integer = 0
                        newvetastr = newvetastr.Insert(indexuvdole, dlznak)
                        rank.Add(Form1.RichTextBox2.TextLength + indexuvdole)
                    End If
                ElseIf Not newvetastr.Contains(":" & uvdole) And Not newvetastr.Contains(": " & uvdole) And (newvetastr.EndsWith(uvhore1) Or newvetastr.EndsWith(uvhore2)) And newvetastr.Contains(":") Then
                    ' Offset just past the last colon: in "He said: Hi" followed by an upper quote
                    ' the colon sits at 7, so the quote goes in at 8 and TextLength + 8 is marked.
                    Dim indexklepyuv As Integer = newvetastr.LastIndexOf(":"c) + 1
                    newvetastr = newvetastr.Insert(indexklepyuv, dlznak)
                    rank.Add(Form1.RichTextBox2.TextLength + indexklepyuv)
                End If

            ElseIf (početúdole > početúhore) Then
                dlznak = """"
                If veta.Contains(",") Then
                    ' Offset right after the first comma that follows the first uvdole; in uvdole
                    ' & "Hi, he" the comma is at 3, giving 4.
                    Dim indexpochybnejcarky As Integer = newvetastr.IndexOf(",", newvetastr.IndexOf(uvdole)) + 1

                    ' Skipped when an upper quote already sits there. After the insert only marks
                    ' at or after the inserted position survive, each moved one place right, and
                    ' the new position is added; marks before it are dropped since rank is
                    ' cleared.
                    If newvetastr.Chars(indexpochybnejcarky) <> uvhore1 And newvetastr.Chars(indexpochybnejcarky) <> uvhore2 Then
                        newvetastr = newvetastr.Insert(indexpochybnejcarky, dlznak)
                        Dim indexpochybnejcarkyltl As Integer = Form1.RichTextBox2.TextLength + indexpochybnejcarky
                        For Each rank2hodnota In rank
                            If rank2hodnota >= indexpochybnejcarkyltl Then
                                rank2.Add(rank2hodnota + 1)
                            End If
                        Next
                        rank2.Add(indexpochybnejcarkyltl)
                        rank.Clear()
                        rank.AddRange(rank2)
                        rank2.Clear()
                        Return
                    End If
                ElseIf (newvetastr.Contains(":" & uvdole) Or newvetastr.Contains(": " & uvdole)) And (Not newvetastr.EndsWith(znamienko & uvhore1) And Not newvetastr.EndsWith(znamienko & uvhore2)) Then
                    ' Appends the quote at the very end unless the sentence already ends with
                    ' znamienko followed by an upper quote; uvaddendclause reports the addition to
                    ' the caller, and the mark is the new last character.
                    newvetastr = newvetastr & dlznak
                    uvaddendclause = True
                    rank.Add(Form1.RichTextBox2.TextLength + newvetastr.Length - 1)
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts a space in front of a sentence that does not start with one, when it is not part of a
    ''' sentence, not a new paragraph and vetaint is above 1. Unless always_add_space_boo is set,
    ''' the user is asked whether to add it and then whether to always add it; a Yes to the second
    ''' stores True in My.Settings.always and always_add_space_boo, so later calls add the space
    ''' without asking.
    ''' </summary>
    Sub vkladá_hýbajúcu_medzeru_medzi_vety(ByRef newvetastr As String, uvdole As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer), ByRef rank3 As List(Of Integer), sucastvety As Boolean, novyodsek As Boolean, vetaint As Integer, znamienko As Char)
        If Not IsNothing(newvetastr) And znamienko <> vbCrLf AndAlso (Not (newvetastr.StartsWith(" ")) And Not sucastvety And Not novyodsek And vetaint > 1) Then
            If always_add_space_boo = True Then
                newvetastr = " " & newvetastr
            Else
                If MsgBox(Missingspace, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    newvetastr = " " & newvetastr
                End If
                ' Asked every time the first dialog is shown, whatever its answer; a No clears the
                ' stored preference.
                If MsgBox(always, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    My.Settings.always = True
                    always_add_space_boo = True
                Else
                    My.Settings.always = False
                    always_add_space_boo = False
                End If

            End If

            Dim textlength As Integer = Form1.RichTextBox2.TextLength
            ' Only marks from textlength on are kept, each moved forward one place; textlength
            ' itself marks the added space. A space the user declined moves nothing.
            If newvetastr.StartsWith(" ") Then
                For Each rank2hodnota In rank
                    If rank2hodnota >= textlength Then
                        rank3.Add(rank2hodnota + 1)
                    End If
                Next
                rank3.Add(textlength)

                rank.Clear()
                rank.AddRange(rank3)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Removes the space after each lower quote; rank is rebuilt as in the colon method, with older
    ''' marks moved back one and two marks per piece boundary.
    ''' </summary>
    Sub odstranenie_medzery_za_úvodzovkami(ByRef newvetastr As String, uvdole As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer), ByRef rank3 As List(Of Integer))
        If odstranenie_medzery_za_úvodzovkami_boo = True AndAlso (newvetastr.Contains(uvdole & Space(1))) Then
            Dim texts As String() = newvetastr.Split(New String() {uvdole & Space(1)}, StringSplitOptions.None)
            Dim textsum As Integer = Form1.RichTextBox2.TextLength

            For Each rank2hodnota In rank
                ' Besides lying at or after the box length, a mark must be above 0, so moving it
                ' back never yields -1.
                If rank2hodnota >= textsum AndAlso rank2hodnota > 0 Then
                    rank2.Add(rank2hodnota - 1)
                End If
            Next

            rank.Clear()
            ' For "x " & uvdole & " Hi" the pieces are "x " and "Hi"; the sum becomes TextLength +
            ' 2, and TextLength + 2 and + 3, the quote and the removed space, are marked.
            For i As Integer = 0 To UBound(texts)
                If i = 0 Then
                    textsum = textsum + texts(i).Length
                End If

                If i Mod 2 = 0 Then
                    rank2.Add(textsum)
                    rank2.Add(textsum + 1)
                    rank.AddRange(rank2)
                    rank2.Clear()
                End If

                If i > 0 Then
                    textsum = textsum + texts(i).Length
                End If
                If i > 1 Then
                    rank2.Add(textsum)
                    rank2.Add(textsum + 1)
                    rank.AddRange(rank2)
                    rank2.Clear()
                End If
            Next

            ' Every quote-space pair loses its space, so the text shrinks by one per occurrence.
            newvetastr = newvetastr.Replace(uvdole & Space(1), uvdole)

        End If
    End Sub
    ''' <summary>
    ''' Removes the space before a colon that precedes a lower quote, turning " : " &amp; uvdole or
    ''' " :" &amp; uvdole into ": " &amp; uvdole. The form spaced on both sides is tried first, and
    ''' only one form is handled per call.
    ''' </summary>
    Sub odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami(ByRef newvetastr As String, uvdole As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer))
        If odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo = True Then

            Dim dlznak As String = " : " & uvdole
            Dim dlznakOK As Boolean = False

            If newvetastr.Contains(" : " & uvdole) Then
                dlznak = " : " & uvdole
                dlznakOK = True
            ElseIf newvetastr.Contains(" :" & uvdole) Then
                dlznak = " :" & uvdole
                dlznakOK = True
            End If

            If dlznakOK = True Then
                ' VB Split with a string delimiter splits on the whole sequence. For "He said : "
                ' & uvdole & "Hi" the pieces are "He said" and "Hi", so one mark, TextLength + 7,
                ' lands where the removed space stood, next to the older marks moved back one.
                Dim texts As String() = Split(newvetastr, dlznak)
                Dim leftTextLength As Integer = Form1.RichTextBox2.TextLength
                For Each rank2hodnota In rank
                    If rank2hodnota >= leftTextLength AndAlso rank2hodnota > 0 Then
                        rank2.Add(rank2hodnota - 1)
                    End If
                Next
                rank.Clear()
                For i As Integer = 0 To UBound(texts)

                    If i = 0 Then
                        leftTextLength = leftTextLength + texts(i).Length
                    End If
                    If i Mod 2 = 0 Then
                        rank2.Add(leftTextLength)
                        rank.AddRange(rank2)
                        rank2.Clear()
                    End If

                    If i > 0 Then
                        leftTextLength = leftTextLength + texts(i).Length
                    End If
                    If i > 1 Then
                        rank2.Add(leftTextLength)
                        rank.AddRange(rank2)
                        rank2.Clear()
                    End If
                Next

                ' For the " :" & uvdole form this also adds the space after the colon, so that
                ' form keeps its length while the other shrinks by one.
                newvetastr = newvetastr.Replace(dlznak, ": " & uvdole)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes a space typed before a comma, turning " ," into ","; older marks move back one and
    ''' each occurrence gets one mark.
    ''' </summary>
    Sub odstranenie_medzery_preklepu(ByRef newvetastr As String, uvdole As String, ByRef rank As List(Of Integer), ByRef rank2 As List(Of Integer))
        If odstranenie_medzery_preklepu_boo = True AndAlso newvetastr.Contains(" ,") Then
            Dim texts As String() = Split(newvetastr, " ,")
            Dim leftTextLength As Integer = Form1.RichTextBox2.TextLength

            For Each rank2hodnota In rank
                If rank2hodnota >= leftTextLength AndAlso rank2hodnota > 0 Then
                    rank2.Add(rank2hodnota - 1)
                End If
            Next
            rank.Clear()

            For i As Integer = 0 To UBound(texts)

                If i = 0 Then
                    leftTextLength = leftTextLength + texts(i).Length
                End If

                If i Mod 2 = 0 Then
                    ' Marks the last character before the removed space: for "a ,b" the first
                    ' piece is "a", the sum becomes TextLength + 1 and the mark is TextLength + 0.
                    rank2.Add(leftTextLength - 1)
                    rank.AddRange(rank2)
                    rank2.Clear()
                End If
                If i > 0 Then
                    leftTextLength = leftTextLength + texts(i).Length
                End If
                If i > 1 Then
                    rank2.Add(leftTextLength - 1)
                    rank.AddRange(rank2)
                    rank2.Clear()
                End If

            Next

            newvetastr = newvetastr.Replace(" ,", ",")
        End If
    End Sub
    ''' <summary>
    ''' Shows the word classes of one sentence when My.Settings.show is on, either as a message box
    ''' (classshow 2) or as a ListView added to Form3.FlowLayoutPanel1 (classshow 0 or 1). Each
    ''' value of slovnedruhyvovete is tab-separated: field 0 the word, field 1 its class, fields 2
    ''' and 3 a detail shown joined. Class tallies are counted while rows are built, and a summary
    ''' with the comma counts follows the entry whose key equals the last list index.
    ''' </summary>
    Sub form3table(slovnedruhyvovete As Dictionary(Of Integer, String), addedcommwordi As List(Of Integer), početčiarok As Integer, mea As String, čiarkasugest As Integer, countspojka As Integer, countsloves As Integer, countpomocverbs As Integer, citboo1 As Boolean)
        Dim sb As New Text.StringBuilder
        ' True when at least one entry has text besides tabs; a sentence whose entries are all
        ' tabs or empty shows nothing.
        Dim slovnedruhyvoVete_WithoutNothings As Boolean = slovnedruhyvovete.Values.Any(Function(val) val.Replace(vbTab, "") <> String.Empty)
        If My.Settings.show And slovnedruhyvovete.Count >= 1 AndAlso slovnedruhyvoVete_WithoutNothings Then
            If classshow = 2 Then
                ' String.Join over the dictionary uses each KeyValuePair's text, one "[key,
                ' value]" line per word.
                MsgBox(String.Join(vbCrLf, slovnedruhyvovete))
            Else
                If classshow < 2 Then
                    Dim lv As New ListView
                    lv.MultiSelect = False
                    lv.View = View.Details
                    lv.GridLines = True
                    lv.FullRowSelect = True
                    lv.MultiSelect = True

                    ' Stays 100 unless the summary is built in classshow 0, where it becomes the
                    ' summary text's length and drives the width below.
                    Dim summarylength As Integer = 100
                    Dim podst As Integer = 0
                    Dim prid As Integer = 0
                    Dim casti As Integer = 0
                    Dim cislov As Integer = 0
                    Dim zam As Integer = 0
                    Dim predl As Integer = 0
                    Dim xpos As Integer = 10
                    ' Keys are sorted so columns (classshow 0) or rows (classshow 1) follow word
                    ' order whatever the insertion order was.
                    Dim orderslovnedruhyByKey As List(Of Integer) = slovnedruhyvovete.Keys.ToList
                    orderslovnedruhyByKey.Sort()
                    For Each key As Integer In orderslovnedruhyByKey

                        Dim fields As String() = Split(slovnedruhyvovete(key), vbTab)

                        ' An entry with an empty word is skipped only when it is the sole entry;
                        ' in longer sentences it still gets a column or row.
                        If Not fields(0) = String.Empty Or slovnedruhyvovete.Count > 1 Then

                            ' Declared inside the loop, so it resets for each key; the summary
                            ' guard rests on the key test.
                            Dim firstrowinserted As Boolean = False

                            ' fields(1) must exist, so each value needs at least one tab; a value
                            ' without one makes this index throw.
                            Dim word2 As String = fields(1)
                            If word2 = podstmenadruh Then
                                podst = podst + 1
                            ElseIf word2 = prídmenadruh Then
                                prid = prid + 1
                            ElseIf word2 = časticadruh Then
                                casti = casti + 1
                            ElseIf word2 = číslovkadruh Then
                                cislov = cislov + 1
                            ElseIf word2 = predložkadruh Then
                                predl = predl + 1
                            ElseIf word2 = zamenodruh Then
                                zam = zam + 1
                            End If

                            With lv
                                ' classshow 0 lays words out as columns: three items form the
                                ' word, class and detail rows, created when key 0 is met, and each
                                ' later key adds one sub-item to each row.
                                If classshow = 0 Then
                                    If key = 0 Then
                                        .Items.Add(fields(0)).UseItemStyleForSubItems = True
                                        .Items(0).ForeColor = Color.White
                                        .Items(0).BackColor = Color.Black
                                        ' A word whose index is in addedcommwordi turns item 0
                                        ' BurlyWood; sub-items use the item's style, so the whole
                                        ' word row changes color.
                                        For Each added In addedcommwordi
                                            If added = key Then
                                                .Items(0).BackColor = Color.BurlyWood
                                            End If
                                        Next
                                        .Items.Add(fields(1))
                                        .Items(1).UseItemStyleForSubItems = True
                                        Dim detailX As String = String.Empty
                                        Dim detailY As String = String.Empty
                                        If fields.Count > 3 Then
                                            detailX = fields(2)
                                            detailY = fields(3)
                                        End If
                                        .Items.Add(detailX & detailY).BackColor = Color.Firebrick
                                        .Items(2).ForeColor = Color.Snow
                                        .Items(2).UseItemStyleForSubItems = True
                                    Else
                                        .Items(0).SubItems.Add(fields(0)).ForeColor = Color.White
                                        .Items(0).UseItemStyleForSubItems = True
                                        For Each added In addedcommwordi
                                            If added = key Then
                                                .Items(0).BackColor = Color.BurlyWood
                                            End If
                                        Next
                                        .Items(1).SubItems.Add(fields(1))
                                        .Items(1).UseItemStyleForSubItems = True
                                        Dim detailX As String = String.Empty
                                        Dim detailY As String = String.Empty
                                        If fields.Count > 3 Then
                                            detailX = fields(2)
                                            detailY = fields(3)
                                        End If
                                        .Items(2).SubItems.Add(detailX & detailY).ForeColor = Color.Snow
                                        .Items(2).UseItemStyleForSubItems = True
                                    End If

                                    ' One column per word, headed by its index and sized to its
                                    ' content.
                                    .Columns.Add(CStr(key)).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)


                                    ' UBound of the sorted key list is Count - 1, so the summary
                                    ' column follows the entry whose key equals that number; with
                                    ' keys 0 to 4 it comes after key 4.
                                    If firstrowinserted = False And key = UBound(orderslovnedruhyByKey.ToArray) Then

                                        ' Row 0 joins početčiarok, countspojka, mea and
                                        ' čiarkasugest; row 1 countsloves, countpomocverbs and the
                                        ' podst and prid tallies; row 2 citboo1 and the cislov,
                                        ' casti and zam tallies.
                                        Dim s_pocet As String = čiarok & početčiarok & An & spojkydruh & " " & countspojka & " " & An & mea & eštechýba & čiarok & čiarkasugest
                                        Dim s_pocet2 As String = slovesodruh & countsloves & ", " & pomocnédruh & countpomocverbs & ", " & podstmenadruh & " " & podst & prídmenadruh & " " & prid
                                        Dim s_pocet3 As String = citoslovcedruh & " " & citboo1 & ", " & číslovkadruh & " " & cislov & ", " & časticadruh & " " & casti & ", " & zamenodruh & " " & zam

                                        .Items(0).SubItems.Add(s_pocet).BackColor = Color.FloralWhite
                                        .Items(1).SubItems.Add(s_pocet2).BackColor = Color.FloralWhite
                                        .Items(2).SubItems.Add(s_pocet3).BackColor = Color.FloralWhite
                                        .Columns.Add("").AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                                        firstrowinserted = True

                                        summarylength = s_pocet.Length

                                    End If
                                ElseIf classshow = 1 Then
                                    ' classshow 1 gives each word its own row;
                                    ' UseItemStyleForSubItems False lets the class and detail
                                    ' cells keep their own back colors.
                                    Dim lastrowindex As Integer = .Items.Count
                                    .Items.Add(fields(0)).UseItemStyleForSubItems = False
                                    .Items(lastrowindex).BackColor = Color.Black
                                    .Items(lastrowindex).ForeColor = Color.Snow
                                    For Each added In addedcommwordi
                                        If added = key Then
                                            .Items(lastrowindex).BackColor = Color.BurlyWood
                                        End If
                                    Next
                                    .Items(lastrowindex).SubItems.Add(fields(1)).BackColor = Color.Firebrick

                                    If fields.Count > 3 Then

                                        Dim detailX As String = fields(2)
                                        Dim detailY As String = fields(3)
                                        .Items(lastrowindex).SubItems.Add(detailX & detailY).BackColor = Color.GhostWhite
                                        .Items(lastrowindex).ForeColor = Color.Snow
                                    End If

                                    ' The summary takes three extra rows after the last word, at
                                    ' lastrowindex + 1 to + 3.
                                    If firstrowinserted = False And key = UBound(orderslovnedruhyByKey.ToArray) Then

                                        Dim s_pocet As String = čiarok & početčiarok & An & spojkydruh & " " & countspojka & " "
                                        Dim s_pocet2 As String = An & mea & eštechýba & čiarok & čiarkasugest
                                        Dim s_pocety_cito_cisl As String = citoslovcedruh & " " & citboo1 & ", " & číslovkadruh & " " & cislov
                                        Dim s_pocety_sloves_pomoc As String = slovesodruh & countsloves & ", " & pomocnédruh & countpomocverbs
                                        Dim s_pocety_podst As String = podstmenadruh & " " & podst
                                        Dim s_pocety_prid As String = prídmenadruh & " " & prid
                                        Dim s_pocety_cast As String = časticadruh & " " & casti
                                        Dim s_pocety_zam As String = zamenodruh & " " & zam

                                        .Items.Add(s_pocet).BackColor = Color.FloralWhite
                                        .Items(lastrowindex + 1).SubItems.Add(s_pocet2).BackColor = Color.FloralWhite
                                        .Items(lastrowindex + 1).SubItems.Add(s_pocety_cito_cisl).BackColor = Color.FloralWhite

                                        .Items.Add(s_pocety_sloves_pomoc).BackColor = Color.FloralWhite
                                        .Items(lastrowindex + 2).SubItems.Add(s_pocety_podst).BackColor = Color.FloralWhite
                                        .Items(lastrowindex + 2).SubItems.Add(s_pocety_prid).BackColor = Color.FloralWhite

                                        .Items.Add(s_pocety_cast).BackColor = Color.FloralWhite
                                        .Items(lastrowindex + 3).SubItems.Add(s_pocety_zam).BackColor = Color.FloralWhite

                                        firstrowinserted = True

                                    End If

                                End If
                            End With

                            ' Adds the width of the column at position key, which is the word's
                            ' column when keys run 0, 1, 2 without gaps.
                            If classshow = 0 AndAlso lv.Columns.Count - 1 >= key Then
                                xpos = xpos + lv.Columns(key).Width
                            End If
                        End If
                    Next
                    Dim listviewsum As Integer = 0
                    If lv.Items.Count > 0 Then

                        If classshow = 0 Then


                            lv.Height = 50 + lv.TopItem.Bounds.Height * 3
                            ' The width adds the summary length scaled by font size: a
                            ' 60-character summary at 8.25 points adds 60 × 8.25 / 1.5 = 330
                            ' pixels. summarylength stays 100 when no summary was added.
                            lv.Width = xpos + summarylength * Control.DefaultFont.SizeInPoints / 1.5


                        ElseIf classshow = 1 Then
                            ' In classshow 1 the three columns are added only after all rows
                            ' exist.
                            lv.Columns.Add("").AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                            lv.Columns.Add(wordclass).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                            lv.Columns.Add("detail").AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                            lv.Height = 30 + lv.TopItem.Bounds.Height * 3

                            ' Width is the sum of column widths plus 10. The height is set twice,
                            ' the second time from the row count: four words plus the summary give
                            ' 7 rows, so 30 + 7 × row height.
                            For Each rowsuma As ColumnHeader In lv.Columns
                                listviewsum = listviewsum + rowsuma.Width
                            Next

                            lv.Width = 10 + listviewsum

                            lv.Height = 30 + (lv.Items.Count * lv.TopItem.Bounds.Height)
                        End If


                        Form3.FlowLayoutPanel1.Controls.Add(lv)

                        ' Form3 is shown only when classshowforeach is 0; otherwise the ListView
                        ' is added without showing the form.
                        If classshowforeach = 0 And classshow < 2 Then

                            Form3.Show()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Guesses a class by stripping a final ending listed in samohlásky and looking the stem up in
    ''' dicrrest, then in dicpodst, dicrverb and dicrid in that order; the first of these with a
    ''' prefix match decides and ends the search.
    ''' </summary>
    Sub IDpartofspeechsamohlásky(wordlower As String, wordlength As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean)

        Try
            If finddruh = False Then
                Dim podst As Integer = 0
                Dim slov As Integer = 0
                For Each samohláska In samohlásky
                    If wordlower.EndsWith(samohláska) Then

                        ' For ending "a" and word "abca", wordlength 4 minus 1 keeps "abc".
                        ' wordlength must equal wordlower's length, or Remove throws and the Catch
                        ' leaves druh unchanged.
                        Dim wordwitoutsamohl As String = wordlower.Remove(wordlength - samohláska.Length)

                        Dim dicrestlist = From h As String In dicrrest
                                          Where h.StartsWith(wordwitoutsamohl)
                                          Select h

                        ' dicrrest must hold an entry starting with the stem before the class
                        ' dictionaries are consulted.
                        If dicrestlist.Count > 0 Then


                            Dim dicpodslist = From h As String In dicpodst
                                              Where h.StartsWith(wordwitoutsamohl)
                                              Select h

                            podst = dicpodslist.Count
                            ' dicpodst is tried first; any prefix match there ends the search with
                            ' podstmenadruh.
                            If podst > 0 Then

                                druh = podstmenadruh
                                finddruh = True
                                Exit For
                            ElseIf wordlower.EndsWith(samohláska) Then

                                Dim dicverblist = From h As String In dicrverb
                                                  Where h.StartsWith(wordwitoutsamohl)
                                                  Select h

                                slov = dicverblist.Count
                                ' podst is 0 on this path, so any dicrverb match is enough.
                                If slov > 0 And podst < slov Then

                                    druh = slovesodruh
                                    finddruh = True
                                    Exit For
                                ElseIf wordlower.EndsWith(samohláska) Then

                                    Dim dicridlist = From h As String In dicrid
                                                     Where h.StartsWith(wordwitoutsamohl)
                                                     Select h

                                    ' Reached only when both earlier counts are 0, so any dicrid
                                    ' match gives prídmenadruh.
                                    If dicridlist.Count > 0 And podst < dicridlist.Count And slov < dicridlist.Count Then

                                        druh = prídmenadruh
                                        finddruh = True
                                        Exit For
                                    End If
                                End If

                                If finddruh = True Then


                                    Dim flaguklad As New List(Of String)
                                    Dim sb As New Text.StringBuilder
                                    For Each dict In dicrestlist

                                        If dict.Contains("/") Then

                                            Dim flag As String = dict.Substring(dict.LastIndexOf("/"))

                                            For Each c In flag
                                                If Not flaguklad.Contains(c) Then
                                                    flaguklad.Add(c)
                                                    sb.Append(c)
                                                End If
                                            Next
                                        End If
                                    Next

                                    vzor = sb.ToString
                                End If

                            End If
                        End If
                    End If
                Next

            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Matches the word against near-identical dictionary entries: dicpodst headwords one letter
    ''' longer, headwords whose last letter is swapped for an entry of samohlásky, a predpony prefix
    ''' followed by a verb stem, for l = 3 a headword plus a koncovka ending, and finally dicrid
    ''' headwords of similar length.
    ''' </summary>
    Sub IDpartofspeechpodobnosť(wordlower As String, wordlength As Integer, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean)

        Try
            ' Words of three characters or fewer are skipped.
            If finddruh = False AndAlso wordlength > 3 Then
                ' Candidates start with the word minus its last letter and have a headword (text
                ' before "/") of wordlength - 1 to wordlength + 1 characters; the second query
                ' caps it at wordlength. Every dicpodst entry is tested, and one without "/" makes
                ' Remove(-1) throw, which the Catch turns into no result for the rest of the
                ' method.
                Dim dicpodstExist = From h As String In dicpodst
                                    Where (h.StartsWith(wordlower.Remove(wordlength - 1, 1)) And (wordlength - 1) <= h.Remove(h.IndexOf("/")).Length) AndAlso Not (h.Remove(h.IndexOf("/")).Length > wordlength + 1)
                                    Select h

                Dim dicpodstExist2 = From h As String In dicpodst
                                     Where (h.StartsWith(wordlower.Remove(wordlength - 1, 1)) And (wordlength - 1) <= h.Remove(h.IndexOf("/")).Length) AndAlso Not (h.Remove(h.IndexOf("/")).Length > wordlength)
                                     Select h

                Dim last As String = wordlower.Remove(0, wordlength - 1)

                If dicpodstExist.Count > 0 Then

                    For Each dict In dicpodstExist

                        Dim word As String = String.Empty
                        Dim flag As String = String.Empty

                        removebackslash(dict, word, flag)

                        ' The headword's last letter must not be in koncovka and the word must
                        ' equal the headword minus that letter. Word "abcd" with entry "abcde/F"
                        ' passes when "e" is not in koncovka, giving vzor "abcdeF". The loop does
                        ' not stop, so the last passing entry wins.
                        Dim testflag As Char = word.Remove(0, word.Length - 1)
                        If Not koncovka.Contains(testflag) AndAlso wordlower.Equals(word.Remove(word.Length - 1, 1)) Then

                            vzor = word & flag
                            druh = podstmenadruh
                            finddruh = True


                        End If
                    Next

                End If

                If Not finddruh AndAlso dicpodstExist2.Count > 0 Then


                    For Each dict In dicpodstExist2

                        Dim word As String = String.Empty
                        Dim flag As String = String.Empty

                        removebackslash(dict, word, flag)

                        Dim testflag As Char = word.Remove(0, word.Length - 1)
                        ' Tries the headword with its last letter replaced by each entry of
                        ' samohlásky, with and without diacritics; headword "abco" matches word
                        ' "abca" when "a" is in samohlásky.
                        If Not koncovka.Contains(testflag) Then

                            For Each podstmznak In samohlásky
                                If wordlower.Equals(word.Remove(word.Length - 1, 1) & podstmznak) Or wordlower.Equals(RemoveDiacritics(word.Remove(word.Length - 1, 1) & podstmznak)) Then
                                    vzor = word & flag
                                    druh = podstmenadruh
                                    finddruh = True
                                End If
                            Next

                        End If

                        ' Runs inside the candidate loop, yet after one hit druh contains slovesné
                        ' and the test fails, so it applies once. It prefixes druh and sets vzor
                        ' to the verb but leaves finddruh False, so later routines still try.
                        If Not finddruh AndAlso Not druh.Contains(slovesné) And wordlength > 4 Then
                            Dim predpona As String = String.Empty
                            For Each predp In predpony
                                If wordlower.StartsWith(predp) Then
                                    ' Diacritics are removed from the remainder and from each verb
                                    ' before comparing; verbs of two letters or fewer are ignored.
                                    predpona = RemoveDiacritics(wordlower.Remove(0, predp.Length))
                                    For Each sloveso In slovesa
                                        If sloveso.Length > 2 AndAlso predpona.StartsWith(RemoveDiacritics(sloveso)) Then
                                            druh = slovesné & druh
                                            vzor = sloveso
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next

                        End If

                    Next
                End If


                ' For l = 3 only: the word must equal a dicpodst headword plus one koncovka
                ' ending, and the flag becomes vzor. Every ending is tried against every entry.
                If l = 3 And Not finddruh Then

                    For Each kon In koncovka
                        For Each dict In dicpodst

                            Dim word As String = String.Empty
                            Dim flag As String = String.Empty

                            removebackslash(dict, word, flag)

                            If wordlower.Contains(word) AndAlso (word & kon).Equals(wordlower) Then
                                finddruh = True
                                druh = podstmenadruh
                                vzor = flag


                            End If
                        Next
                    Next

                End If


                ' This dicrid lookup runs even after a noun was found and, on any match,
                ' overwrites druh with prídmenadruh and vzor with the last entry's flag, leaving
                ' finddruh as it was.
                Dim dicridList = From i As String In dicrid
                                 Where (i.StartsWith(wordlower.Remove(wordlength - 1, 1)) And (wordlength - 1) <= i.Remove(i.IndexOf("/")).Length) AndAlso Not (i.Remove(i.IndexOf("/")).Length > wordlength)
                                 Select i

                If dicridList.Count > 0 Then
                    Dim sb As New Text.StringBuilder

                    For Each dict In dicridList

                        Dim word As String = String.Empty
                        Dim flag As String = String.Empty

                        removebackslash(dict, last, flag)
                        vzor = flag
                        druh = prídmenadruh
                        sb.Append(word & vbTab)

                    Next

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Tries each suffix in prípony that ends the word. If dicrrest has an entry starting with the
    ''' stem, the suffix's group sets the class and those entries' flags become vzor; failing a
    ''' group, the class with most entries containing the stem wins. The loop does not stop on a
    ''' hit, so a later matching suffix overwrites druh and vzor.
    ''' </summary>
    Sub IDpartofspeechrest(wordlower As String, wordlength As Integer, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean)

        Try
            If finddruh = False Then
                Dim podst As Integer = 0
                Dim slov As Integer = 0
                Dim pri As Integer = 0
                For Each prípona In prípony
                    If wordlower.EndsWith(prípona) Then

                        Dim wordwitoutpripona As String = wordlower.Remove(wordlength - prípona.Length)

                        Dim dicrestlist = From h As String In dicrrest
                                          Where h.StartsWith(wordwitoutpripona)
                                          Select h

                        If dicrestlist.Count > 0 Then

                            ' Group order counts: a suffix listed in several groups takes the
                            ' first of zaponypo, zaponyverb and zaponyprid, and zaponypríslovky
                            ' applies only for l = 3.
                            If zaponypo.Contains(prípona) Then
                                druh = podstmenadruh
                                finddruh = True
                            ElseIf zaponyverb.Contains(prípona) Then
                                druh = slovesodruh
                                finddruh = True
                            ElseIf zaponyprid.Contains(prípona) Then
                                druh = prídmenadruh
                                finddruh = True
                            ElseIf zaponypríslovky.Contains(prípona) And l = 3 Then
                                druh = príslovkydruh
                                finddruh = True
                            End If

                            If dicrestlist.Count > 0 Then

                                Dim flaguklad As New List(Of String)
                                Dim sb As New Text.StringBuilder
                                ' Collects distinct flag characters in first-seen order, including
                                ' "/" because Substring starts at it: entries "abc/XY" and
                                ' "abd/YZ" give vzor "/XYZ". Entries without "/" add nothing.
                                For Each dict In dicrestlist

                                    If dict.Contains("/") Then

                                        Dim flag As String = dict.Substring(dict.LastIndexOf("/"))

                                        For Each c In flag
                                            If Not flaguklad.Contains(c) Then
                                                flaguklad.Add(c)
                                                sb.Append(c)
                                            End If
                                        Next
                                    End If
                                Next

                                vzor = sb.ToString
                            End If

                            If Not finddruh Then

                                Dim dicpodstlist = From h As String In dicpodst
                                                   Where h.Contains(wordwitoutpripona)
                                                   Select h

                                Dim dicverblist = From h As String In dicrverb
                                                  Where h.Contains(wordwitoutpripona)
                                                  Select h

                                Dim dicridlist = From h As String In dicrid
                                                 Where h.Contains(wordwitoutpripona)
                                                 Select h

                                podst = dicpodstlist.Count
                                slov = dicverblist.Count
                                pri = dicridlist.Count

                                ' Needs a strict maximum; with counts 3, 3 and 1 no class is
                                ' chosen and the next suffix is tried.
                                If podst > slov And podst > pri Then
                                    druh = podstmenadruh
                                    finddruh = True
                                ElseIf slov > podst And slov > pri Then
                                    druh = slovesodruh
                                    finddruh = True
                                ElseIf pri > podst And pri > slov Then
                                    druh = prídmenadruh
                                    finddruh = True
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Relabels a found adjective as príslovkydruh when l is below 3 and the word ends with an
    ''' entry of zaponypríslovky, and removes any entry for wordi from slovnedruhyvovete.
    ''' </summary>
    Sub IDpartofspeechprídavnémenoakopríslovka(wordlower As String, wordlength As Integer, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, ByRef slovnedruhyvovete As Dictionary(Of Integer, String), wordi As Integer)

        If finddruh And druh.Contains(prídmenadruh) And l < 3 AndAlso Array.Exists(zaponypríslovky, Function(g) wordlower.EndsWith(g)) Then

            druh = príslovkydruh
            vzor = "z príd.mena."

            If slovnedruhyvovete.ContainsKey(wordi) Then
                slovnedruhyvovete.Remove(wordi)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Decomposes to Unicode form D, which splits a letter such as é into a base letter and a
    ''' combining mark, then drops every nonspacing mark, so "é" becomes "e". Characters without a
    ''' decomposition pass through unchanged.
    ''' </summary>
    Function RemoveDiacritics(ByVal s As String) As String

        s = s.Normalize(Text.NormalizationForm.FormD)
        Dim sb As New Text.StringBuilder
        For i As Integer = 0 To s.Length - 1

            If (CharUnicodeInfo.GetUnicodeCategory(s(i)) <> UnicodeCategory.NonSpacingMark) Then
                sb.Append(s(i))
            End If

        Next

        Return sb.ToString

    End Function
    ''' <summary>
    ''' Appends one tab-separated record of word, druh, tempi and timec to mylog.txt under path. The
    ''' first call only creates the empty file and writes no record; records are appended as they
    ''' are, with nothing between them.
    ''' </summary>
    Sub writepočtypodstaprídmien(word As String, druh As String, tempi As Integer, timec As String)

        Dim file As String = path & "/mylog.txt"
        If Not My.Computer.FileSystem.FileExists(file) Then
            My.Computer.FileSystem.WriteAllText(file, String.Empty, False)
        Else

            Dim textlogs As String = word & vbTab & druh & vbTab & tempi & vbTab & timec
            My.Computer.FileSystem.WriteAllText(file, textlogs, True)
        End If

    End Sub
    ''' <summary>
    ''' For a word that starts some dicpodst entry, and only when qr is non-empty, picks a class;
    ''' then dicrverb and dicrid prefix matches override it in that order, so an adjective match
    ''' beats a verb match, which beats the first choice. vzor ends up as the distinct flag
    ''' characters of all qr entries.
    ''' </summary>
    Sub IDpartofspeechprípony(wordlower As String, druhoneback As String, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, qr As List(Of String))

        Try

            If finddruh = False AndAlso qr.Count > 0 Then
                Dim predmenapodoblist = From h As String In dicpodst
                                        Where h.StartsWith(wordlower)
                                        Select h

                If predmenapodoblist.Count > 0 Then


                    If l = 3 Then


                        ' For l = 3, a preceding zamenodruh or predložkadruh word turns the guess
                        ' into slovesodruh, with vzor naming the reason.
                        If Not druhoneback.Equals(zamenodruh) And Not druhoneback.Equals(predložkadruh) Then
                            finddruh = True
                            druh = podstmenadruh
                        Else
                            druh = slovesodruh
                            finddruh = True
                            vzor = "Because" & zamenodruh & " or " & predložkadruh & "before."
                        End If
                    Else

                        finddruh = True
                        druh = podstmenadruh
                    End If
                End If


                'ak je zámeno, predložka alebo dopyt zozadu slovesný tvar systém obmedzení
                If finddruh Then

                    Dim verblist = From h As String In dicrverb
                                   Where h.StartsWith(wordlower)
                                   Select h

                    If verblist.Count > 0 Then

                        druh = slovesodruh
                        finddruh = True
                    End If
                End If

                'ak je zámeno, predložka alebo dopyt zozadu prídavný tvar systém obmedzení
                If finddruh Then

                    Dim pridlist = From h As String In dicrid
                                   Where h.StartsWith(wordlower)
                                   Select h

                    If pridlist.Count > 0 Then

                        druh = prídmenadruh
                        finddruh = True

                    End If
                End If


                ' vzor is set to each entry's flag in turn and replaced by the accumulated
                ' distinct characters after the loop. Substring includes the "/", so it appears
                ' once in vzor; an entry without "/" throws here, and the Catch keeps druh and
                ' vzor as they stand.
                If finddruh Then
                    Dim flaguklad As New List(Of String)
                    Dim sb As New Text.StringBuilder

                    For Each dict In qr

                        Dim word As String = String.Empty
                        Dim flag As String = String.Empty

                        removebackslash(dict, word, flag)
                        vzor = flag

                        Dim flags As String = dict.Substring(dict.LastIndexOf("/"))

                        For Each c In flags
                            If Not flaguklad.Contains(c) Then
                                flaguklad.Add(c)
                                sb.Append(c)
                            End If
                        Next
                    Next

                    vzor = sb.ToString
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Looks for a qr entry that equals the word plus one suffix from prípony and takes that suffix
    ''' group's class. Word "abc" and entry "abcek/XX" with "ek" in zaponypo give podstmenadruh and
    ''' vzor "X", the distinct flag characters.
    ''' </summary>
    Sub IDpartofspeechrestbezkoncovky(wordlower As String, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, qr As List(Of String))

        Try
            If finddruh = False AndAlso qr.Count > 0 Then

                For Each dict In qr

                    Dim wordnext As String = String.Empty
                    Dim flagnext As String = String.Empty

                    removebackslash(dict, wordnext, flagnext)

                    ' finddruh is checked per entry, so after a hit later entries are skipped, but
                    ' the remaining suffixes of the same entry are still tested and may overwrite
                    ' druh and vzor.
                    If Not finddruh Then

                        For Each prípona In prípony

                            If wordnext.EndsWith(prípona) AndAlso wordlower.Equals(wordnext.Remove(wordnext.Length - prípona.Length)) Then

                                If zaponypo.Contains(prípona) Then
                                    druh = podstmenadruh
                                    finddruh = True
                                ElseIf zaponyverb.Contains(prípona) Then
                                    druh = slovesodruh
                                    finddruh = True
                                ElseIf zaponyprid.Contains(prípona) Then
                                    druh = prídmenadruh
                                    finddruh = True
                                ElseIf zaponypríslovky.Contains(prípona) And l = 3 Then
                                    druh = príslovkydruh
                                    finddruh = True
                                End If

                                If Not wordnext = String.Empty Then


                                    Dim flaguklad As New List(Of String)
                                    Dim sb As New Text.StringBuilder

                                    For Each c In flagnext
                                        If Not flaguklad.Contains(c) Then
                                            flaguklad.Add(c)
                                            sb.Append(c)
                                        End If
                                    Next

                                    vzor = sb.ToString
                                End If
                            End If

                        Next
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Splits an entry of the form headword/flags. Only the first two pieces are read, so
    ''' "abc/XY/Z" gives word "abc" and flag "XY". Without "/", word is the whole entry and flag
    ''' keeps what the caller passed in.
    ''' </summary>
    Sub removebackslash(wordflag As String, ByRef word As String, ByRef flag As String)

        If wordflag.Contains("/") Then
            Dim wordflagArray As String() = Split(wordflag, "/")
            flag = wordflagArray(1)
            word = wordflagArray(0)
        Else
            word = wordflag
        End If

    End Sub
    ''' <summary>
    ''' For l = 3, classifies by the flags of qr1 entries that contain the word, intersecting each
    ''' with alterpodstmenaflag, alterprídmenaflag and alterverbflag. A single non-empty
    ''' intersection decides directly; when several are non-empty, the neighbours' classes and
    ''' whether the next word is in predpony break the tie. The first entry after which druh is
    ''' non-empty ends the method.
    ''' </summary>
    Sub IDpartofspeechrestflag(wordlower As String, wordonefordward As String, druhoneback As String, druhonefordware As String, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, qr1 As IEnumerable(Of String))
        'ak je zámeno, predložka alebo dopyt zozadu oba systémy obmedzení

        If l = 3 And qr1.Count > 0 Then

            'KLauzula: vyberie vč. nájdenej defekcie slova aby prebehla jeho analýza
            Dim restlistWithoutDefect = From h As String In qr1
                                        Where h.Contains(wordlower) And h.Contains("/")
                                        Select h

            If restlistWithoutDefect.Count > 0 Then


                ' The four context tests do not depend on the entry, so they are computed once
                ' before the loop.
                Dim compzamenoboo As Boolean = druhoneback = slovesodruh
                Dim compprekrocovacboo As Boolean = druhoneback = podstmenadruh
                Dim compzamenoboo2 As Boolean = druhonefordware = podstmenadruh
                Dim compprekrocovacboo3 As Boolean = predpony.Contains(wordonefordward)

                For Each str As String In restlistWithoutDefect
                    Dim word As String = String.Empty
                    Dim flag As String = String.Empty

                    removebackslash(str, word, flag)

                    Dim flagArray As Array = ToArray(flag)

                    ' Intersect returns distinct elements, so a repeated flag character counts
                    ' once; a class counts as present when its count is above 0.
                    Dim podstzv As Byte = alterpodstmenaflag.Intersect(flagArray, StringComparer.Ordinal).Count
                    Dim pridlzv As Byte = alterprídmenaflag.Intersect(flagArray, StringComparer.Ordinal).Count
                    Dim verbzv As Byte = alterverbflag.Intersect(flagArray, StringComparer.Ordinal).Count

                    If podstzv > 0 And pridlzv = 0 And verbzv = 0 Then
                        druh = podstmenadruh
                    ElseIf podstzv = 0 And pridlzv > 0 And verbzv = 0 Then
                        druh = prídmenadruh
                    ElseIf podstzv = 0 And pridlzv = 0 And verbzv > 0 Then
                        druh = slovesodruh
                    End If

                    ' All three present: podstmenadruh after a slovesodruh word, else slovesodruh
                    ' after a noun or before a predpony word, else prídmenadruh before a noun. The
                    ' pair cases below use the same tests limited to the two classes present.
                    If podstzv > 0 And pridlzv > 0 And verbzv > 0 Then
                        If compzamenoboo = True Then
                            druh = podstmenadruh
                        ElseIf compzamenoboo = False Then
                            If compprekrocovacboo = True Or compprekrocovacboo3 = True Then
                                druh = slovesodruh
                            ElseIf compzamenoboo2 = True Then
                                druh = prídmenadruh
                            End If
                        End If
                    ElseIf podstzv = 0 And pridlzv > 0 And verbzv > 0 Then
                        If compzamenoboo2 = True Then
                            druh = prídmenadruh
                        ElseIf compprekrocovacboo = True Or compprekrocovacboo3 = True Then
                            druh = slovesodruh
                        End If
                    ElseIf podstzv > 0 And pridlzv = 0 And verbzv > 0 Then
                        If compzamenoboo = True Then
                            druh = podstmenadruh
                        ElseIf compprekrocovacboo = True Or compprekrocovacboo3 = True Then
                            druh = slovesodruh
                        End If
                    ElseIf podstzv > 0 And pridlzv > 0 And verbzv = 0 Then
                        If compzamenoboo = True Then
                            druh = podstmenadruh
                        ElseIf compzamenoboo2 = True Then
                            druh = prídmenadruh
                        End If
                    End If

                    ' druh is tested, not the match itself, so a druh already set before the call
                    ' ends the loop after the first entry and still sets finddruh.
                    If Not druh = String.Empty Then
                        finddruh = True
                        Exit Sub
                    End If

                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Turns each character of flag into a one-character string, so "XY" gives {"X", "Y"}, returned
    ''' as Array for Intersect with the flag lists.
    ''' </summary>
    Function ToArray(flag As String) As Array

        Dim flagArrayList As New List(Of String)
        For Each ch As Char In flag
            flagArrayList.Add(ch)
        Next
        Return flagArrayList.ToArray()
    End Function
    ''' <summary>
    ''' Marks the current word, and separately the next word, as numerals: by IsNumeric, by
    ''' membership in číslovky, or as a numeral joined to a násobky entry. A full month name in any
    ''' culture of cultures also becomes číslovkadruh with vzor "date month", and a
    ''' number-month-number run marks the previous word as a date. The last two blocks run even when
    ''' druh was číslovkadruh on entry.
    ''' </summary>
    Sub číslovkyurčenie(word As String, wordlower As String, wordoneforwardlower As String, wordonefordward As String, wordoneback As String, wordi As Integer, druhoneback As String, ByRef druhoneforward As String, ByRef druh As String, ByRef vzor As String, ByRef vzoroneback As String, ByRef finddruh As Boolean, ByRef finddruhonef As Boolean, číslovky As List(Of String), ByRef slovnedruhyvovete As Dictionary(Of Integer, String))

        If Not druh = číslovkadruh Then

            Dim numberboo As Boolean = False
            Dim numberboo2 As Boolean = False

            If IsNumeric(wordlower) Then
                vzor = word
                druh = číslovkadruh
                numberboo = True
                finddruh = True
            End If

            If IsNumeric(wordoneforwardlower) Then
                druhoneforward = číslovkadruh
                numberboo2 = True
                finddruhonef = True
            End If

            ' ElseIf: the next word is looked up in číslovky only when the current word is not in
            ' it.
            If číslovky.Contains(wordlower) Then
                vzor = word
                druh = číslovkadruh
                numberboo = True
                finddruh = True
            ElseIf číslovky.Contains(wordoneforwardlower) Then
                druhoneforward = číslovkadruh
                numberboo2 = True
                finddruhonef = True
            End If

            ' Or, not And: the compound search runs while either word is unresolved, with each
            ' word guarded separately inside.
            If numberboo = False Or numberboo2 = False Then

                Dim dic_cislo_zlozene = From h As String In číslovky
                                        Where wordlower.Contains(h)
                                        Select h

                If dic_cislo_zlozene.Count > 0 Then

                    For Each s In číslovky

                        If Not numberboo Then
                            ' Exact compound: a numeral directly followed by a násobky entry, so s
                            ' "abc" and s2 "def" match "abcdef"; druh gets násobok appended.
                            For Each s2 In násobky
                                Dim súčetslov As String = s & s2


                                If wordlower = súčetslov Then

                                    vzor = súčetslov
                                    druh = číslovkadruh & násobok
                                    numberboo = True
                                    finddruh = True
                                End If
                            Next
                        End If

                        If Not numberboo Then
                            For Each s2 In násobky


                                ' And binds tighter than Or, so this is (starts and ends with s)
                                ' or (starts with s and ends with s2) or (starts with s2 and ends
                                ' with s). A match keeps s as vzor, which need not be the whole
                                ' word.
                                If wordlower.StartsWith(s) And wordlower.EndsWith(s) Or wordlower.StartsWith(s) And wordlower.EndsWith(s2) Or wordlower.StartsWith(s2) And wordlower.EndsWith(s) Then

                                    vzor = s
                                    druh = číslovkadruh & násobok
                                    numberboo = True
                                    finddruh = True


                                End If
                            Next
                        End If

                    Next
                End If

                If Not finddruhonef Then

                    Dim dic_cislo_zlozene2 = From h As String In číslovky
                                             Where wordoneforwardlower.Contains(h)
                                             Select h

                    If dic_cislo_zlozene2.Count > 0 Then

                        For Each s In číslovky

                            If Not numberboo2 Then
                                For Each s2 In násobky
                                    Dim súčetslov As String = s & s2


                                    If wordoneforwardlower = súčetslov Then

                                        druhoneforward = číslovkadruh & násobok
                                        numberboo2 = True
                                        finddruhonef = True


                                    End If
                                Next
                            End If

                            If Not numberboo2 Then
                                For Each s2 In násobky

                                    If wordoneforwardlower.StartsWith(s) And wordoneforwardlower.EndsWith(s) Or wordoneforwardlower.StartsWith(s) And wordoneforwardlower.EndsWith(s2) Or wordoneforwardlower.StartsWith(s2) And wordoneforwardlower.EndsWith(s) Then

                                        druhoneforward = číslovkadruh & násobok
                                        numberboo2 = True
                                        finddruhonef = True


                                    End If
                                Next
                            End If
                        Next
                    End If

                End If

            End If
            Dim monthnumber2 As String = String.Empty

            ' Runs when druh is podstmenadruh or no numeral was found for this word. TryParseExact
            ' with "MMMM" accepts only a full month name; the first culture that accepts it
            ' supplies the month number, kept as text in monthnumber2.
            If druh = podstmenadruh Or Not numberboo Then

                Dim monthTime As New DateTime
                Dim dateTimeConversion As Integer
                For Each culture As System.Globalization.CultureInfo In cultures
                    If DateTime.TryParseExact(wordlower, "MMMM", culture, DateTimeStyles.None, monthTime) Then
                        dateTimeConversion = DateTime.ParseExact(wordlower, "MMMM", culture).Month

                        If IsNumeric(dateTimeConversion) Then
                            druh = číslovkadruh
                            vzor = "date month"
                            monthnumber2 = dateTimeConversion
                        End If

                        Exit For

                    End If
                Next

            End If

            ' Needs this word and the previous one as numerals, vzor mentioning date, the next
            ' word numeric once dots, slashes and hyphens are removed, IsDate accepting
            ' previous/month/next, and the previous word not yet marked. The previous entry is
            ' then rewritten with an empty field 2 and "date" as field 3, the layout form3table
            ' reads.
            If druh.Contains(číslovkadruh) And druhoneback.Contains(číslovkadruh) And vzor.Contains("date") _
                    AndAlso IsNumeric(wordonefordward.Replace(".", "").Replace("/", "").Replace("-", "")) AndAlso IsDate(wordoneback & "/" & monthnumber2 & "/" & wordonefordward) _
                    AndAlso vzoroneback.Contains("date") = False Then

                vzoroneback = "date"
                slovnedruhyvovete(wordi - 1) = wordoneback & vbTab & druhoneback & vbTab & vbTab & "date"
            End If

        End If


        ' A numeral after a date word is labeled "date year" when the previous vzor mentions
        ' month, otherwise "date".
        If vzoroneback.Contains("date") AndAlso druh.Contains(číslovkadruh) Then
            If vzoroneback.Contains("month") Then
                vzor = "date year"
            Else
                vzor = "date"
            End If

        End If

        ' A word containing a dot that is not part of a date gets vzor "R#", whatever druh is.
        If word.Contains(".") And Not vzor.Contains("date") Then
            vzor = "R#"
        End If


    End Sub
    ''' <summary>
    ''' verbi can hold an index more than once, so removal repeats until none is left; Remove on a
    ''' missing dictionary key does nothing.
    ''' </summary>
    Sub removeverbi(ByRef slovnedruhyvovete As Dictionary(Of Integer, String), wordi As Integer, verbi As List(Of Integer))
        slovnedruhyvovete.Remove(wordi)
        While (verbi.Contains(wordi))
            verbi.Remove(wordi)
        End While
    End Sub
    ''' <summary>
    ''' Settles verb, noun and adjective readings for the current and next word. It applies l = 3
    ''' rules from the previous word, treats indexes in verbi as verbs (auxiliary or modal when in
    ''' findpomocverbs), scans dicpodst for exact and prefixed matches, tests a final s against a
    ''' preceding she, he or it, checks predpony plus verb stems, and falls back on vzorifnouni and
    ''' -ing/-ed rules. It also sets the next word's class and the ByRef flags finddruhonef,
    ''' finddruhonefpodmienene and pomverbfindodsebaboo, which carry over to later calls.
    ''' </summary>
    Sub slovesodourčenie(words As String(), wordcount As Integer, wordlower As String, wordoneforwardlower As String, wordoneback As String, druhoneback As String, ByRef druhoneforward As String, vzoroneback As String, l As Integer, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, ByRef finddruhpodmiene As Boolean, ByRef finddruhonef As Boolean, ByRef finddruhonefpodmienene As Boolean, ByRef pomverbfindodsebaboo As Boolean, ByRef verbindex As Dictionary(Of Integer, Integer), ByRef slovnedruhyvovete As Dictionary(Of Integer, String), verbi As List(Of Integer), findpomocverbs As IEnumerable(Of String), findverb As List(Of String), alenvety As Integer, r2tl As Integer, wordi As Integer, wordlength As Integer, vzorifnouni As Dictionary(Of Integer, String), podstmaknenahdeiny As String, spojkai As List(Of Integer))

        If (finddruh = False Or verbi.Contains(wordi)) AndAlso (wordlower <> String.Empty) Then
            'slovesá systém obmedzení
            If l = 3 Then

                ' After a zamenodruh word whose vzor contains "4", the word becomes prídmenadruh
                ' before a noun and podstmenadruh otherwise, and leaves both slovnedruhyvovete and
                ' verbi.
                If druhoneback.Contains(zamenodruh) And vzoroneback.Contains("4") Then

                    If druhoneforward = podstmenadruh Then
                        druh = prídmenadruh
                        finddruh = True
                        vzor = "there is " & druhoneforward & prídmenadruh
                    Else
                        druh = podstmenadruh
                        vzor = "there is " & druhoneback & " determiner before."
                        finddruh = True
                    End If
                    removeverbi(slovnedruhyvovete, wordi, verbi)

                ElseIf druhoneback = podstmenadruh Then
                    druh = slovesodruh
                    finddruh = True
                    vzor = "there is " & druhoneback & podstmenadruh
                ElseIf druhoneback.Contains(slovesodruh) Then
                    ' After a verb, a word that is in slovesa and dicverbsalsonouns, with no verbs
                    ' entry starting with it (a final s dropped), becomes a noun. On this path the
                    ' word is removed from slovnedruhyvovete and verbi in every case.
                    Dim hledaniSlovesa As String = wordlower

                    If wordlower.EndsWith("s") Then
                        hledaniSlovesa = wordlower.Remove(wordlength - 1)
                    End If

                    Dim zlovesadictionaryquerry = From h As String In verbs
                                                  Where h.StartsWith(hledaniSlovesa)
                                                  Select h

                    If (slovesa.Contains(wordlower) And zlovesadictionaryquerry.Count = 0 And dicverbsalsonouns.Contains(wordlower)) Then
                        druh = podstmenadruh
                        vzor = " "
                        finddruh = True


                    End If

                    slovnedruhyvovete.Remove(wordi)

                    While (verbi.Contains(wordi))
                        verbi.Remove(wordi)
                    End While

                End If


            End If

            If verbi.Contains(wordi) Then
                druh = slovesodruh
                finddruh = True
                ' Auxiliary and modal words get druh slovesodruh, "/" and their type. For l = 3,
                ' finddruhpodmiene is set unless predložkapred contains the next word or equals
                ' the previous one; for other l verbindex gets r2tl under alenvety, and
                ' Dictionary.Add throws if alenvety is already a key.
                If findpomocverbs.Contains(wordlower) Then
                    Dim typPomocModal As String = String.Empty
                    If modálneverbs.Contains(wordlower) Then
                        typPomocModal = modálnedruh
                    ElseIf pomocnéverbs.Contains(wordlower) Then
                        typPomocModal = pomocnédruh
                    End If

                    druh = slovesodruh & "/" & typPomocModal

                    If l = 3 Then
                        If Not predložkapred.Contains(wordoneforwardlower) And Not (predložkapred.Equals(wordoneback)) Then
                            finddruhpodmiene = True
                        End If
                    Else
                        verbindex.Add(alenvety, r2tl)
                    End If
                End If
            End If

            ' Only the first four lines of verbs are read. Each is tab-separated; when the word
            ' equals field y, vzor becomes the y-th value of kodverbs, so a match in the third
            ' field takes the third value.
            For i As Integer = 0 To UBound(verbs)
                If i < 4 Then
                    Dim verbforms As String() = Split(verbs(i), vbTab)
                    If verbforms.Contains(wordlower) Then
                        For y As Integer = 0 To UBound(verbforms)
                            If verbforms(y) = wordlower Then
                                vzor = kodverbs.Values(y)
                            End If
                        Next
                    End If
                End If
            Next
        End If

        ' The next word counts as a verb when findverb or findpomocverbs holds it: final
        ' (finddruhonef) for l below 3, provisional (finddruhonefpodmienene) for l = 3.
        ' druhoneforward gets "/" plus modal or auxiliary type, empty for a plain verb.
        If Not finddruhonef AndAlso (findverb.Contains(wordoneforwardlower) Or findpomocverbs.Contains(wordoneforwardlower)) And wordoneforwardlower <> String.Empty Then
            Dim typehelpverb As String = String.Empty
            If modálneverbs.Contains(wordoneforwardlower) Then
                typehelpverb = modálnedruh
            ElseIf pomocnéverbs.Contains(wordoneforwardlower) Then
                typehelpverb = pomocnédruh
            End If
            If l < 3 Then
                finddruhonef = True
            ElseIf l = 3 Then
                finddruhonefpodmienene = True
            End If

            druhoneforward = slovesodruh & "/" & typehelpverb

        End If

        ' Repeats the auxiliary case so finddruhonef becomes True for any l when the next word is
        ' in findpomocverbs, even where the block above left it provisional.
        If findpomocverbs.Count > 0 Then
            If findpomocverbs.Contains(wordoneforwardlower) And wordoneforwardlower <> String.Empty Then
                Dim typehelpverbFordward As String = String.Empty
                If modálneverbs.Contains(wordoneforwardlower) Then
                    typehelpverbFordward = modálnedruh
                ElseIf pomocnéverbs.Contains(wordoneforwardlower) Then
                    typehelpverbFordward = pomocnédruh
                End If
                druhoneforward = slovesodruh & "/" & typehelpverbFordward
                finddruhonef = True
            End If

        End If

        ' Carried across calls: set when the next word is modal or auxiliary, cleared when a later
        ' next word is a plain slovesodruh.
        If pomverbfindodsebaboo = False And (druhoneforward.Contains(modálnedruh) Or druhoneforward.Contains(pomocnédruh)) Then
            'ak je pomocné, no alebo modálne sloveso
            pomverbfindodsebaboo = True
        ElseIf pomverbfindodsebaboo AndAlso druhoneforward = slovesodruh Then
            pomverbfindodsebaboo = False

        End If

        ' The dicpodst scan is skipped for words already labeled with any of these classes;
        ' otherwise every entry is tested, for the current word and for the next.
        If Not druh.Contains(zamenodruh) And Not druh.Contains(pomocnédruh) And Not druh.Contains(modálnedruh) And Not druh.Contains(spojkydruh) And Not druh.Contains(časticadruh) And Not druh.Contains(číslovkadruh) Then

            For Each dict2 In dicpodst
                Dim parts() As String = Split(dict2, "/")


                Dim w As String = parts(0)

                'ak je zámeno, predložka alebo dopyt zozadu podstatné meno systém obmedzení
                If finddruh = False Or finddruhpodmiene = True Or vzorifnouni.ContainsKey(wordi) Then

                    Dim zamenoboo As Boolean = False
                    ' For l = 3 a match is the headword or "un" plus the headword, and after a
                    ' non-zamenodruh word a headword plus a zaponyprid suffix makes an adjective;
                    ' for other l the prefix tried is "ne".
                    If l = 3 Then
                        If Not druhoneback.Equals(zamenodruh) Then

                            zamenoboo = wordlower = w.ToLower() Or wordlower = "un" & w.ToLower()

                            For Each white As String In zaponyprid
                                Dim whitepripona As String = w.ToLower() & white
                                If wordlower.Equals(whitepripona) Then
                                    druh = prídmenadruh
                                    finddruh = True
                                    Exit For

                                End If
                            Next

                        End If

                    Else

                        zamenoboo = wordlower = w.ToLower() Or wordlower = "ne" & w.ToLower()

                    End If

                    ' A match ending with a zaponyverb suffix is not taken as a noun. For a
                    ' provisional word (finddruhpodmiene) a match records verbindex instead, again
                    ' via Add; otherwise an unresolved word becomes podstmenadruh with parts(1) as
                    ' vzor, which needs a "/" in the entry.
                    If zamenoboo = True Then
                        Dim zamenonotBoo As Boolean = False
                        For Each black As String In zaponyverb
                            If wordlower.EndsWith(black) Then
                                zamenonotBoo = True
                                Exit For

                            End If
                        Next

                        If Not zamenonotBoo = True AndAlso finddruhpodmiene = True Then
                            verbindex.Add(alenvety, r2tl)


                        ElseIf Not zamenonotBoo = True AndAlso finddruh = False Then
                            vzor = parts(1)
                            druh = podstmenadruh
                            finddruh = True

                        End If

                    ElseIf wordlower = w.ToLower() Or wordlower = "ne" & w.ToLower() Then
                        Dim zamenonotBoo As Boolean = False
                        For Each black As String In zaponyverb
                            If wordlower.EndsWith(black) Then
                                zamenonotBoo = True
                                Exit For

                            End If

                        Next
                        If Not zamenonotBoo = True Then
                            podstmaknenahdeiny = True


                        End If
                    End If
                End If

                'preverovacia metodika pre slovesá, podstatné, prídavné a zámeno

                If Not finddruhonef AndAlso wordoneforwardlower = w.ToLower() Then

                    ' Next word: an exact headword match not ending in a zaponyverb suffix makes
                    ' it podstmenadruh, unless it was already resolved.
                    Dim zamenonotBoo As Boolean = False
                    For Each black As String In zaponyverb
                        If wordoneforwardlower.EndsWith(black) Then
                            zamenonotBoo = True
                            Exit For

                        End If
                    Next

                    If Not zamenonotBoo = True Then
                        druhoneforward = podstmenadruh
                        finddruhonef = True


                    End If
                End If

            Next

            ' A final s on an l = 3 word: if it was taken as a noun but its stem is a headword in
            ' slovesa, or it has no class yet, the last she, he or it anywhere in words is sought,
            ' case-insensitively. If found and no later zamenodruh entry is in zamena(0) to
            ' zamena(3), the word becomes a verb added to verbi; otherwise druh becomes slovesné &
            ' podstmenadruh.
            If l = 3 And wordlower.EndsWith("s") Then
                Dim podstmenaexist As Boolean = False
                If druh = podstmenadruh Then
                    Dim slovesoremove As String = wordlower.Remove(wordlength - 1)

                    Dim sloveslist = From h As String In slovesa
                                     Where h.StartsWith(slovesoremove)
                                     Select h

                    For Each slov In sloveslist
                        Dim word As String = String.Empty
                        Dim flag As String = String.Empty

                        removebackslash(slov, word, flag)

                        If word.Equals(slovesoremove) Then
                            podstmenaexist = True

                        End If
                    Next
                End If
                If podstmenaexist = True Or druh = String.Empty Then


                    Dim zamenoindex As Integer = -1 ' iba samostatnej deklarácii premenej sa prideli defaultna hodnota; iná by vyšlang index 0
                    Dim jehofem As Boolean = False
                    Dim jejafem As Boolean = False
                    Dim itemArray As String() = {"she", "he", "it"}

                    zamenoindex = Array.FindLastIndex(Of String)(words, Function(d) itemArray.Contains(d, StringComparer.OrdinalIgnoreCase))


                    If zamenoindex >= 0 Then

                        ' The bound is Count - 1 while keys are word indexes; ContainsKey skips
                        ' indexes with no entry.
                        For j As Integer = zamenoindex + 1 To slovnedruhyvovete.Count - 1
                            If slovnedruhyvovete.ContainsKey(j) AndAlso slovnedruhyvovete(j).Contains(zamenodruh) Then

                                If zamena(0).Contains(words(j)) Then
                                    jehofem = True
                                ElseIf zamena(1).Contains(words(j)) Or zamena(2).Contains(words(j)) Or zamena(3).Contains(words(j)) Then
                                    jejafem = True

                                End If


                            End If

                        Next

                        If Not jehofem And Not jejafem Then
                            finddruh = True
                            druh = slovesodruh
                            verbi.Add(wordi)


                            vzor = "3. person before"
                        Else
                            druh = slovesné & podstmenadruh
                        End If
                    End If

                End If
            End If

            'preverovacia metodika pre slovesá, podstatné, prídavné, adverbium a zámeno
            If (finddruh = False Or finddruhpodmiene = True Or vzorifnouni.ContainsKey(wordi)) AndAlso (Not druh.Contains(slovesné) And wordlength > 4) Then

                ' For words over four characters that start with a predpony prefix followed by a
                ' slovesa entry longer than two letters: for l = 1, an ending nie or tie joins
                ' remainder, slovesné, podstmenadruh and the verb into druh; for l = 2, an ending
                ' ní or tí gives slovesné & podstmenadruh. Another ending stops the verb scan for
                ' that prefix, and finddruh is not set.
                Dim predpona As String = String.Empty
                For Each predp In predpony
                    If wordlower.StartsWith(predp) Then
                        predpona = wordlower.Remove(0, predp.Length)
                        For Each slov In slovesa
                            If slov.Length > 2 AndAlso predpona.StartsWith(slov) Then
                                If l = 1 Then
                                    If wordlower.EndsWith("nie") Or wordlower.EndsWith("tie") Then

                                        druh = predpona & slovesné & podstmenadruh & slov
                                    Else
                                        Exit For
                                    End If
                                ElseIf l = 2 Then
                                    If wordlower.EndsWith("ní") Or wordlower.EndsWith("tí") Then
                                        druh = slovesné & podstmenadruh

                                    Else
                                        Exit For
                                    End If

                                End If
                                Exit For
                            End If

                        Next
                    End If
                Next
            End If

            'zisti ako, keffto prišli do sety podstat. mena aj pred a za bez klauzuli systémov obmedzení a slovíčka či slovečka sčiarkami
            If druh = String.Empty And vzorifnouni.ContainsKey(wordi) Then

                ' For words without class listed in vzorifnouni, with l = 3: a previous vzor
                ' containing "3", a previous word in zamena(4), a following slovesodruh word or a
                ' predložkadruh neighbour make podstmenadruh; anything else makes slovesodruh and
                ' removes the word from vzorifnouni. For other l the stored vzor is used with
                ' podstmenadruh.
                If l = 3 Then
                    If vzoroneback.Contains("3") Or zamena(4).Contains(wordoneback) Then
                        druh = podstmenadruh
                        vzor = "there are " & zamenodruh & "  before."
                    ElseIf druhoneforward = slovesodruh And zamena(4).Contains(wordoneback) Then
                        druh = podstmenadruh
                        vzor = "there are " & zamenodruh & " before and " & slovesodruh & "after"
                    ElseIf druhoneforward = slovesodruh Then
                        druh = podstmenadruh
                        vzor = "there are " & slovesodruh & "after"
                    ElseIf druhoneforward = predložkadruh Or druhoneback = predložkadruh Then
                        druh = podstmenadruh
                        vzor = "there are " & predložkadruh & "after"
                    Else

                        druh = slovesodruh
                        vzorifnouni.Remove(wordi)
                    End If
                Else
                    vzor = vzorifnouni(wordi)
                    druh = podstmenadruh
                End If

                If Not druh = String.Empty Then
                    finddruh = True

                End If
            ElseIf l = 3 Then
                ' The word two back and its entry are read only when wordi is at least 2;
                ' slovnedruhyvovete must then hold key wordi - 2 or the lookup throws.
                Dim wordbackIng As String = String.Empty
                Dim wordonebackIng As String = String.Empty
                If wordi - 2 >= 0 Then

                    wordbackIng = words(wordi - 2).ToLower
                    wordonebackIng = slovnedruhyvovete(wordi - 2)

                End If

                If wordlower.EndsWith("ing") Or wordlower.EndsWith("ed") Then

                    ' And binds tighter than Or, so the conjunction check applies only to the
                    ' entry two back. After an auxiliary, "is" one or two words back, or "am" one
                    ' or two back with "by" next, makes the -ing or -ed word prídmenadruh.
                    If druhoneback.Contains(pomocnédruh) Or vzoroneback.Contains(pomocnédruh) Or wordonebackIng.Contains(pomocnédruh) And Not spojkai.Contains(wordi - 1) Then

                        If wordoneback = "is" Or wordbackIng = "is" Or (wordoneback = "am" Or wordbackIng = "am") And wordoneforwardlower = "by" Then
                            druh = prídmenadruh
                            vzor = "is or am and by "
                            Exit Sub
                        End If

                    Else

                        ' Without an auxiliary, a zamena(4) word before gives podstmenadruh; a
                        ' word in dic_ed_ing_adjectives before an adjective or noun, or at the
                        ' sentence end, gives prídmenadruh. These branches return without setting
                        ' finddruh.
                        If zamena(4).Contains(wordoneback) Then
                            druh = podstmenadruh
                            vzor = "determiner before "
                            Exit Sub
                        ElseIf dic_ed_ing_adjectives.Contains(wordlower) AndAlso (druhoneforward <> zamenodruh And (druhoneforward = prídmenadruh Or druhoneforward = podstmenadruh) Or wordi = wordcount) Then
                            druh = prídmenadruh
                            If wordi = wordcount Then
                                vzor = "end of sentence"
                                Exit Sub
                            ElseIf druhoneforward = prídmenadruh Then
                                vzor = prídmenadruh & "after"
                                Exit Sub
                            ElseIf druhoneforward = podstmenadruh Then
                                vzor = podstmenadruh & "after"
                                Exit Sub
                            End If

                        End If

                    End If

                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Matches the word against dicrid headwords: exact, or followed by 's or ’s, for any l, and
    ''' for l below 3 also naj or nej plus a headword when the word ends in í. The first match fixes
    ''' druh and vzor; later entries are still read but cannot change them.
    ''' </summary>
    Sub určenieprídavnýchmien(wordlower As String, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, l As Integer)

        For Each dict2 In dicrid
            Dim word As String = String.Empty
            Dim flag As String = String.Empty

            removebackslash(dict2, word, flag)

            If l < 3 AndAlso wordlower.EndsWith("í") AndAlso Not finddruh AndAlso (wordlower = "naj" & word Or wordlower = "nej" & word) Then

                vzor = flag
                druh = prídmenadruh
                finddruh = True

            End If

            If Not finddruh AndAlso (wordlower = word Or wordlower.Equals(word & "’s") Or wordlower.Equals(word & "'s")) Then


                vzor = flag
                druh = prídmenadruh
                finddruh = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Decides whether position a belongs to a date, reading rtext from two characters before a. A
    ''' recognized date moves endpositiondate past it, and any a at or before endpositiondate
    ''' returns True at once, so dots inside an already found date are not parsed again. Text not
    ''' preceded by digits gives False.
    ''' </summary>
    Function isdatumniekoniecvety(a As Integer, rtext As String, ByRef endpositiondate As Integer) As Boolean
        Dim isvalid As Boolean = False

        If a > endpositiondate Then

            Dim d As String = String.Empty
            ' The two characters before a must be digits (one when a is 1); with a at the dot
            ' after a two-digit day, leng starts at that day.
            Dim datelen As Integer = 2
            If (a - 2) < 0 Then
                datelen = 1
            End If

            Dim leng As String = rtext.Substring(a - datelen)

            If IsNumeric(leng.Remove(datelen)) And a > endpositiondate Then


                ' Dots split day, month and year: three or more pieces give d1, d2 and d3, two
                ' pieces only day and month. A month written as a name, with the year after or
                ' before it across a space, is turned into its number by isdatummonthname and
                ' joined as d1/d2/d3.
                Dim date3 = Split(leng, ".")

                Dim d1 As String
                Dim d2 As String
                Dim d3 As String

                If date3.Length > 2 Then
                    d1 = Trim(date3(0))
                    d2 = Trim(date3(1))
                    d3 = Trim(date3(2))

                    If d2.Contains(Space(1)) Then
                        Dim dsplit As String() = Split(d2, Space(1))
                        If IsNumeric(dsplit(1)) And Not IsNumeric(dsplit(0)) Then

                            d2 = dsplit(0)

                            d3 = dsplit(1)
                            isdatummonthname(d2)
                            d = d1 & "/" & d2 & "/" & d3
                        ElseIf IsNumeric(dsplit(0)) And Not IsNumeric(dsplit(1)) Then
                            d2 = dsplit(1)

                            d3 = dsplit(0)
                            isdatummonthname(d2)
                            d = d1 & "/" & d2 & "/" & d3

                        Else
                            Dim startnonnumericIndex As Integer = d2.IndexOfAny({"."c, " "c})
                            If d2.Length > 4 Then
                                d2 = d2.Remove(startnonnumericIndex)
                            End If
                            Try
                                If Not IsNumeric(d2) Then
                                    isdatummonthname(d2)
                                End If
                                d = d1 & "." & d2
                                d = New DateTime(d2, d1)
                            Catch ex As Exception

                            End Try
                        End If
                    Else
                        ' Keeps the leading digits of the third piece, so a year followed by more
                        ' text keeps only the year; New DateTime(year, month, day) checks the
                        ' values, and its text becomes d.
                        Dim sb As New System.Text.StringBuilder
                        For Each ch As String In d3
                            If Not IsNumeric(ch) Then
                                Exit For
                            End If
                            sb.Append(ch)
                        Next
                        d3 = sb.ToString

                        If IsNumeric(d2) And IsNumeric(d3) Then

                            If d3.Length > 4 Then
                                Dim startnonnumericIndex As Integer = d3.IndexOfAny({"."c, " "c})
                                d3 = d3.Remove(startnonnumericIndex)

                            End If
                            d = New DateTime(d3, d2, d1)
                        End If
                    End If
                ElseIf date3.Length = 2 Then
                    d1 = Trim(date3(0))
                    d2 = Trim(date3(1))

                    If d2.Contains(Space(1)) Then
                        Dim dsplit As String() = Split(d2, Space(1))
                        If IsNumeric(dsplit(1)) And Not IsNumeric(dsplit(0)) Then
                            d2 = dsplit(0)
                            d3 = dsplit(1)
                            isdatummonthname(d2)
                            d = d1 & "/" & d2 & "/" & d3

                        Else
                            If d2.Length > 4 And IsNumeric(d2) Then
                                Dim startnonnumericIndex As Integer = d2.IndexOfAny({"."c, " "c})
                                d2 = d2.Remove(startnonnumericIndex)
                            End If

                            d = d1 & "." & d2
                            d = New DateTime(d2, d1)
                        End If
                    End If
                End If
            End If

            ' IsDate on the empty string is False, so text that was not parsed returns False. On
            ' success the end position adds the length of d's text, the formatted date, not the
            ' length of the source text.
            isvalid = IsDate(d)

            If isvalid Then
                endpositiondate = a + d.ToString().Length
            End If
        Else
            isvalid = True
        End If

        Return isvalid

    End Function
    ''' <summary>
    ''' Replaces a full month name by its number as text, using the first culture in cultures that
    ''' parses it with "MMMM"; other text is left as it is.
    ''' </summary>
    Sub isdatummonthname(ByRef d2 As String)

        Dim monthTime As New DateTime
        Dim dateTimeConversion As Integer
        For Each culture As System.Globalization.CultureInfo In cultures
            If DateTime.TryParseExact(d2, "MMMM", culture, DateTimeStyles.None, monthTime) Then
                dateTimeConversion = DateTime.ParseExact(d2, "MMMM", culture).Month

                If IsNumeric(dateTimeConversion) Then
                    d2 = dateTimeConversion

                    Exit For
                End If

            End If
        Next


    End Sub
    ''' <summary>
    ''' A neighbour whose class contains podstmenadruh on either side makes the word an adjective.
    ''' </summary>
    Sub adjnounbefore(druhoneback As String, druhoneforward As String, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean)
        If druhoneback.Contains(podstmenadruh) Or druhoneforward.Contains(podstmenadruh) Then
            druh = prídmenadruh
            vzor = "noun before"
            finddruh = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the index of the conjunction closing the clause that holds wordi, or wordcount + 1
    ''' when none lies ahead, skipping a run of conjunction indexes right after the word. With
    ''' spojkai {2, 5, 6} and wordi 3, the last non-conjunction index up to 6 is 4, so 5 comes back;
    ''' with spojkai {4, 5} and wordi 3, only 3 itself qualifies, so wordcount + 1 comes back.
    ''' </summary>
    Function nextspojkafunc(spojkai As List(Of Integer), wordi As Integer, wordcount As Integer) As Integer

        Dim nextspojka As Integer = wordcount + 1
        If spojkai.Count > 0 AndAlso spojkai.Max > wordi Then

            Dim finishby As Integer = wordi
            For cls As Integer = wordi To spojkai.Max
                If Not spojkai.Contains(cls) Then
                    finishby = cls

                End If
            Next
            If finishby <> wordi Then
                ' finishby is below spojkai.Max, which is in the list, so First always finds an
                ' element; it takes the first in list order, which is the nearest only when
                ' spojkai is ascending.
                nextspojka = spojkai.First(Function(ff) ff > finishby)
            End If

        End If

        Return nextspojka
    End Function
    ''' <summary>
    ''' verbafter is True when a verb lies after wordi and before the clause's next conjunction;
    ''' verbbefore when one lies between lastspojkai and wordi. Verbs at or before lastspojkai count
    ''' for neither.
    ''' </summary>
    Sub verb_before_and_after_special(ByRef verbafter As Boolean, ByRef verbbefore As Boolean, verbi As List(Of Integer), spojkai As List(Of Integer), lastspojkai As Integer, wordi As Integer, wordcount As Integer)

        Dim nextspojka As Integer = nextspojkafunc(spojkai, wordi, wordcount)

        verbafter = verbi.Exists(Function(xx) xx > lastspojkai And xx > wordi And xx < nextspojka)
        verbbefore = verbi.Exists(Function(xx) xx > lastspojkai And xx < wordi)

    End Sub
    ''' <summary>
    ''' Resolves words that dicmclasslist lists under several classes, choosing by the class names
    ''' at positions 2 and 3 of that list and by neighbouring classes, verbi and clause bounds.
    ''' Branches are tested in order, so the first that fits decides even if it sets nothing. Any
    ''' non-empty druh at the end, including one set before the call, sets finddruh.
    ''' </summary>
    Sub IDmoreclass(wordlower As String, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, l As Integer, wordoneforwardlower As String, wordtwofordward As String, wordoneback As String, druhoneback As String, ByRef druhoneforward As String, vzoroneback As String, ByRef finddruhonef As Boolean, ByRef verbindex As Dictionary(Of Integer, Integer), ByRef slovnedruhyvovete As Dictionary(Of Integer, String), verbi As List(Of Integer), findpomocverbs As IEnumerable(Of String), findverb As List(Of String), alenvety As Integer, r2tl As Integer, wordi As Integer, wordlength As Integer, wordcount As Integer, spojkai As List(Of Integer), lastspojkai As Integer)

        If dicmclasslist.ContainsKey(wordlower) Then

            Dim wordclassx As New List(Of String)

            If Not wordlower = String.Empty Then

                ' Positions 0 and 1 are read but the branches test only positions 2 and 3 and,
                ' further down, whether a name appears anywhere in the list.
                wordclassx.AddRange(dicmclasslist(wordlower))

                Dim wordclass0 As String = String.Empty
                Dim wordclass1 As String = String.Empty
                Dim wordclass2 As String = String.Empty
                Dim wordclass3 As String = String.Empty

                If wordclassx.Count > 0 Then
                    wordclass0 = wordclassx(0)
                End If

                If wordclassx.Count > 1 Then
                    wordclass1 = wordclassx(1)
                End If

                If wordclassx.Count > 2 Then
                    wordclass2 = wordclassx(2)
                End If

                If wordclassx.Count > 3 Then
                    wordclass3 = wordclassx(3)
                End If

                ' A noun at position 2 goes to adjnounbefore whatever position 3 holds.
                If wordclass2 = "noun" Then

                    adjnounbefore(druhoneback, druhoneforward, druh, vzor, finddruh)

                ElseIf wordclass2 = "noun" And wordclass3 = "adjective" Then
                    If druhoneback.Contains(slovesodruh) Or druhoneforward = podstmenadruh And zamena(4).Contains(wordoneback) Or predpony.Contains(wordoneforwardlower) Then
                        druh = prídmenadruh
                    End If
                ElseIf wordclass2 = "adjective" And wordclass3 = "noun" Then

                    adjnounbefore(druhoneback, druhoneforward, druh, vzor, finddruh)

                ElseIf wordclass2 = "adjective" And wordclass3 = "verb" Then

                    ' After "to" the word becomes a verb, with pomocnédruh added after a tab when
                    ' a verb stands two words back. It is removed from and re-added once to verbi,
                    ' and verbindex.Add throws if alenvety is already a key.
                    If wordoneback = "to" Then

                        If verbi.Contains(wordi - 2) Then
                            druh = slovesodruh & vbTab & pomocnédruh
                        Else
                            druh = slovesodruh
                        End If

                        removeverbi(slovnedruhyvovete, wordi, verbi)
                        verbi.Add(wordi)
                        verbindex.Add(alenvety, r2tl)
                        vzor = "noun before"

                    End If
                ElseIf wordclass2 = "adjective" And wordclass3 = "idiom" Then
                ElseIf wordclass2 = "adjective" And wordclass3 = "interjection" Then
                ElseIf wordclass2 = "adjective" And wordclass3 = "preposition" Then
                    ' Before a prídmenadruh word it becomes príslovkydruh, before a noun
                    ' prídmenadruh; other next classes leave druh unchanged.
                    Select Case druhoneforward
                        Case prídmenadruh
                            druh = príslovkydruh
                        Case podstmenadruh
                            druh = prídmenadruh
                    End Select
                ElseIf wordclass2 = "preposition" And wordclass3 = "adjective" Then
                    ' Precedence: a verb just before, or a verb three back together with a noun
                    ' just before, gives príslovkydruh.
                    If verbi.Contains(wordi - 1) Or verbi.Contains(wordi - 3) And druhoneback.Contains(podstmenadruh) Then
                        druh = príslovkydruh

                    ElseIf druhoneforward.Contains(podstmenadruh) And druhoneback.Contains(zamenodruh) And vzoroneback.Contains("4") Then
                        druh = prídmenadruh
                    End If
                ElseIf wordclass2 = "preposition" Then
                    ' After a verb, a following noun, or a following zamenodruh word not in
                    ' zamena(5), gives predložkadruh, and anything else príslovkydruh; without a
                    ' verb before nothing is set.
                    If druhoneback.Contains(slovesodruh) Then

                        If druhoneforward.Contains(podstmenadruh) Or druhoneforward.Contains(zamenodruh) And Not zamena(5).Contains(wordoneforwardlower) And druhoneforward.Contains(zamenodruh) Then
                            druh = predložkadruh
                        Else
                            druh = príslovkydruh
                        End If

                    End If
                ElseIf wordclass2 = "preposition" And wordclass3 = "conjunction" Then
                    Dim spojkarozdelenie As Boolean = False
                    Dim spojkarozdelenie2 As Boolean = False
                    verb_before_and_after_special(spojkarozdelenie, spojkarozdelenie2, verbi, spojkai, lastspojkai, wordi, wordcount)

                    If wordi = wordcount Then
                        druh = príslovkydruh
                    ElseIf spojkarozdelenie And spojkarozdelenie2 Then
                        druh = spojkydruh
                    End If
                ElseIf wordclass2 = "verb" Then

                    ' Verb when the next word is in predpony or is príslovkydruh.
                    If predpony.Contains(wordoneforwardlower) Or druhoneforward = príslovkydruh Then
                        druh = slovesodruh
                        vzor = predložkadruh & "before or word after is" & príslovkydruh

                    End If

                ElseIf wordclass2 = "verb" And wordclass3 = "noun" Then
                    Dim zmiestnenezlozene As String() = {"dry", "water", "deep", "shallow", "wishing", "oil"}
                    If druhoneforward = slovesodruh And Not zamena(4).Contains(wordoneback) Then
                        druh = príslovkydruh
                    ElseIf zamena(4).Contains(wordoneback) Or zmiestnenezlozene.Contains(wordoneback) Then
                        druh = podstmenadruh
                    End If
                ElseIf wordclass2 = "conjunction" Then

                    ' After a zamenodruh word with "4" in its vzor, it becomes prídmenadruh before
                    ' an adjective or noun. Otherwise, with a verb one or two back or one ahead: a
                    ' verb two back gives príslovkydruh after a zamenodruh word and nothing
                    ' otherwise; verbs on both sides within the clause give spojkydruh and drop
                    ' the entry; an auxiliary or modal next word gives príslovkydruh and drops it;
                    ' anything else gives príslovkydruh.
                    If druhoneback.Contains(zamenodruh) And vzoroneback.Contains("4") Then

                        If druhoneforward.Contains(prídmenadruh) Or druhoneforward.Contains(podstmenadruh) Then
                            druh = prídmenadruh
                        End If

                    Else
                        If verbi.Contains(wordi - 2) Or verbi.Contains(wordi - 1) Or verbi.Contains(wordi + 1) Then

                            Dim spojka As Boolean = False
                            Dim spojka2 As Boolean = False

                            verb_before_and_after_special(spojka, spojka2, verbi, spojkai, lastspojkai, wordi, wordcount)

                            If verbi.Contains(wordi - 2) Then

                                If druhoneback.Contains(zamenodruh) Then
                                    druh = príslovkydruh
                                    vzor = "verb before or after"
                                End If


                            ElseIf spojka And spojka2 Then

                                druh = spojkydruh
                                slovnedruhyvovete.Remove(wordi)
                                vzor = "verb before and after"

                            ElseIf pomocnéverbs.Contains(wordoneforwardlower) Or modálneverbs.Contains(wordoneforwardlower) Then

                                druh = príslovkydruh
                                vzor = "verb after"
                                slovnedruhyvovete.Remove(wordi)

                            Else
                                druh = príslovkydruh
                                vzor = "verb before or after"

                            End If

                        End If
                    End If

                ElseIf wordclassx.Contains("conjunction") And wordclassx.Contains("pronoun") Then
                    ' These pairs use Contains on the whole class list, so their position in it
                    ' does not matter.
                    Dim spojkarozdelenie As Boolean = False
                    Dim spojkarozdelenie2 As Boolean = False
                    verb_before_and_after_special(spojkarozdelenie, spojkarozdelenie2, verbi, spojkai, lastspojkai, wordi, wordcount)

                    ' Last word of the sentence gives prídmenadruh. With verbs on both sides in
                    ' the clause it is spojkydruh, unless the previous word is auxiliary, or modal
                    ' with a plain verb next, since And binds tighter than Or.
                    If wordi = wordcount Then
                        druh = prídmenadruh
                    ElseIf spojkarozdelenie And spojkarozdelenie2 Then

                        If druhoneback.Contains(pomocnédruh) Or druhoneback.Contains(modálnedruh) And druhoneforward = slovesodruh Then
                            druh = príslovkydruh
                        Else
                            druh = spojkydruh
                        End If
                    End If

                ElseIf wordclassx.Contains("conjunction") And wordclassx.Contains("noun") Then
                    Dim spojkarozdelenie As Boolean = False
                    Dim spojkarozdelenie2 As Boolean = False


                    verb_before_and_after_special(spojkarozdelenie, spojkarozdelenie2, verbi, spojkai, lastspojkai, wordi, wordcount)

                    ' As first word, príslovkydruh before an auxiliary or modal and citoslovcedruh
                    ' before a zamenodruh word; elsewhere, verbs on both sides plus a zamenodruh
                    ' next word give spojkydruh.
                    If wordi = 0 Then

                        If druhoneforward.Contains(pomocnédruh) Or druhoneforward.Contains(modálnedruh) Then

                            druh = príslovkydruh

                        ElseIf druhoneforward = zamenodruh Then
                            druh = citoslovcedruh
                        End If

                    ElseIf spojkarozdelenie And spojkarozdelenie2 And druhoneforward = zamenodruh Then
                        druh = spojkydruh

                    End If

                ElseIf wordclassx.Contains("conjunction") And wordclassx.Contains("adjective") Then
                    ' Last word not after a preposition gives príslovkydruh; the first word gives
                    ' spojkydruh; after a slovesodruh word and before a spojkydruh word it gives
                    ' podstmenadruh.
                    If wordi = wordcount And Not druhoneback = predložkadruh Then
                        druh = príslovkydruh

                    ElseIf wordi = 0 Then
                        druh = spojkydruh
                    ElseIf druhoneback.Contains(slovesodruh) And druhoneforward = spojkydruh Then
                        druh = podstmenadruh
                    End If
                ElseIf wordclass2 = "interjection" Then

                    ' Sentence end or a verb next gives príslovkydruh. As first word, the word and
                    ' the next two are joined with spaces; if an adjectives entry starts with that
                    ' phrase it is citoslovcedruh, else podstmenadruh.
                    If wordi = wordcount Or druhoneforward = slovesodruh Then
                        druh = príslovkydruh
                    ElseIf wordi = 0 Then
                        Dim wordstart As String = wordlower & " " & wordoneforwardlower & " " & wordtwofordward
                        If adjectives.Exists(Function(d) d.StartsWith(wordstart)) Then
                            druh = citoslovcedruh
                        Else
                            druh = podstmenadruh
                        End If
                    End If
                End If
            End If

        End If
        If druh <> String.Empty Then
            finddruh = True

        End If

    End Sub
    ''' <summary>
    ''' For l = 3 and the word "like" only: before a zamenodruh word not followed by "to" it is
    ''' slovesodruh; with a noun later in the clause, before the index from nextspojkafunc, also
    ''' slovesodruh; otherwise predložkadruh.
    ''' </summary>
    Sub Idmoreclasslike_like(wordlower As String, ByRef druh As String, ByRef vzor As String, ByRef finddruh As Boolean, l As Integer, wordoneforwardlower As String, wordtwofordward As String, wordoneback As String, druhoneback As String, ByRef druhoneforward As String, vzoroneback As String, ByRef finddruhonef As Boolean, ByRef verbindex As Dictionary(Of Integer, Integer), ByRef slovnedruhyvovete As Dictionary(Of Integer, String), verbi As List(Of Integer), findpomocverbs As IEnumerable(Of String), findverb As List(Of String), alenvety As Integer, r2tl As Integer, wordi As Integer, wordlength As Integer, wordcount As Integer, spojkai As List(Of Integer), lastspojkai As Integer)
        If l = 3 AndAlso wordlower = "like" Then

            If druhoneforward = zamenodruh And wordtwofordward <> "to" Then

                druh = slovesodruh

            ElseIf slovnedruhyvovete.Any(Function(s) s.Value.Contains(podstmenadruh) And s.Key > wordi And s.Key < nextspojkafunc(spojkai, wordi, wordcount)) Then
                druh = slovesodruh
            Else
                druh = predložkadruh
            End If

        End If

        If Not druh = String.Empty Then
            finddruh = True
        End If


    End Sub

    ''' <summary>
    ''' Moves a trailing comma on a spojkydruh word to its front: newvetastr "ab " and word "cd,"
    ''' become "ab" and ", cd", and rank gets r2tl + 2, where the comma now follows the earlier
    ''' text.
    ''' </summary>
    Sub comma_from_conjuctions_back_to_front(ByRef word As String, druh As String, ByRef newvetastr As String, ByRef rank As List(Of Integer), r2tl As Integer)
        If druh = spojkydruh And word.EndsWith(",") Then
            word = ", " & word.Remove(word.Length - 1)

            newvetastr = RTrim(newvetastr)

            rank.Add(r2tl + newvetastr.Length)

        End If
    End Sub
    ''' <summary>
    ''' Adds a comma before a zamenodruh word when the sentence's first word is in
    ''' spojkyniekekdysčiarkoupodradovacie and the clause has verbs both before and after it. The
    ''' mark is r2tl + newvetastr.Length - 1, the last character of newvetastr, since nothing is
    ''' trimmed here; addedcommwordi gets wordi + 1.
    ''' </summary>
    Sub comma_add_subbordinating_conjuction_start(ByRef word As String, druh As String, ByRef vzor As String, ByRef newvetastr As String, ByRef rank As List(Of Integer), r2tl As Integer, wordi As Integer, ByRef čiarkaddedint As Integer, verbi As List(Of Integer), lastspojkai As Integer, spojkai As List(Of Integer), wordcount As Integer, ByRef addedcommwordi As List(Of Integer), words() As String)
        If druh = zamenodruh AndAlso spojkyniekekdysčiarkoupodradovacie.Contains(words(0).ToLower) Then
            Dim spojkarozdelenie As Boolean = False
            Dim spojkarozdelenie2 As Boolean = False
            verb_before_and_after_special(spojkarozdelenie, spojkarozdelenie2, verbi, spojkai, lastspojkai, wordi, wordcount)

            If spojkarozdelenie = True And spojkarozdelenie2 = True Then
                word = ", " & word
                vzor = "concession"
                rank.Add(r2tl + newvetastr.Length - 1)
                čiarkaddedint = čiarkaddedint + 1
                addedcommwordi.Add(wordi + 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds ", " before every zamenodruh word without further checks, with the same mark and
    ''' counting as the method above.
    ''' </summary>
    Sub comma_prívlastková_veta(ByRef word As String, druh As String, ByRef vzor As String, ByRef newvetastr As String, ByRef rank As List(Of Integer), r2tl As Integer, wordi As Integer, ByRef čiarkaddedint As Integer, verbi As List(Of Integer), lastspojkai As Integer, ByRef addedcommwordi As List(Of Integer), words() As String)
        If druh = zamenodruh Then
            word = ", " & word
            rank.Add(r2tl + newvetastr.Length - 1)
            čiarkaddedint = čiarkaddedint + 1
            addedcommwordi.Add(wordi + 1)
        End If
    End Sub
    ''' <summary>
    ''' For a spojkydruh word in spojkyniekekdysčiarkoupodradovacie, keeps or adds a comma before it
    ''' when an earlier word and a later word form a row of oppositewords, and removes an existing
    ''' comma otherwise.
    ''' </summary>
    Sub comma_correct_from_depended_conjuctions(ByRef word As String, wordlower As String, wordoneback As String, druh As String, ByRef vzor As String, ByRef newvetastr As String, ByRef rank As List(Of Integer), r2tl As Integer, wordi As Integer, words() As String, ByRef čiarkaddedint As Integer, ByRef addedcommwordi As List(Of Integer))

        If druh = spojkydruh AndAlso spojkyniekekdysčiarkoupodradovacie.Contains(wordlower) Then
            Dim ifcommadoneboo As Boolean = False
            Dim fail As Boolean = True

            If word.Contains(",") Or wordoneback.Contains(",") Then
                ifcommadoneboo = True
            End If

            ' Take(wordi) gives the words before this one; Skip(wordi) gives this word and every
            ' word after it.
            Dim wordsToMeSent = words.Take(wordi)
            Dim wordsAfterMe = words.Skip(wordi)

            For Each wordMeBefore As String In wordsToMeSent
                If fail = True Then


                    Dim wordMeBeforeWithoutComma As String = wordMeBefore.Replace(",", "")

                    For jx As Integer = 0 To oppositewords.GetUpperBound(0)
                        ' oppositewords(jx, 0).Contains tests a substring, so an earlier word that
                        ' is only commas, empty once they are removed, matches every row. A row
                        ' matches when a later word equals column 1, or equals column 0 while
                        ' "not" also appears later: with a row (P, Q), an earlier P and a later Q
                        ' make the word comparative.
                        If oppositewords(jx, 0).Contains(wordMeBeforeWithoutComma) AndAlso (wordsAfterMe.Contains(oppositewords(jx, 1)) Or wordsAfterMe.Contains(oppositewords(jx, 0)) And wordsAfterMe.Contains("not")) Then
                            fail = False
                            vzor = "comparative"

                            ' With a comma already present only vzor changes; otherwise newvetastr
                            ' is trimmed, ", " goes before the word, and r2tl plus the trimmed
                            ' length is marked.
                            If ifcommadoneboo Then
                                Exit For
                            End If

                            newvetastr = RTrim(newvetastr)
                            word = ", " & word

                            rank.Add(r2tl + newvetastr.Length)
                            čiarkaddedint = čiarkaddedint + 1
                            addedcommwordi.Add(wordi)

                            Exit For
                        End If
                    Next
                End If
            Next
            ' A comma that the word itself starts with is taken off it. Otherwise, after trimming,
            ' the last character is removed as the comma, and both that position and the
            ' re-added space are marked.
            If ifcommadoneboo And fail Then
                If word.StartsWith(",") Then
                    word = word.Remove(0, 1)
                Else
                    newvetastr = RTrim(newvetastr)
                    newvetastr = newvetastr.Remove(newvetastr.Length - 1, 1)
                    rank.Add(r2tl + newvetastr.Length - 1)
                    newvetastr = newvetastr & Space(1)
                    rank.Add(r2tl + newvetastr.Length)
                End If

                čiarkaddedint = čiarkaddedint - 1
                ' Removals are recorded in addedcommwordi too, so form3table colors this word's
                ' row as for an added comma, while čiarkaddedint drops by one.
                addedcommwordi.Add(wordi)

                vzor = "No-comparative"

            End If
        End If
    End Sub
End Module
