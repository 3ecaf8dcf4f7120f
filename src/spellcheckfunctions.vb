#Region "Class TTDetails"
Module spellcheckfunctions
    Private Const cstRelativeDictPath As String = "dictionary.txt"
    ''' <summary>
    ''' Keeps letters, apostrophes and hyphens. Any other character returns "" unless it is the last
    ''' one, which is just dropped: "can't!" gives "can't", "a1b" gives "".
    ''' </summary>
    Public Function PrepForSpellCheck(ByVal strWord As String) As String

        Dim lngPos As Long
        Dim strPreppedWord As String = ""
        Dim strCurCharacter As String
        ' Here we strip out all invalid characters at the beginning and end of
        ' the word, leaving only valid, internal punctuation.
        ' If there's something invalid in the middle of the word, we return 0.
        Const strValidCharacters As String = _
          "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ'-"

        For lngPos = 1 To Len(strWord)
            strCurCharacter = Mid(strWord, CInt(lngPos), 1)
            If InStr(strValidCharacters, strCurCharacter) > 0 Then
                strPreppedWord = strPreppedWord & strCurCharacter
            Else
                If lngPos < Len(strWord) Then
                    strPreppedWord = ""
                    Exit For
                End If
            End If

        Next
        PrepForSpellCheck = strPreppedWord
    End Function
    ''' <summary>
    ''' Returns True for words of one character or less, for pure punctuation and for words starting
    ''' or ending with a digit; other words are looked up in frmMenu.strDictArray.
    ''' </summary>
    Public Function SpellCheck(ByVal strWord As String) As Boolean

        Dim lngFirst, lngLast, lngMiddle As Long
        Dim blnWordChecksOut As Boolean

        If Len(strWord) > 1 Then

            ' Strip off invalid characters from the beginning of the word.
            Do While InStr("[({""'", Mid(strWord, 1, 1)) > 0
                strWord = Mid(strWord, 2)
                ' The integer 1 converts to True, so a word of only punctuation passes.
                If strWord.Length = 0 Then Return 1
            Loop

            ' Strip off invalid characters from the end of the word
            ' and handle abbreviations.
            Do While InStr(")]}""';.,:?!" & vbLf & vbCr, Mid(strWord, strWord.Length, 1)) > 0
                strWord = Mid(strWord, 1, strWord.Length - 1)

                ' We have to check to make sure Len (strWord) > 0 because
                ' the original word could have just been punctuation, in
                ' which case the entire word will get stripped away.
                If strWord.Length = 0 Then Return 1
            Loop

            ' Strip off ending apostrophe-s for possessives.
            If strWord.EndsWith("'s") Then strWord = Mid(strWord, 1, strWord.Length - 2)

            ' Numbers aren't spell-checked.
            If InStr("0123456789", Mid(strWord, strWord.Length, 1)) > 0 Or _
            InStr("0123456789", Mid(strWord, 1, 1)) > 0 Then
                Return 1
            End If

            ' Now that we've gotten rid of the invalid characters, we'll
            ' make sure the word is in the dictionary.
            ' We do a binary search for the word.  Pretty cool, huh?
            blnWordChecksOut = False

            ' The search assumes strDictArray is sorted by its lowercase, trimmed text with
            ' apostrophes ignored; any other order makes lookups miss.
            lngFirst = LBound(frmMenu.strDictArray)
            lngLast = UBound(frmMenu.strDictArray)

            Do While lngFirst <= lngLast
                ' The bounds move to lngMiddle, not past it, so the range stops shrinking at two
                ' entries (say 4 and 5); both are checked here and the search ends.
                If lngLast - lngFirst <= 1 Then
                    If lcasetrim(frmMenu.strDictArray(CInt(lngFirst))) = lcasetrim(strWord) Or _
                          lcasetrim(frmMenu.strDictArray(CInt(lngLast))) = lcasetrim(strWord) Then
                        Return 1
                    Else
                        Return 0
                    End If
                End If

                lngMiddle = (lngFirst + lngLast) \ 2

                If lcasetrim(frmMenu.strDictArray(CInt(lngMiddle))) = lcasetrim(strWord) Then
                    blnWordChecksOut = True
                    Return 1
                End If

                ' Apostrophes are ignored only for ordering, so "can't" sorts as "cant", but the
                ' equality checks still need them.
                If lcasetrim(frmMenu.strDictArray(CInt(lngMiddle))).Replace("'", "") < lcasetrim(strWord).Replace("'", "") Then
                    lngFirst = lngMiddle
                Else
                    lngLast = lngMiddle
                End If
            Loop
        Else
            blnWordChecksOut = True
        End If

        Return blnWordChecksOut

    End Function
    ''' <summary>
    ''' Keeps the first letter in uppercase, then codes letters 2 to 7. Vowel pairs become letters,
    ''' others such as H and W are dropped, and a code equal to the previous one is skipped. "Baker"
    ''' gives "BA3A9". Length varies; nothing is padded.
    ''' </summary>
    Public Function soundex(ByVal strString As String) As String
        Dim lngPos As Long
        Dim strIndex As String
        ' ---------------------------------------------------------
        '  This code examines characters one through seven in
        '  the supplied string and returns the SoundEx equivalents.
        ' ---------------------------------------------------------
        Dim strSoundEx As String
        Dim strPos As String


        ' Soundex incorporates the first letter of the given
        ' word into its return value.
        strSoundEx = UCase(Left(strString, 1))


        For lngPos = 2 To IIf(Len(strString) > 7, 7, Len(strString))

            strPos = UCase(Mid(strString, CInt(lngPos), 1))
            Select Case strPos
                Case "B", "P" : strIndex = "1"
                Case "F", "V" : strIndex = "2"
                Case "C", "K" : strIndex = "3"
                Case "G", "J" : strIndex = "4"
                Case "Q", "X" : strIndex = "5"
                Case "D", "T" : strIndex = "6"
                Case "L" : strIndex = "7"
                Case "M", "N" : strIndex = "8"
                Case "R" : strIndex = "9"
                Case "S", "Z" : strIndex = "0"
                Case "A", "E" : strIndex = "A"
                Case "O", "U" : strIndex = "O"
                Case "Y", "I" : strIndex = "I"
                Case Else : strIndex = ""
            End Select
            If Right(strSoundEx, 1) <> strIndex Then strSoundEx = strSoundEx & strIndex

        Next

        ' Return SoundEx(strString).
        Return strSoundEx
    End Function
    ''' <summary>
    ''' Score is (3 - |m - n| + front matches + back matches) / (m + 3). "cat" against "cat" gives
    ''' (3 + 6) / 6 = 1.5; against "" it gives 0. A large length gap can make it negative.
    ''' </summary>
    Public Function WordSimilarity(ByVal strWord As String, ByVal strSimilarWord As String) As Double
        Dim i As Long
        Dim m As Long
        Dim n As Long
        Dim a As Long
        Dim b As Long
        Dim s As Long

        strWord = PrepForSpellCheck(strWord)

        If strWord <> "" Then

            m = Len(strWord)
            n = Len(strSimilarWord)

            ' This way, an exact match will return 1.
            a = 3
            b = m + a
            s = a - Math.Abs(m - n)

            For i = 1 To m
                If i <= n Then
                    If lcasetrim(Mid(strWord, CInt(i), 1)) = lcasetrim(Mid(strSimilarWord, CInt(i), 1)) Then
                        s = s + 1
                    End If

                    ' Takes the i-th character from the end of each word, so words of different
                    ' length are aligned at their ends.
                    If lcasetrim(Mid(strWord, CInt(m - i + 1), 1)) = lcasetrim(Mid(strSimilarWord, CInt(n - i + 1), 1)) Then
                        s = s + 1
                    End If
                End If
            Next

            WordSimilarity = s / b
        Else
            WordSimilarity = 0
        End If

        m = 0
        n = 0
        a = 0
        b = 0
        s = 0
        i = 0
    End Function
    ''' <summary>
    ''' Only the run of entries sharing the word's first letter is scanned, so the dictionary must
    ''' be grouped by first letter. Same-soundex words are gathered first, then looser matches; at
    ''' most 10 are kept, best score first.
    ''' </summary>
    Public Function Suggest(ByVal strWord As String) As String()
        If frmMenu.strDictArray Is Nothing = True Then Return Nothing
        Dim blnIsUpper As Boolean, strTmp As String
        Dim strSuggestions As String = ""
        Dim strExactMatches As String = ""
        Dim strSuggArray() As String = New String(0) {}
        Dim dblSimilarityRating() As Double = New Double(0) {}
        Dim dblCurSimilarityRating As Double
        Dim vntSuggestionVariant As Object
        Dim lngCounter, lngSuggestions As Long
        Dim lngMaxSuggestions As Long = 10
        Dim strCurSoundEx As String
        Dim intIndex As Integer

        blnIsUpper = Mid(strWord, 1, 1) = UCase(Mid(strWord, 1, 1))

        ' Find the first word that begins with the right letter.
        For lngCounter = 0 To UBound(frmMenu.strDictArray)

            If lcasetrim(Left(frmMenu.strDictArray(CInt(lngCounter)), 1)) = lcasetrim(Left(strWord, 1)) Then Exit For

        Next

        ' Brute-force check.
        strCurSoundEx = soundex(strWord)
        For lngCounter = lngCounter To UBound(frmMenu.strDictArray)
            If lcasetrim(Left(frmMenu.strDictArray(CInt(lngCounter)), 1)) <> lcasetrim(Left(strWord, 1)) Then
                Exit For
            End If
            If soundex(frmMenu.strDictArray(CInt(lngCounter))) = strCurSoundEx Then

                If strExactMatches & "" = "" Then
                    strExactMatches = frmMenu.strDictArray(CInt(lngCounter))
                Else
                    strExactMatches = strExactMatches & "|" & frmMenu.strDictArray(CInt(lngCounter))
                End If
            ElseIf FindSomewhere(soundex(frmMenu.strDictArray(CInt(lngCounter))), strCurSoundEx) Then
                If strSuggestions & "" = "" Then
                    strSuggestions = frmMenu.strDictArray(CInt(lngCounter))
                Else
                    strSuggestions = strSuggestions & "|" & frmMenu.strDictArray(CInt(lngCounter))
                End If
            End If
        Next

        ' The separator is always added, so the split array is never empty and holds at least one
        ' "".
        strSuggestions = strExactMatches & "|" & strSuggestions

        Dim strSuggArrayTmp As String() = Split(strSuggestions, "|")
        If UBound(strSuggArrayTmp) < lngMaxSuggestions Then
            lngSuggestions = UBound(strSuggArrayTmp) 'First element of array is "".
        Else
            lngSuggestions = lngMaxSuggestions - 1
        End If
        ' Insertion sort: fast enough for our purposes.
        ' Since fill is "", the first array element will be an
        ' empty string and get sorted to the bottom.
        If UBound(strSuggArrayTmp) > 0 Then
            ReDim Preserve strSuggArray(lngSuggestions)
            ReDim Preserve dblSimilarityRating(lngSuggestions)

        End If

        ' In a For Each loop, user-defined variants are required.
        For Each vntSuggestionVariant In strSuggArrayTmp

            ' Sort as we add.
            dblCurSimilarityRating = WordSimilarity(CStr(strWord), CStr(vntSuggestionVariant))

            ' Slides the new entry up from the bottom slot, shifting lower-rated ones down, and
            ' stops at the first slot rated at least as high. Ratings start at 0, so scores of 0
            ' or below are never kept.
            For lngCounter = lngSuggestions To 0 Step -1

                If dblCurSimilarityRating <= dblSimilarityRating(CInt(lngCounter)) Then Exit For

                If lngCounter < lngSuggestions Then
                    strSuggArray(CInt(lngCounter + 1)) = strSuggArray(CInt(lngCounter))
                    dblSimilarityRating(CInt(lngCounter + 1)) = dblSimilarityRating(CInt(lngCounter))
                End If
                strSuggArray(CInt(lngCounter)) = lcasetrim(vntSuggestionVariant)
                dblSimilarityRating(CInt(lngCounter)) = dblCurSimilarityRating
            Next

        Next

        ' A first character with no lowercase form, such as a digit, also counts as upper case
        ' here.
        If blnIsUpper = True Then
            For lngCounter = LBound(strSuggArray) To UBound(strSuggArray)
                strSuggArray(CInt(lngCounter)) = StrConv(strSuggArray(CInt(lngCounter)), VbStrConv.ProperCase)
            Next
        End If

        Suggest = strSuggArray
    End Function


    Public Function lcasetrim(ByVal str As String) As String
        ' String-manipulation functions.
        Dim strTemp As String
        strTemp = LCase(str)
        strTemp = Trim(strTemp)

        lcasetrim = strTemp
    End Function
    ''' <summary>
    ''' Counts how many characters of w appear in order within d. Returns True if more than four
    ''' match or all of w does, so an empty w is always True. "BA3A9" in "BA39" matches three, so
    ''' False.
    ''' </summary>
    Private Function FindSomewhere(ByVal d As String, ByVal w As String) As Boolean
        ' This performs a weak sort of similarity comparison between
        ' a soundex and a string.
        Dim i As Integer, j As Integer
        Dim intCorrect As Integer
        j = 1

        For i = 1 To Len(d)

            If Mid(w, j, 1) = Mid(d, i, 1) Then
                intCorrect += 1
                j += 1
                If j > Len(w) Then Exit For
            End If
        Next i

        ' We only check half the letters or the entire word if it's smaller than that.
        If intCorrect > 4 Or intCorrect = Len(w) Then
            FindSomewhere = True
        Else
            FindSomewhere = False
        End If
    End Function
End Module
#End Region
