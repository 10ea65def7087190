Module AchieveFunctionsModule

    ' ***  NodePathWords ***
    Public Function NodePathWords(ByVal nodepath As String)
        ' Reset first so words from an earlier, longer path never carry over. More than two
        ' backslashes matches no case and leaves all three empty.
        NodeFirstWord = "" : NodeSecondWord = "" : NodeThirdWord = ""
        Dim SearchStr As String, StartPos As Integer
        nodepath = nodepath.Trim
        Select Case nodepath.Count(Function(c) c = "\"c)
            Case 0
                NodeFirstWord = nodepath
            Case 1
                StartPos = InStr(nodepath, "\") : NodeFirstWord = Left(nodepath, StartPos - 1) : NodeFirstWord = NodeFirstWord.Trim
                StartPos = InStrRev(nodepath, "\") : Dim StrLen = Len(nodepath) - StartPos : NodeSecondWord = Right(nodepath, StrLen) : NodeSecondWord = NodeSecondWord.Trim
            Case 2
                ' These are zero-based positions, while InStr and Mid count from 1, hence the +2
                ' and -1 below.
                Dim indexes = nodepath.Select(Function(s, i) New With {.s = s, .i = i}).Where(Function(x) x.s = "\"c).Select(Function(x) x.i)
                StartPos = InStr(nodepath, "\") : NodeFirstWord = Left(nodepath, StartPos - 1) : NodeFirstWord = NodeFirstWord.Trim
                ' For "A\BC\D" the indexes are 1 and 4, so Mid(nodepath, 3, 2) gives "BC".
                Dim WordLen = indexes(1) - indexes(0) : NodeSecondWord = Mid(nodepath, indexes(0) + 2, WordLen - 1) : NodeSecondWord = NodeSecondWord.Trim
                StartPos = InStrRev(nodepath, "\") : Dim StrLen = Len(nodepath) - StartPos : NodeThirdWord = Right(nodepath, StrLen) : NodeThirdWord = NodeThirdWord.Trim
        End Select
    End Function

    ' ***  AchieveDataTableWords ***
    Public Function AchieveDataTableWords(ByVal AchieveDataTablePath As String)
        ' Reset first so earlier words never carry over. More than three ">" marks matches no case
        ' and leaves all four empty.
        AchPathFirstWord = "" : AchPathSecondWord = "" : AchPathThirdWord = "" : AchPathFourthWord = ""
        Dim StartPos As Integer, TotalLen As Integer, CalcLength As Integer
        AchieveDataTablePath = AchieveDataTablePath.Trim
        Select Case AchieveDataTablePath.Count(Function(c) c = ">"c)
            Case 0 ' No > symbol so first word only
                AchPathFirstWord = AchieveDataTablePath
            Case 1 ' One > symbol so first and second word
                StartPos = InStr(AchieveDataTablePath, ">") : AchPathFirstWord = Left(AchieveDataTablePath, StartPos - 1) : AchPathFirstWord = AchPathFirstWord.Trim
                StartPos = InStrRev(AchieveDataTablePath, ">") : Dim StrLen = Len(AchieveDataTablePath) - StartPos : AchPathSecondWord = Right(AchieveDataTablePath, StrLen) : AchPathSecondWord = AchPathSecondWord.Trim
            Case 2 ' Two > symbols so first, second and third words
                Dim indexes = AchieveDataTablePath.Select(Function(s, i) New With {.s = s, .i = i}).Where(Function(x) x.s = ">"c).Select(Function(x) x.i)
                StartPos = InStr(AchieveDataTablePath, ">") : AchPathFirstWord = Left(AchieveDataTablePath, StartPos - 1) : AchPathFirstWord = AchPathFirstWord.Trim
                ' The -2 also drops the character just before the second ">", so paths are
                ' expected as "A > B > C". There the indexes are 2 and 6, and Mid(path, 4, 2)
                ' gives " B" before trimming.
                CalcLength = indexes(1) - indexes(0) - 2 : AchPathSecondWord = Mid(AchieveDataTablePath, indexes(0) + 2, (CalcLength)) : AchPathSecondWord = AchPathSecondWord.Trim
                ' Mid stops at the last character, so a length past the end only returns the rest.
                TotalLen = Len(AchieveDataTablePath) - indexes(1) : AchPathThirdWord = Mid(AchieveDataTablePath, indexes(1) + 2, TotalLen) : AchPathThirdWord = AchPathThirdWord.Trim
            Case 3 ' Three > symbols so first, second, third and fourth words
                Dim indexes = AchieveDataTablePath.Select(Function(s, i) New With {.s = s, .i = i}).Where(Function(x) x.s = ">"c).Select(Function(x) x.i)
                StartPos = InStr(AchieveDataTablePath, ">") : AchPathFirstWord = Left(AchieveDataTablePath, StartPos - 1) : AchPathFirstWord = AchPathFirstWord.Trim
                CalcLength = indexes(1) - indexes(0) - 2 : AchPathSecondWord = Mid(AchieveDataTablePath, indexes(0) + 2, (CalcLength)) : AchPathSecondWord = AchPathSecondWord.Trim
                CalcLength = indexes(2) - indexes(1) - 2 : AchPathThirdWord = Mid(AchieveDataTablePath, indexes(1) + 2, (CalcLength)) : AchPathThirdWord = AchPathThirdWord.Trim
                ' TotalLen - 2 skips the character after the last ">", expected to be a space. "A
                ' > B > C > D" has it at 10, so Right(path, 1) gives "D".
                TotalLen = Len(AchieveDataTablePath) - indexes(2) : AchPathFourthWord = Right(AchieveDataTablePath, TotalLen - 2) : AchPathFourthWord = AchPathFourthWord.Trim
        End Select
    End Function

    ' ***  FirstWordNodePath ***
    Public Function FirstWordNodePath(ByVal nodepath As String) As String
        ' Input could be "Norrath"
        ' Input could be "Norrath\Statues of Veeshan"
        ' Input could be "Norrath\Action Figures\The Hundred-handed Dolls"
        Select Case nodepath.Count(Function(c) c = "\"c)
            Case 0
                NodeFirstWord = nodepath
            Case Else
                Dim StartPos As Integer = InStr(nodepath, "\") ' Find the first backslash and work out where that (StartPos) is as a position
                ' Unlike NodePathWords, nothing is trimmed here, so spaces beside the backslash
                ' stay in the word.
                NodeFirstWord = Left(nodepath, StartPos - 1)
        End Select
    End Function


    ' ***  SecondWordNodePath ***
    Public Function SecondWordNodePath(ByVal nodepath As String) As String
        ' Input could be "Norrath"
        ' Input could be "Norrath\Statues of Veeshan"
        ' Input could be "Norrath\Action Figures\The Hundred-handed Dolls"
        Select Case nodepath.Count(Function(c) c = "\"c)
            Case 1 ' See if only one "\" occurrence in the NODE path above
                Dim StartPos As Integer = InStrRev(nodepath, "\") ' Find the backslash and work out where that (StartPos) is as a position
                Dim StrLen = Len(nodepath) - StartPos ' Then subtract that start point (StartPos) from the total length of the word
                NodeSecondWord = Right(nodepath, StrLen)
            Case Is > 1 ' Or more than one "\" occurrence in the NODE path above
                ' To allow for three NODE path words like "Norrath\Action Figures\The Hundred-handed Dolls"
                Dim indexes = nodepath.Select(Function(s, i) New With {.s = s, .i = i}).Where(Function(x) x.s = "\"c).Select(Function(x) x.i)
                ' With three or more backslashes, only the text between the first two is taken.
                Dim WordLen = indexes(1) - indexes(0)
                NodeSecondWord = Mid(nodepath, indexes(0) + 2, WordLen - 1)
            ' NodeSecondWord is not cleared here, so it keeps its earlier value.
            Case Else ' Or zero as it should always be 1 to 3 as checked in subroutine calling this function
        End Select
    End Function

End Module
