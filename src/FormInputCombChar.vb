' Builds a substitution table that maps runs of characters from a source string to consecutive
' single characters. On load, the shared CombStringBridge loses its line breaks and is doubled
' into ThisIniStr, and its distinct characters are collected. When the user picks a run length and
' a first character, the click handler rebuilds that character set and one SubCreatComb routine
' appends "run=char" lines to NewCombString for the text box. OK hands the text box back through
' CombStringRTB3Bridge, and Cancel empties it. Option Compare Text makes the = and <> string tests
' in this class case-insensitive.
Option Compare Text

Public Class FormInputCombChar
    ''' <summary>
    ''' ThisCombChar holds the distinct source characters in slots 0 to ThisCombIndex. ThisCombIndex
    ''' is -1 when there are none, which makes every SubCreatComb loop run zero times.
    ''' </summary>
    Dim ThisCombChar(0 To 999) As String, ThisCombIndex As Integer = 0, ThisCombCount As Integer = -1
    Dim ThisIniStr As String = "", ThisIniAscW As Int32 = 33
    Dim NewCombString As String
    Private Sub FormInputCombChar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ThisStr As String = "", ThisIndex As Integer
        TextBoxNewCombString.Text = CombStringRTB3Bridge
        CombStringBridge = CombStringBridge.Replace(vbLf, "")
        CombStringBridge = CombStringBridge.Replace(vbCr, "")
        ' The doubled string lets Contains find runs that wrap from the end back to the start. For
        ' example, "abc" becomes "abcabc", so "ca" counts as present.
        ThisIniStr = CombStringBridge + CombStringBridge
        GetCombinChar(CombStringBridge)
        ' The combo box index is zero-based, while the run length starts at 1.
        ComboBoxCombCharLength.SelectedIndex = CombStringLength - 1
        TextBoxNewCombChar.Text = NewCombFirstChar
        ' With existing input, each TheCombinChar entry is shown as "CombinChar=AllInOne" on its
        ' own line, replacing the raw text set above.
        If CombStringRTB3Bridge <> "" Then
            ThisStr = TheCombinChar(0).CombinChar + "=" + TheCombinChar(0).AllInOne
            For ThisIndex = 1 To TheCombinChar.Length - 1
                ThisStr += vbCrLf + TheCombinChar(ThisIndex).CombinChar + "=" + TheCombinChar(ThisIndex).AllInOne
            Next
            TextBoxNewCombString.Text = ThisStr
        End If
        TextBoxNewCombString.SelectAll()
        TextBoxNewCombString.DeselectAll()
        NewCombString = ""
    End Sub
    ''' <summary>
    ''' Fills ThisCombChar with each character of ThisStr once, in order of first appearance, then
    ''' sorts that filled prefix. For example, "abca" yields a, b, c and ThisCombIndex 2.
    ''' </summary>
    Private Sub GetCombinChar(ByVal ThisStr As String)
        Dim ThisChar As String, MaxIndex As Integer = 0, ThisStrLength As Integer = 0,
                ThisStrFound As Boolean = False, ThisIndex As Integer = 0, ThisIndex1 As Integer = 0
        ThisStrLength = ThisStr.Length - 1
        ' An empty string leaves the array untouched and marks the set empty with -1.
        If ThisStrLength < 0 Then
            ThisCombCount = -1
            ThisCombIndex = -1
            Exit Sub
        End If
        ' This refuses strings of 1001 or more characters. Shorter strings can have at most 1000
        ' distinct characters, so they always fit the array.
        If ThisStrLength >= 1000 Then
            ThisCombCount = -1
            ThisCombIndex = -1
            Exit Sub
        End If
        ' Indexing a string returns a Char, which is widened to a one-character String here.
        ThisCombChar(0) = ThisStr(0)
        MaxIndex = 0
        If ThisStrLength >= 1 Then
            For ThisIndex = 1 To ThisStrLength
                ThisChar = ThisStr.Substring(ThisIndex, 1)
                ThisStrFound = False
                For ThisIndex1 = 0 To MaxIndex
                    ' StrComp compares in binary mode here, so characters differing only in case
                    ' count as separate entries, matching the case-sensitive Contains checks.
                    If StrComp(ThisChar, ThisCombChar(ThisIndex1), CompareMethod.Binary) = 0 Then
                        ThisStrFound = True
                        Exit For
                    End If
                Next
                If ThisStrFound = False Then
                    MaxIndex += 1
                    ThisCombChar(MaxIndex) = ThisChar
                End If
            Next
        End If
        ThisCombIndex = MaxIndex
        ' Only the filled prefix is sorted, so leftover entries from an earlier, longer call stay
        ' out of the order.
        Array.Sort(ThisCombChar, 0, ThisCombIndex + 1)
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' An empty bridge tells the caller that nothing was accepted.
        CombStringRTB3Bridge = ""
        Me.Close()
    End Sub
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        CombStringRTB3Bridge = TextBoxNewCombString.Text
        Me.Close()
    End Sub
    ''' <summary>
    ''' Maps each distinct character to consecutive code points. For example, with a, b, c and first
    ''' character "A" (65), it gives a=A, b=B and c=C. Every line starts with vbCrLf, and the click
    ''' handler strips the first one.
    ''' </summary>
    Private Sub SubCreatComb_1(ByVal FirstAscw As Int32)
        Dim ThisIndex As Integer
        For ThisIndex = 0 To ThisCombIndex
            NewCombString += vbCrLf + ThisCombChar(ThisIndex) + "=" + ChrW(FirstAscw + ThisIndex)
        Next
    End Sub
    ''' <summary>
    ''' Tries all ordered pairs of distinct characters (n² of them) and keeps only those that occur
    ''' in ThisIniStr, numbering the kept pairs consecutively from FirstAscw. The three-, four- and
    ''' five-character versions below do the same with n³, n⁴ and n⁵ tries.
    ''' </summary>
    Private Sub SubCreatComb_2(ByVal FirstAscw As Int32)
        Dim ThisIndex1 As Integer, ThisIndex2 As Integer, ThisStr As String = "", CombCount As Integer = -1
        For ThisIndex1 = 0 To ThisCombIndex
            For ThisIndex2 = 0 To ThisCombIndex
                ThisStr = ThisCombChar(ThisIndex1) + ThisCombChar(ThisIndex2)
                ' Contains is ordinal and case-sensitive. For example, with source "ab",
                ' ThisIniStr is "abab", so ab and ba are kept while aa and bb are dropped.
                If ThisIniStr.Contains(ThisStr) Then
                    CombCount += 1
                    NewCombString += vbCrLf + ThisStr + "=" + ChrW(FirstAscw + CombCount)
                End If
            Next
        Next
    End Sub
    Private Sub SubCreatComb_3(ByVal FirstAscw As Int32)
        Dim ThisIndex1 As Integer, ThisIndex2 As Integer, ThisIndex3 As Integer, ThisStr As String = "", CombCount As Integer = -1
        For ThisIndex1 = 0 To ThisCombIndex
            For ThisIndex2 = 0 To ThisCombIndex
                For ThisIndex3 = 0 To ThisCombIndex
                    ThisStr = ThisCombChar(ThisIndex1) + ThisCombChar(ThisIndex2) + ThisCombChar(ThisIndex3)
                    If ThisIniStr.Contains(ThisStr) Then
                        CombCount += 1
                        NewCombString += vbCrLf + ThisStr + "=" + ChrW(FirstAscw + CombCount)
                    End If
                Next
            Next
        Next
    End Sub
    Private Sub SubCreatComb_4(ByVal FirstAscw As Int32)
        Dim ThisIndex1 As Integer, ThisIndex2 As Integer, ThisIndex3 As Integer, ThisIndex4 As Integer
        Dim ThisStr As String = "", CombCount As Integer = -1
        For ThisIndex1 = 0 To ThisCombIndex
            For ThisIndex2 = 0 To ThisCombIndex
                For ThisIndex3 = 0 To ThisCombIndex
                    For ThisIndex4 = 0 To ThisCombIndex
                        ThisStr = ThisCombChar(ThisIndex1) + ThisCombChar(ThisIndex2) + ThisCombChar(ThisIndex3) + ThisCombChar(ThisIndex4)
                        If ThisIniStr.Contains(ThisStr) Then
                            CombCount += 1
                            NewCombString += vbCrLf + ThisStr + "=" + ChrW(FirstAscw + CombCount)
                        End If
                    Next
                Next
            Next
        Next
    End Sub
    Private Sub SubCreatComb_5(ByVal FirstAscw As Int32)
        Dim ThisIndex1 As Integer, ThisIndex2 As Integer, ThisIndex3 As Integer, ThisIndex4 As Integer, ThisIndex5 As Integer
        Dim ThisStr As String = "", CombCount As Integer = -1
        For ThisIndex1 = 0 To ThisCombIndex
            For ThisIndex2 = 0 To ThisCombIndex
                For ThisIndex3 = 0 To ThisCombIndex
                    For ThisIndex4 = 0 To ThisCombIndex
                        For ThisIndex5 = 0 To ThisCombIndex
                            ThisStr = ThisCombChar(ThisIndex1) + ThisCombChar(ThisIndex2) + ThisCombChar(ThisIndex3) + ThisCombChar(ThisIndex4) + ThisCombChar(ThisIndex5)
                            If ThisIniStr.Contains(ThisStr) Then
                                CombCount += 1
                                NewCombString += vbCrLf + ThisStr + "=" + ChrW(FirstAscw + CombCount)
                            End If
                        Next
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads the chosen run length and first character, rebuilds the character set and regenerates
    ''' the whole table.
    ''' </summary>
    Private Sub ButtonCreatNewComb_Click(sender As Object, e As EventArgs) Handles ButtonCreatNewComb.Click
        CombStringLength = ComboBoxCombCharLength.SelectedIndex + 1
        NewCombFirstChar = TextBoxNewCombChar.Text
        ' AscW raises an error on an empty box, so that case is refused first. MaxLength 1 means only one character is ever read.
        If NewCombFirstChar = "" Then
            MsgBox("出现错误！")
            Exit Sub
        End If
        ThisIniAscW = AscW(NewCombFirstChar)
        ' The set is rebuilt because a length error from an earlier call could have left
        ' ThisCombIndex at -1. ThisIniStr is not recomputed; it still comes from the load step.
        GetCombinChar(CombStringBridge)
        NewCombString = ""
        Try
            Select Case CombStringLength
                Case 1
                    SubCreatComb_1(ThisIniAscW)
                Case 2
                    SubCreatComb_2(ThisIniAscW)
                Case 3
                    SubCreatComb_3(ThisIniAscW)
                Case 4
                    SubCreatComb_4(ThisIniAscW)
                Case 5
                    SubCreatComb_5(ThisIniAscW)
                ' A combo box with no selection gives SelectedIndex -1 and thus length 0, which
                ' lands here.
                Case Else
                    MsgBox("出现错误！")
                    Exit Sub
            End Select
        Catch ex As ArgumentException
            MsgBox("出现错误！")
            Exit Sub
        End Try
        ' Removes the two-character vbCrLf that every generator puts before its first line.
        If NewCombString.StartsWith(vbCrLf, StringComparison.CurrentCulture) Then
            NewCombString = NewCombString.Substring(2)
        End If
        TextBoxNewCombString.Text = NewCombString
    End Sub
End Class
