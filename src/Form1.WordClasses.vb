' Sorts dictionary words into word classes and matches input words against affix rules, sharing
' its lists with Form2's list views. databasadic walks the loaded dic lines once. It puts each
' 'word/flags' entry into the first class list whose flags match, derives prefixed verbs and
' appends them to the custom dictionary file. The matching routines then read those shared lists,
' together with predpony, neurcitky and the mode value l. They report results through the ByRef
' values wordfind, druhfirst and vzorfirst. The digit that zamenasub appends to vzorfirst is the
' kind of value kodzamensub maps through kodzamen, and the remaining helpers trim stems, compare
' endings and locate verbs around a conjunction by index.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the per-class word lists from dic and refills Form2's list views, and decides from
    ''' the stored creation date whether derived verb data is regenerated. The rebuild runs only
    ''' while go or gocust is False, but the column headers below are added on every call, so
    ''' repeated calls add further columns.
    ''' </summary>
    Public Sub databasadic()
        ' An empty setting is seeded with the current dictionary date, so on a first run the
        ' comparison below sees equal dates and only novaverzia can force regeneration.
        If My.Settings.dskDICcreate = String.Empty Then
            My.Settings.dskDICcreate = CStr(dsakSKDIC)
        End If
        ' CDate parses the stored text back. A stored date later than dsakSKDIC, or novaverzia,
        ' marks the dictionary as new and stores the current date for the next comparison.
        If (CDate(My.Settings.dskDICcreate) > dsakSKDIC) Or (novaverzia = True) Then
            novaverziaskdic = True
            My.Settings.dskDICcreate = CStr(dsakSKDIC)
        End If
        Form2.ListView3.Columns.Add(podstmenadruh).Width = 200
        Form2.ListView4.Columns.Add(prídmenadruh).Width = 200
        Form2.ListView5.Columns.Add(ostatnédruh).Width = 200
        ' Collects 'prefix<Tab>base infinitive' pairs found during the scan. They are written to
        ' custdic only after every dic line is sorted, because by then ListView1 holds the base
        ' verbs they are looked up in.
        Dim rr As New List(Of String)
        ' The class lists are cleared so each rebuild starts fresh; slovesa and citoslovcia are
        ' not cleared here and only guard against duplicates.
        If (go = False) Or (gocust = False) Then
            dicpodst.Clear()
            dicrid.Clear()
            dicrverb.Clear()
            dicrrest.Clear()
            dicnumerals.Clear()
            dicpríslovky.Clear()
            ' Lines with a slash are 'word/flags' entries classified by flag; lines without one
            ' are handled as plain words in the Else branch.
            For Each line As String In dic
                If line.Contains("/") Then
                    Dim excflag As Boolean = False
                    Dim flag As String = String.Empty
                    Dim word As String = String.Empty
                    ' removebackslash receives the line and the empty word and flag variables, and
                    ' every check below reads word and flag afterwards.
                    removebackslash(line, word, flag)
                    ' In mode l = 2 the dictionary flag is replaced by an ending-based one: words
                    ' ending in 'lal', 'lil' or 'pil' get 'JI', words ending in 'ý' get 'Y', and
                    ' any other word keeps its own flag.
                    If l = 2 Then
                        If word.EndsWith("lal") Or word.EndsWith("lil") Or word.EndsWith("pil") Then
                            flag = "JI"
                        ElseIf word.EndsWith("ý") Then
                            flag = "Y"
                        End If
                    End If
                    ' Flag letters are compared by Ordinal intersection, so matching is
                    ' case-sensitive, and one shared letter is enough to place the line in a
                    ' class.
                    Dim flagarray As Array = ToArray(flag)
                    ' načítaniečíslovky gets the first chance at the line; if it sets excflag,
                    ' none of the class tests below run for it.
                    načítaniečíslovky(line, flagarray, word, excflag)
                    If excflag = False Then
                        ' Classes are tried in a fixed order: nouns, adverbs, adjectives, verbs,
                        ' then the other group. excflag stops at the first hit, so a line whose
                        ' flags belong to several sets lands only in the earliest one.
                        If podstmenaflag.Intersect(flagarray, StringComparer.Ordinal).Count > 0 Then
                            dicpodst.Add(line)
                            excflag = True
                            Form2.ListView3.Items.Add(line)
                        End If
                    End If
                    If excflag = False Then
                        If príslovkaflag.Intersect(flagarray, StringComparer.Ordinal).Count > 0 Then
                            dicpríslovky.Add(line)
                            excflag = True
                            Form2.ListView10.Items.Add(line)
                        End If
                    End If
                    If excflag = False Then
                        If prídmenaflag.Intersect(flagarray, StringComparer.Ordinal).Count > 0 Then
                            dicrid.Add(line)
                            excflag = True
                            Form2.ListView4.Items.Add(line)
                        End If
                    End If
                    If excflag = False Then
                        ' Every verb line goes into dicrverb, while slovesa and ListView1 receive
                        ' each bare word once; ListView1 shows the full line with its flags.
                        If verbflag.Intersect(flagarray, StringComparer.Ordinal).Count > 0 Then
                            dicrverb.Add(line)
                            If slovesa.Contains(word) = False Then
                                slovesa.Add(word)
                                Form2.ListView1.Items.Add(line)
                            End If
                            ' Infinitive-derived data is produced only when gocust is False; an
                            ' infinitive is recognised by a final 'ť' in mode 1 and 't' in mode 2.
                            If (gocust = False) Then
                                If (word.EndsWith("ť") And l = 1) Or (word.EndsWith("t") And l = 2) Then
                                    ' The question is asked once per call. Either answer clears
                                    ' qusestionfirsttime, and only Yes turns on questionlong; the
                                    ' end of the method sets qusestionfirsttime back to True, so a
                                    ' later call asks again.
                                    If My.Settings.qusestionfirsttime = True Then
                                        Dim msg = MsgBox("5-10 min., a potom je potrebné ručne opraviť opraviť koncovky v  DIC/../customverbs.txt.", MsgBoxStyle.YesNo)
                                        If msg = vbYes Then
                                            My.Settings.questionlong = True
                                            My.Settings.qusestionfirsttime = False
                                        Else
                                            My.Settings.qusestionfirsttime = False
                                        End If
                                    End If
                                    If My.Settings.questionlong = True Then
                                        ' Drops the infinitive ending, e.g. 'kupovať' becomes
                                        ' 'kupova'.
                                        Dim veta As String = word.Remove(word.Length - 1)
                                        Dim excslovo As Boolean = False
                                        ' dicpodst is being filled by this same scan, so a verb is
                                        ' checked only against nouns that appear earlier in dic.
                                        For Each s As String In dicpodst
                                            Dim dva() As String = Split(s, "/", -1, CompareMethod.Binary)
                                            Dim slovo As String = dva(0)
                                            Dim cislo As String = dva(1)
                                            ' Both modes apply the same rewrite. veta is one
                                            ' character shorter than word, so Remove(word.Length -
                                            ' 4) cuts the last three characters of veta: 'kupova'
                                            ' (6) keeps 'kup' and becomes 'kupuje'. The rewrite
                                            ' sits inside the noun loop, so it happens on the
                                            ' first iteration, and not at all when dicpodst is
                                            ' empty.
                                            If l = 1 Then
                                                If veta.EndsWith("ova") Then
                                                    veta = veta.Remove(word.Length - 4) + "uje"
                                                End If
                                            ElseIf l = 2 Then
                                                If veta.EndsWith("ova") Then
                                                    veta = veta.Remove(word.Length - 4) + "uje"
                                                End If
                                            End If
                                            ' A derived form that equals a noun stem (the text
                                            ' before the slash) is not added as a verb.
                                            If veta.Equals(slovo) Then
                                                excslovo = True
                                            End If
                                        Next
                                        If excslovo = False Then
                                            slovesa.Add(veta)
                                            Form2.ListView1.Items.Add(veta + "/" + flag)
                                            ' custdic is read in full for each candidate, and the
                                            ' 'form/flag' line is appended only if that exact text
                                            ' is absent, so repeated rebuilds do not duplicate it;
                                            ' the append creates a missing file.
                                            If Not My.Computer.FileSystem.FileExists(custdic) OrElse My.Computer.FileSystem.ReadAllText(custdic).Contains(veta + "/" + flag) = False Then
                                                My.Computer.FileSystem.WriteAllText(custdic, veta + "/" + flag + vbNewLine, True)
                                            End If
                                        End If
                                    End If
                                End If
                                ' Looks in neurcitky for a base infinitive inside the word that is
                                ' shorter by at most two characters; removing it must leave a
                                ' known prefix. E.g. 'zabiť' with base 'biť' leaves 'za', and if
                                ' predpony holds 'za' the pair 'za<Tab>biť' is queued. Replace
                                ' removes every occurrence of the base, and the first matching
                                ' base ends the search.
                                If (word.EndsWith("ť") And l = 1) Or (word.EndsWith("t") And l = 2) Then
                                    For Each pred As String In neurcitky
                                        If word.Length - pred.Length < 3 AndAlso word.Contains(pred) And pred.Equals(word) = False Then
                                            Dim str As String = word.Replace(pred, "")
                                            If predpony.Contains(str) Then
                                                rr.Add(str + vbTab + pred)
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                            ' A verb line is finished here even when the derived steps above were
                            ' skipped.
                            excflag = True
                        End If
                    End If
                    If excflag = False Then
                        ' otherflag may be Nothing, in which case the other group is skipped and
                        ' its lines fall through to the rest list. Otherwise druhpodľakoncovky is
                        ' tried against the nouns first, and against the verbs only if it left
                        ' excflag False.
                        If otherflag IsNot Nothing Then
                            If otherflag.Intersect(flagarray, StringComparer.Ordinal).Count > 0 Then
                                druhpodľakoncovky(line, word, excflag, 3, zaponypo, dicpodst)
                                If excflag = False Then
                                    druhpodľakoncovky(line, word, excflag, 1, zaponyverb, dicrverb)
                                End If
                            End If
                        End If
                    End If
                    ' Anything no class claimed ends up in the rest list and ListView5.
                    If excflag = False Then
                        If line <> String.Empty Then
                            Form2.ListView5.Items.Add(line)
                            dicrrest.Add(line)
                        End If
                    End If
                Else
                    If line <> String.Empty Then
                        ' A plain word containing a hyphen is treated as an interjection;
                        ' citoslovcia holds it once, but ListView2 receives it on every rebuild.
                        If line.Contains("-") Then
                            Form2.ListView2.Items.Add(line)
                            If citoslovcia.Contains(line) = False Then
                                citoslovcia.Add(line)
                            End If
                            ' The interjection file is only appended to when it already exists,
                            ' never created, and the line is appended on each rebuild without a
                            ' duplicate check.
                            If My.Computer.FileSystem.FileExists(path + citoslovciafile) Then
                                My.Computer.FileSystem.WriteAllText(path + citoslovciafile, line + vbCrLf, True)
                            End If
                        Else
                            Form2.ListView5.Items.Add(line)
                            dicrrest.Add(line)
                        End If
                        ' Plain words get the same prefix detection as flagged verbs, but here it
                        ' also runs when novaverziaskdic is set, while the flagged path depends on
                        ' gocust alone.
                        If novaverziaskdic = True Or gocust = False Then
                            If (line.EndsWith("ť") And l = 1) Or (line.EndsWith("t") And l = 2) Then
                                For Each pred As String In neurcitky
                                    If line.Length - pred.Length < 3 AndAlso line.Contains(pred) And pred.Equals(line) = False Then
                                        Dim str As String = Replace(line, pred, "", 1, -1, CompareMethod.Binary)
                                        If predpony.Contains(str) Then
                                            rr.Add(str + vbTab + pred)
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            Next
            ' The pairs are written under the same condition that let plain words queue them; an
            ' empty custdic is created first so the appends below have a file.
            If novaverziaskdic = True Or gocust = False Then
                If My.Computer.FileSystem.FileExists(custdic) = False Then
                    My.Computer.FileSystem.WriteAllText(custdic, String.Empty, False)
                End If
                For Each [set] As String In rr
                    Dim dva() As String = Split([set], vbTab)
                    Dim pred As String = dva(0)
                    Try
                        ' FindItemWithText matches the first item whose text begins with the base
                        ' infinitive, so flagged texts such as 'biť/...' are found, as is any
                        ' longer word with that start. If nothing matches it returns Nothing,
                        ' reading Index throws, and the empty Catch skips the pair.
                        Dim r As Int32 = Form2.ListView1.FindItemWithText(dva(1)).Index
                        ' Each subitem is copied with the prefix. Ordinary forms become prefix
                        ' plus form and join slovesa, the aspect marks 'nedok.' and 'dok.' are
                        ' copied unchanged, and other texts write only a tab so the columns line
                        ' up. E.g. prefix 'za' with texts 'biť', 'nedok.' and '' writes
                        ' 'zabiť<Tab>nedok.<Tab><Tab>' and then a newline.
                        For i As Int32 = 0 To Form2.ListView1.Items(r).SubItems.Count - 1
                            Dim str As String = Form2.ListView1.Items(r).SubItems(i).Text
                            If str <> String.Empty And str.Contains("dok.") = False Then
                                My.Computer.FileSystem.WriteAllText(custdic, pred + str + vbTab, True)
                                slovesa.Add(pred + str)
                            ElseIf str = "nedok." Or str = "dok." Then
                                My.Computer.FileSystem.WriteAllText(custdic, str + vbTab, True)
                            Else
                                My.Computer.FileSystem.WriteAllText(custdic, vbTab, True)
                            End If
                        Next
                        My.Computer.FileSystem.WriteAllText(custdic, vbNewLine, True)
                    Catch ex As Exception
                    End Try
                Next
            End If
            ' bari grows by 400 only when the rebuild block ran.
            bari += 400
        End If
        My.Settings.qusestionfirsttime = True
    End Sub
    ''' <summary>
    ''' Tries to match wordlower against each 'word/flag' line in temp, using the prefix lines in
    ''' affPFX, the suffix lines in affSFX and, in mode l = 3, the koddruhov rule table. On a match
    ''' it sets druhfirst to zadajdruh, vzorfirst to the flag (sometimes with the affix appended)
    ''' and wordfind to True. A caller that passes wordfind already True skips every test.
    ''' wordlength is text and is converted where subtracted, and dictionary is scanned only by the
    ''' l = 3 suffix fallback.
    ''' </summary>
    Public Sub určenieslovnéhodruhofast(ByVal wordlower As String, ByRef temp As List(Of String), ByVal affPFX As List(Of String), ByVal affSFX As List(Of String), ByRef wordfind As Boolean, ByRef druhfirst As String, ByRef vzorfirst As String, ByVal wordlength As String, ByVal zadajdruh As String, ByVal dictionary As List(Of String))
        If wordlower <> String.Empty Then
            For Each slov As String In temp
                If slov.Contains("/") Then
                    Dim slovo As String = String.Empty
                    Dim vzor As String = String.Empty
                    removebackslash(slov, slovo, vzor)
                    ' The flag is upper-cased so that flag letters from the affix lines, also
                    ' upper-cased, match without regard to case.
                    vzor = vzor.ToUpper
                    If Not wordfind Then
                        If affPFX.Count > 0 Then
                            For Each slovoPFX As String In affPFX
                                If Not wordfind Then
                                    Dim rozslovo() As String = slovoPFX.Split(" "c)
                                    Dim celobod As String = String.Empty
                                    ' Token 0 of an affix line is skipped, and every later token
                                    ' is a prefix with its hyphens removed. celobod stays set once
                                    ' any token is a prefix of the input; from then on the entry
                                    ' matches when the dictionary word equals the current token
                                    ' followed by the whole input.
                                    For i As Integer = 1 To rozslovo.GetUpperBound(0)
                                        If rozslovo(i) <> Nothing Then
                                            Dim bod As String
                                            bod = rozslovo(i).Replace("-", "")
                                            If wordlower.StartsWith(bod) Then
                                                celobod = bod
                                            End If
                                            If celobod <> String.Empty Then
                                                If (bod + wordlower).Equals(slovo) Then
                                                    druhfirst = zadajdruh
                                                    vzorfirst = vzor
                                                    wordfind = True
                                                    ' Exit For leaves only the token loop; the outer
                                                    ' loop then stops testing through its wordfind
                                                    ' check.
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If
                    If affSFX.Count > 0 And wordfind = False Then
                        For Each slovoSFX As String In affSFX
                            Dim rozslovo() As String = slovoSFX.Split(" "c)
                            If Not wordfind Then
                                ' Token 1 of a suffix line is its flag letter, and the line is
                                ' used only for entries whose flag contains it.
                                If vzor.Contains(rozslovo(1).ToUpper) Then
                                    Dim celobod As String = String.Empty
                                    Dim koncovkaSTR As String = String.Empty
                                    Dim koncovkaSTR2 As String = String.Empty
                                    ' From token 2 on, the first token without '0' becomes
                                    ' celobod, the ending of the dictionary form, and the second
                                    ' becomes koncovkaSTR2, the ending of the inflected form. A
                                    ' '0' token among tokens 2 to 4 sets celobod to '0' instead,
                                    ' and koncovkaSTR keeps the last token read. E.g. 'X A ý í'
                                    ' gives celobod 'ý' and koncovkaSTR2 'í'.
                                    For i As Integer = 2 To rozslovo.GetUpperBound(0)
                                        If rozslovo(i) <> Nothing Then
                                            koncovkaSTR = rozslovo(i).Replace("-", "")
                                            If koncovkaSTR.Contains("0") = False Then
                                                If celobod = String.Empty Then
                                                    celobod = koncovkaSTR
                                                    Continue For
                                                Else
                                                    koncovkaSTR2 = koncovkaSTR
                                                    Exit For
                                                End If
                                            Else
                                                If (koncovkaSTR.Contains("0")) And i < 5 Then
                                                    celobod = "0"
                                                End If
                                            End If
                                        End If
                                    Next
                                    ' Continues only if either word ends in celobod and the last
                                    ' token read is not a bare '0'.
                                    If (slovo.EndsWith(celobod) Or wordlower.EndsWith(celobod)) AndAlso celobod <> String.Empty And koncovkaSTR <> "0" Then
                                        Dim koncovkaSK As String = String.Empty
                                        Dim koncovkaSL As String = String.Empty
                                        ' With celobod '0' both whole words serve as stems.
                                        ' Otherwise the input loses koncovkaSTR2 and the
                                        ' dictionary word loses celobod, and a stem whose ending
                                        ' is absent stays empty.
                                        If celobod = "0" Then
                                            koncovkaSK = wordlower
                                            koncovkaSL = slovo
                                        Else
                                            If wordlower.EndsWith(koncovkaSTR2) Then
                                                koncovkaSK = wordlower.Remove(CInt(wordlength - koncovkaSTR2.Length))
                                            End If
                                            If slovo.EndsWith(celobod) = True Then
                                                koncovkaSL = slovo.Remove(slovo.Length - celobod.Length)
                                            End If
                                        End If
                                        ' Rebuilds each form from the other's stem. E.g.
                                        ' dictionary 'pekný', input 'pekní', celobod 'ý',
                                        ' koncovkaSTR2 'í': the input stem 'pekn' plus 'ý' gives
                                        ' 'pekný', equal to the dictionary word, so the entry
                                        ' matches.
                                        Dim slovomemSK As String = koncovkaSK + celobod
                                        Dim slovomemSL As String = koncovkaSL + koncovkaSTR2
                                        If slovo.Equals(slovomemSK) = True Or wordlower.Equals(slovomemSL) = True Then
                                            druhfirst = zadajdruh
                                            vzorfirst = vzor
                                            wordfind = True
                                            Exit For
                                        End If
                                        ' Without a direct match, a known prefix may separate the
                                        ' two. The input may be prefix plus dictionary word, or
                                        ' prefix plus dictionary stem plus the last token, or the
                                        ' dictionary word may be prefix plus input. Both branches
                                        ' below run the same test.
                                        If wordfind = False Then
                                            If vzor.Length > 0 Then
                                                If vzor.Contains(rozslovo(1).ToUpper) Then
                                                    For Each pred As String In predpony
                                                        If wordlower.Equals(pred + slovo) Or wordlower.Equals(pred + koncovkaSL + koncovkaSTR) Or slovo.Equals(pred + wordlower) Then
                                                            druhfirst = zadajdruh
                                                            vzorfirst = vzor
                                                            wordfind = True
                                                            Exit For
                                                        End If
                                                    Next
                                                End If
                                            Else
                                                For Each pred As String In predpony
                                                    If wordlower.Equals(pred + slovo) Or wordlower.Equals(pred + koncovkaSL + koncovkaSTR) Or slovo.Equals(pred + wordlower) Then
                                                        druhfirst = zadajdruh
                                                        vzorfirst = vzor
                                                        wordfind = True
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                ' Mode l = 3 adds a fallback through koddruhov, whose keys are flag letters and
                ' whose values name a Prefix or Suffix rule followed, after the first space, by
                ' its affixes.
                If Not wordfind Then
                    If l = 3 Then
                        If temp.Count > 0 Then
                            If wordfind = False Then
                                If slov.Contains("/") Then
                                    Dim flag As String = String.Empty
                                    Dim word As String = String.Empty
                                    removebackslash(slov, word, flag)
                                    If flag <> String.Empty Then
                                        ' A prefix rule's candidates stay for the suffix rules after it.
                                        Dim slovaPRE As New List(Of String)
                                        For Each key As String In koddruhov.Keys
                                            Dim vzor As String = key
                                            ' A key applies when the entry's flag holds it in
                                            ' upper or lower case.
                                            If flag.Contains(vzor) Or flag.Contains(vzor.ToLower) Then
                                                Dim veta As String = koddruhov(key)
                                                ' str keeps everything from the first space on,
                                                ' leading space included, which is why affixes are
                                                ' trimmed before use.
                                                Dim str As String = veta.Substring(veta.IndexOf(" "))
                                                If veta.Contains("Prefix") Then
                                                    If str.Contains(",") Then
                                                        Dim afixes As String() = str.Split(CChar(","))
                                                        For Each afix As String In afixes
                                                            ' Each comma-separated prefix is tried in both
                                                            ' directions; vzorfirst gets the key plus the
                                                            ' untrimmed affix, and Exit For ends only the affix
                                                            ' loop.
                                                            If word.Equals(afix.Trim() + wordlower) Or wordlower.Equals(afix.Trim() + word) Then
                                                                druhfirst = zadajdruh
                                                                vzorfirst = vzor + afix
                                                                wordfind = True
                                                                Exit For
                                                            End If
                                                        Next
                                                    Else
                                                        ' For a single prefix, an exact match ends the key
                                                        ' loop. A dictionary word that merely starts with
                                                        ' prefix plus input is kept in slovaPRE, and the
                                                        ' next key is tried.
                                                        Dim str2 As String = str.Replace("-", "").Trim
                                                        If word.Equals(str2.Trim + wordlower) Or wordlower.Equals(str2.Trim + word) Then
                                                            druhfirst = zadajdruh
                                                            vzorfirst = vzor + str2
                                                            wordfind = True
                                                            Exit For
                                                        ElseIf word.StartsWith(str2.Trim + wordlower) Then
                                                            slovaPRE.Add(slov)
                                                            Continue For
                                                        End If
                                                    End If
                                                ElseIf veta.Contains("Suffix") Then
                                                    If str.Contains(",") Then
                                                        Dim afixes As String() = str.Split(CChar(","))
                                                        For Each afix As String In afixes
                                                            Dim str2 As String = afix.Replace("-", "").Trim
                                                            ' Every listed suffix is checked. An exact match in
                                                            ' either direction sets the result without leaving
                                                            ' the loop, and the stem search below runs only
                                                            ' while nothing has matched.
                                                            If word.Equals(wordlower + str2) Or wordlower.Equals(word + str2) Then
                                                                druhfirst = zadajdruh
                                                                vzorfirst = vzor + str2
                                                                wordfind = True
                                                            ElseIf wordlower.EndsWith(str2) AndAlso wordfind = False Then
                                                                ' Cuts the input at the last occurrence of the
                                                                ' suffix, e.g. 'pekného' with 'ého' leaves 'pekn'.
                                                                ' That stem is compared with the stems of the saved
                                                                ' prefix candidates and then of every dictionary
                                                                ' entry. A candidate ending in the suffix instead
                                                                ' loses str2.Length characters from its front and is
                                                                ' compared with the whole input.
                                                                Dim wordPRE As String = wordlower.Remove(wordlower.LastIndexOf(str2))
                                                                For Each slo As String In slovaPRE
                                                                    Dim kmen As String = slo.Remove(slo.IndexOf("/"))
                                                                    If kmen.Equals(wordPRE) Then
                                                                        druhfirst = zadajdruh
                                                                        vzorfirst = vzor + str2
                                                                        wordfind = True
                                                                    ElseIf kmen.EndsWith(str2) Then
                                                                        Dim slovoPRE As String = kmen.Remove(0, str2.Length)
                                                                        If wordlower.Equals(slovoPRE) Then
                                                                            druhfirst = zadajdruh
                                                                            vzorfirst = vzor + str2
                                                                            wordfind = True
                                                                            Exit For
                                                                        End If
                                                                    End If
                                                                Next
                                                                For Each slo As String In dictionary
                                                                    Dim slovo As String = slo
                                                                    Dim kmen As String = slovo.Remove(slovo.IndexOf("/"))
                                                                    If kmen.Equals(wordPRE) Then
                                                                        druhfirst = zadajdruh
                                                                        ' A stem hit found through dictionary stores only
                                                                        ' the suffix in vzorfirst, without the key.
                                                                        vzorfirst = str2
                                                                        wordfind = True
                                                                        Exit For
                                                                    ElseIf kmen.EndsWith(str2) Then
                                                                        Dim slovoPRE As String = kmen.Remove(0, str2.Length)
                                                                        If wordlower.Equals(slovoPRE) Then
                                                                            druhfirst = zadajdruh
                                                                            vzorfirst = vzor + str2
                                                                            wordfind = True
                                                                            Exit For
                                                                        End If
                                                                    End If
                                                                Next
                                                            End If
                                                        Next
                                                    Else
                                                        If wordfind = False Then
                                                            Dim str2 As String = str.Replace("-", "").Trim
                                                            ' Here vzorfirst takes the key plus the raw rule
                                                            ' text str, not the trimmed suffix.
                                                            If word.Equals(wordlower + str2) Or wordlower.Equals(word + str2) Then
                                                                druhfirst = zadajdruh
                                                                vzorfirst = vzor + str
                                                                wordfind = True
                                                                Exit For
                                                            ElseIf wordlower.EndsWith(str2) Then
                                                                If wordfind = False Then
                                                                    ' The following steps run only when the input starts
                                                                    ' with the entry's word.
                                                                    If wordlower.StartsWith(word) Then
                                                                        ' rozdiel is how many characters the input adds to
                                                                        ' the dictionary word. When that is less than the
                                                                        ' suffix length, the word may already end with the
                                                                        ' start of the suffix: dictionary 'abá', input
                                                                        ' 'abám', suffix 'ám' gives rozdiel 1 and obmenasuf
                                                                        ' 'm', and 'abá' + 'm' equals the input.
                                                                        Dim rozdiel As Integer = CInt(wordlength - word.Length)
                                                                        If rozdiel < str2.Length Then
                                                                            Dim obmenasuf As String = str2.Substring(rozdiel)
                                                                            If wordlower.Equals(word + obmenasuf) Then
                                                                                druhfirst = zadajdruh
                                                                                vzorfirst = vzor + str
                                                                                wordfind = True
                                                                                Exit For
                                                                            End If
                                                                        End If
                                                                        Dim wordPRE As String = wordlower.Remove(wordlower.LastIndexOf(str2))
                                                                        For Each slo As String In slovaPRE
                                                                            Dim kmen As String = slo.Remove(slo.IndexOf("/"))
                                                                            If kmen.Equals(wordPRE) Then
                                                                                druhfirst = zadajdruh
                                                                                vzorfirst = vzor + str2
                                                                                wordfind = True
                                                                            ElseIf kmen.Contains(str2) Then
                                                                                Dim slovoPRE As String = kmen.Remove(0, str2.Length)
                                                                                If wordlower.Equals(slovoPRE) Then
                                                                                    druhfirst = zadajdruh
                                                                                    vzorfirst = vzor + str2
                                                                                    wordfind = True
                                                                                    Exit For
                                                                                End If
                                                                            End If
                                                                        Next
                                                                        For Each slo As String In dictionary
                                                                            Dim slovo As String = slo
                                                                            Dim kmen As String = slovo.Remove(slovo.IndexOf("/"))
                                                                            ' A stem hit does not end this scan, so a later
                                                                            ' dictionary entry can still overwrite vzorfirst.
                                                                            If kmen.Equals(wordPRE) Then
                                                                                druhfirst = zadajdruh
                                                                                vzorfirst = str2
                                                                                wordfind = True
                                                                            ElseIf kmen.EndsWith(str2) Then
                                                                                Dim slovoPRE As String = kmen.Remove(0, str2.Length)
                                                                                If wordlower.Equals(slovoPRE) Then
                                                                                    druhfirst = zadajdruh
                                                                                    vzorfirst = vzor + str2
                                                                                    wordfind = True
                                                                                    Exit For
                                                                                End If
                                                                            End If
                                                                        Next
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets excverbflag to True when any element of flag, upper-cased, is in verbflag; it never
    ''' sets False, so the caller must start it at False. flag is late-bound, so a string yields its
    ''' characters one by one.
    ''' </summary>
    Public Sub ifflagisalsoverbflag(ByVal flag As Object, ByRef excverbflag As Object)
        For Each p As String In flag
            If verbflag.Contains(p.ToUpper) Then
                excverbflag = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Produces two shortened stems of wordlower: wordrel1 with the last removelength characters
    ''' cut, and wordrep2 with a known prefix removed and further characters cut from the end.
    ''' wordlength is taken as the length of wordlower; removelength is ByVal, so the change below
    ''' stays local.
    ''' </summary>
    Public Sub remove(ByVal wordlower As String, ByVal wordlength As Integer, ByRef wordrel1 As String, ByRef wordrep2 As String, ByVal removelength As String)
        ' Half the length, rounded to even, replaces removelength when it leaves at least three
        ' characters. Length 7 gives 4 (7 − 4 = 3) and length 5 gives 2; length 4 gives 2 but
        ' leaves only 2, so the passed removelength is kept.
        Dim ciselo As Double = Math.Round(wordlength / 2, MidpointRounding.ToEven)
        If wordlength - ciselo >= 3 Then
            removelength = CStr(ciselo)
        End If
        ' Remove(start) drops everything from that index on: 'vykupovať' (9) with removelength 4
        ' keeps 'vykup'.
        wordrel1 = wordlower.Remove(CInt(wordlength - removelength))
        Dim newword As String = wordlower
        Dim removelengthpred As Integer = 0
        ' Only the first prefix in predpony order that the word starts with is removed, not
        ' necessarily the longest.
        For Each pred As String In predpony
            If wordlower.StartsWith(pred) Then
                removelengthpred = pred.Length
                newword = wordlower.Remove(0, removelengthpred)
                Exit For
            End If
        Next
        ' The prefix length counts toward the cut. The loop removes konečnáodrelation + 1
        ' characters but stops once four or fewer remain. E.g. 'vykupovať': removelength 4, prefix
        ' 'vy' leaves 'kupovať', the count is 2, and the cuts give 'kupova', 'kupov' and 'kupo',
        ' where the loop stops. A negative count removes nothing.
        Dim konečnáodrelation As Integer = CInt(removelength - removelengthpred)
        wordrep2 = newword
        For x As Integer = 0 To konečnáodrelation
            wordrep2 = wordrep2.Remove(wordrep2.Length - 1)
            If wordrep2.Length <= 4 Then
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks closed word lists before any affix matching, then calls zamenasub. wordfind ends True
    ''' whenever druhfirst is non-empty afterwards, including text the caller put there.
    ''' </summary>
    Public Sub preflightclass(ByVal wordlower As String, ByRef wordfind As Boolean, ByRef druhfirst As String, ByRef vzorfirst As String)
        ' The first matching list wins. Prepositions, particles, indefinite numerals and adverbs
        ' append their class name to druhfirst, while an adjective replaces whatever druhfirst
        ' held.
        If predložkapred.Contains(wordlower) Then
            druhfirst += predložkadruh
        ElseIf častice.Contains(wordlower) Then
            druhfirst += časticadruh
        ElseIf neurcitéčíslovky.Contains(wordlower) Then
            druhfirst += neurcitéčíslovkydruh
        ElseIf príslovkylist.Contains(wordlower) Then
            druhfirst += príslovkydruh
        ElseIf adjectives.Contains(wordlower) Then
            druhfirst = prídmenadruh
        End If
        ' The pronoun check always runs, so a word already given a class can also receive the
        ' pronoun class.
        zamenasub(wordlower, wordfind, druhfirst, vzorfirst)
        If druhfirst <> String.Empty Then
            wordfind = True
        End If
    End Sub
    ''' <summary>
    ''' Appends to vzorfirst the position of every zamena set that contains the word, counting sets
    ''' from 0 in the dictionary's enumeration order, and appends zamenodruh once per such set. E.g.
    ''' a word only in the third set yields '2', and a word in the third and fifth sets yields '24'.
    ''' </summary>
    Public Sub zamenasub(ByVal wordlower As String, ByRef wordfind As Boolean, ByRef druhfirst As String, ByRef vzorfirst As String)
        Dim index As Integer = 0
        For Each [set] As String() In zamena.Values
            If [set].Contains(wordlower) Then
                vzorfirst += CStr(index)
                druhfirst += zamenodruh
                wordfind = True
            End If
            index += 1
        Next
    End Sub
    ''' <summary>
    ''' Maps a vzor that starts with a digit to kodzamen(CInt(vzor)). CChar looks only at the first
    ''' character and CInt converts the whole text, so '3' gives kodzamen(3); anything else leaves
    ''' druhslovne unchanged.
    ''' </summary>
    Public Sub kodzamensub(ByVal vzor As String, ByRef druhslovne As String)
        If Char.IsNumber(CChar(vzor)) Then
            druhslovne = kodzamen(CInt(vzor))
        End If
    End Sub
    ''' <summary>
    ''' Sets slovesnedruhyprisebe to whether the two words end in the same two characters, e.g.
    ''' 'chodil' and 'robil' both end in 'il'. wordlower needs at least two characters, while a
    ''' shorter wordoneback is compared whole.
    ''' </summary>
    Public Sub rovnakevzory(ByVal wordlower As String, ByVal wordoneback As String, ByRef slovesnedruhyprisebe As Boolean)
        Dim vzor1 As String = wordlower.Substring(wordlower.Length - 2)
        Dim vzor2 As String = wordoneback.Substring(Math.Max(0, wordoneback.Length - 2))
        If vzor1 = vzor2 Then
            slovesnedruhyprisebe = True
        Else
            slovesnedruhyprisebe = False
        End If
    End Sub
    ''' <summary>
    ''' Locates verbs relative to the last conjunction. verbafter becomes True when a verb index
    ''' lies strictly between lastspojkai and localwordi, and verbbefore when one lies beyond both.
    ''' With lastspojkai 2, localwordi 5 and verbi {3, 7}, both become True; with {1}, both become
    ''' False. A lastspojkai of 0 or less leaves both flags as the caller set them.
    ''' </summary>
    Public Sub verb_before_and_after(ByVal lastspojkai As Integer, ByVal localwordi As Integer, ByVal verbi As List(Of Integer), ByRef verbbefore As Boolean, ByRef verbafter As Boolean)
        If lastspojkai > 0 Then
            verbafter = verbi.Exists(Function(j) (j > lastspojkai) And (j < localwordi))
            verbbefore = verbi.Exists(Function(j) (j > lastspojkai) And (j > localwordi))
        End If
    End Sub
End Class
