' Builds a notice of characters missing from the font library, and computes where one text box
' lines up along a reference part's arc. FinishArcText reads the leftover-character strings held
' on Comput and writes the result to DrawText.TheNoFoundCharInLibStr. GetValueForAngleAlign gives
' a single position. It combines the part chosen by the box's RefAnglePartIndex, the global
' Comput.AlignMth, and the box's BlockAlignFromType and BlockAlignToType. Both methods only read
' shared settings on Comput and hold no state of their own.
Option Strict Off
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.BlockStyler
Imports Microsoft.Win32

Partial Public Class FormMain
    Inherits Form

    ' =======================文字成弧后处理==============================
    Private Sub FinishArcText()
        ' Cleared at the start of every call, so when no tip is needed, or text is not being drawn
        ' for real, the message stays empty instead of keeping the previous run's list.
        DrawText.TheNoFoundCharInLibStr = ""    ' 发现无效字符的提示
        ' =====================如果发现超出字库范围的字符，给出提示
        If Comput.GiveTip > 0 And Comput.DrawTextReallyNow Then
            ' Each of the ten zones adds two groups, class one then class two. Every label is
            ' appended even when its CharLeft string is empty, so the notice always shows all
            ' twenty headings in this fixed order.
            DrawText.TheNoFoundCharInLibStr = "发现超出字库范围的字符，已经统一用空格代替，具体情况如下：" + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "1.1 一区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft1_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "1.2 一区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft1_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "2.1 二区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft2_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "2.2 二区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft2_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "3.1 三区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft3_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "3.2 三区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft3_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "4.1 四区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft4_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "4.2 四区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft4_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "5.1 五区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft5_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "5.2 五区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft5_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "6.1 六区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft6_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "6.2 六区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft6_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "7.1 七区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft7_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "7.2 七区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft7_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "8.1 八区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft8_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "8.2 八区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft8_2 + vbCrLf + vbCrLf

            DrawText.TheNoFoundCharInLibStr += "9.1 九区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft9_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "9.2 九区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft9_2 + vbCrLf + vbCrLf

            ' Last group. Like every group, it ends with a blank line, so the finished message
            ' ends in two line breaks.
            DrawText.TheNoFoundCharInLibStr += "10.1 十区一类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft10_1 + vbCrLf + vbCrLf
            DrawText.TheNoFoundCharInLibStr += "10.2 十区二类字： "
            DrawText.TheNoFoundCharInLibStr += Comput.CharLeft10_2 + vbCrLf + vbCrLf
        End If
    End Sub

    ' ==================求该段文字的排列方向=========================
    Private Function GetValueForAngleAlign(ByVal ThisCurrentBox As Integer, ByVal FromPartLength As Double, ByVal FromPartRadius As Double) As Double
        ' These defaults match part 0, except the radius is fixed at 235. They are used unchanged
        ' only when RefPartIndex falls outside 0 to 9, and then 235 is the divisor in the arc
        ' rescaling below.
        Dim RealSelectPartWidth As Double = Comput.PartWidth1     ' 当前实际使用的部件宽
        Dim RealSelectRadius As Double = 235            ' 当前实际使用的部件半径
        Dim RealSelectTotalLength As Double = Comput.PL_ArcLenght(0)     ' 当前实际使用的进退刀位弧长
        Dim RealAlignXpos As Double        ' 排列基准位X坐标
        ' ThisCurrentBox counts from 1. Box 1 reads element 0 of TheTextFormatParam, and every
        ' later lookup in this function uses the same offset.
        Dim RefPartIndex As Integer = Comput.TheTextFormatParam(ThisCurrentBox - 1).RefAnglePartIndex    ' 排列方向所参考的部件

        ' =====================先选出参照的部件宽，用作计算参考长度
        Select Case RefPartIndex
            Case 0
                RealSelectPartWidth = Comput.PartWidth1
                RealSelectRadius = Comput.Radius_1
                RealSelectTotalLength = Comput.PL_ArcLenght(0)
            Case 1
                RealSelectPartWidth = Comput.PartWidth2
                RealSelectRadius = Comput.Radius_2
                RealSelectTotalLength = Comput.PL_ArcLenght(1)
            Case 2
                RealSelectPartWidth = Comput.PartWidth3
                RealSelectRadius = Comput.Radius_3
                RealSelectTotalLength = Comput.PL_ArcLenght(2)
            Case 3
                RealSelectPartWidth = Comput.PartWidth4
                RealSelectRadius = Comput.Radius_4
                RealSelectTotalLength = Comput.PL_ArcLenght(3)
            Case 4
                RealSelectPartWidth = Comput.PartWidth5
                RealSelectRadius = Comput.Radius_5
                RealSelectTotalLength = Comput.PL_ArcLenght(4)
            Case 5
                RealSelectPartWidth = Comput.PartWidth6
                RealSelectRadius = Comput.Radius_6
                RealSelectTotalLength = Comput.PL_ArcLenght(5)
            Case 6
                RealSelectPartWidth = Comput.PartWidth7
                RealSelectRadius = Comput.Radius_7
                RealSelectTotalLength = Comput.PL_ArcLenght(6)
            Case 7
                RealSelectPartWidth = Comput.PartWidth8
                RealSelectRadius = Comput.Radius_8
                RealSelectTotalLength = Comput.PL_ArcLenght(7)
            Case 8
                RealSelectPartWidth = Comput.PartWidth9
                RealSelectRadius = Comput.Radius_9
                RealSelectTotalLength = Comput.PL_ArcLenght(8)
            Case 9
                RealSelectPartWidth = Comput.PartWidth10
                RealSelectRadius = Comput.Radius_10
                RealSelectTotalLength = Comput.PL_ArcLenght(9)
        End Select

        ' =============计算曲线终端尺寸----------------------------
        If Comput.DrawTextToArc Then
            FromPartLength = FromPartLength * Comput.Radius_0 / FromPartRadius
            RealSelectPartWidth = RealSelectPartWidth * Comput.Radius_0 / RealSelectRadius
        End If

        ' ================算出字符排布基准线的位置
        RealAlignXpos = 0.0
        ' Each method shifts the same three anchors by half the box length. Example with total
        ' length 300 and FromPartLength 40: method 1 gives 300, 280, 260 for from-types 0, 1, 2.
        ' Methods 0 and 2 give 320, 300, 280. Method 3 gives 340, 320, 300.
        Select Case Comput.AlignMth
            Case 1
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 0) Then
                    ' 向上对齐
                    RealAlignXpos = (RealSelectTotalLength)
                End If
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 1) Then
                    ' 中心对齐
                    RealAlignXpos = (RealSelectTotalLength) - 0.5 * FromPartLength
                End If
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 2) Then
                    ' 向下对齐
                    RealAlignXpos = (RealSelectTotalLength) - FromPartLength
                End If
            ' Left and centred layouts share one rule, so the centre of the box (from-type 1) sits
            ' exactly on the reference arc length.
            Case 0, 2       ' 向左排列和居中排列
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 0) Then
                    ' 向上对齐
                    RealAlignXpos = (RealSelectTotalLength) + 0.5 * FromPartLength
                End If
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 1) Then
                    ' 中心对齐
                    RealAlignXpos = (RealSelectTotalLength)
                End If
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 2) Then
                    ' 向下对齐
                    RealAlignXpos = (RealSelectTotalLength) - 0.5 * FromPartLength
                End If
            ' Mirror of method 1: here from-type 2 lands on the arc length and the others move
            ' forward.
            Case 3
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 0) Then
                    ' 向上对齐
                    RealAlignXpos = (RealSelectTotalLength) + FromPartLength
                End If
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 1) Then
                    ' 中心对齐
                    RealAlignXpos = (RealSelectTotalLength) + 0.5 * FromPartLength
                End If
                If (Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignFromType = 2) Then
                    ' 向下对齐
                    RealAlignXpos = (RealSelectTotalLength)
                End If
        End Select

        ' =================最后算加上部件末端尺寸和起始偏差
        GetValueForAngleAlign = 0
        If Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignToType = 0 Then
            ' On an arc, RealSelectPartWidth here is already the rescaled width from above, not
            ' the raw part width.
            GetValueForAngleAlign = RealAlignXpos - 0.5 * RealSelectPartWidth
        End If
        If Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignToType = 1 Then
            GetValueForAngleAlign = RealAlignXpos
        End If
        If Comput.TheTextFormatParam(ThisCurrentBox - 1).BlockAlignToType = 2 Then
            GetValueForAngleAlign = RealAlignXpos + 0.5 * RealSelectPartWidth
        End If
    End Function
End Class
