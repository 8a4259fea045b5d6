' Lays out thirty numbered combo-character text boxes and two space-flag text boxes by pushing
' each to the back of its container's z-order and placing all of them at one shared vertical
' position, LocalTopForBigFont.
Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes over the same thirty-two controls, first z-order and then position. Each
    ''' control is named one by one, so a new numbered box is left untouched until a line is added
    ''' to both passes.
    ''' </summary>
    Private Sub SetTextBoxComboCharShow()
        '实现组合控件的lable和txt的show
        TextBoxComboChar_0.SendToBack()
        TextBoxComboChar_1.SendToBack()
        TextBoxComboChar_2.SendToBack()
        TextBoxComboChar_3.SendToBack()
        TextBoxComboChar_4.SendToBack()
        TextBoxComboChar_5.SendToBack()
        TextBoxComboChar_6.SendToBack()
        TextBoxComboChar_7.SendToBack()
        TextBoxComboChar_8.SendToBack()
        TextBoxComboChar_9.SendToBack()
        TextBoxComboChar_10.SendToBack()
        TextBoxComboChar_11.SendToBack()
        TextBoxComboChar_12.SendToBack()
        TextBoxComboChar_13.SendToBack()
        TextBoxComboChar_14.SendToBack()
        TextBoxComboChar_15.SendToBack()
        TextBoxComboChar_16.SendToBack()
        TextBoxComboChar_17.SendToBack()
        TextBoxComboChar_18.SendToBack()
        TextBoxComboChar_19.SendToBack()
        TextBoxComboChar_20.SendToBack()
        TextBoxComboChar_21.SendToBack()
        TextBoxComboChar_22.SendToBack()
        TextBoxComboChar_23.SendToBack()
        TextBoxComboChar_24.SendToBack()
        TextBoxComboChar_25.SendToBack()
        TextBoxComboChar_26.SendToBack()
        TextBoxComboChar_27.SendToBack()
        TextBoxComboChar_28.SendToBack()
        TextBoxComboChar_29.SendToBack()
        ' Sent last, the two space-flag boxes end up behind all thirty combo boxes.
        TextBoxShowSpaceFlag1.SendToBack()
        TextBoxShowSpaceFlag2.SendToBack()

        ' Only Top changes; Left and size stay as set elsewhere. LocalTopForBigFont is read when
        ' this runs, so it must already hold the wanted offset.
        TextBoxComboChar_0.Top = LocalTopForBigFont
        TextBoxComboChar_1.Top = LocalTopForBigFont
        TextBoxComboChar_2.Top = LocalTopForBigFont
        TextBoxComboChar_3.Top = LocalTopForBigFont
        TextBoxComboChar_4.Top = LocalTopForBigFont
        TextBoxComboChar_5.Top = LocalTopForBigFont
        TextBoxComboChar_6.Top = LocalTopForBigFont
        TextBoxComboChar_7.Top = LocalTopForBigFont
        TextBoxComboChar_8.Top = LocalTopForBigFont
        TextBoxComboChar_9.Top = LocalTopForBigFont
        TextBoxComboChar_10.Top = LocalTopForBigFont
        TextBoxComboChar_11.Top = LocalTopForBigFont
        TextBoxComboChar_12.Top = LocalTopForBigFont
        TextBoxComboChar_13.Top = LocalTopForBigFont
        TextBoxComboChar_14.Top = LocalTopForBigFont
        TextBoxComboChar_15.Top = LocalTopForBigFont
        TextBoxComboChar_16.Top = LocalTopForBigFont
        TextBoxComboChar_17.Top = LocalTopForBigFont
        TextBoxComboChar_18.Top = LocalTopForBigFont
        TextBoxComboChar_19.Top = LocalTopForBigFont
        TextBoxComboChar_20.Top = LocalTopForBigFont
        TextBoxComboChar_21.Top = LocalTopForBigFont
        TextBoxComboChar_22.Top = LocalTopForBigFont
        TextBoxComboChar_23.Top = LocalTopForBigFont
        TextBoxComboChar_24.Top = LocalTopForBigFont
        TextBoxComboChar_25.Top = LocalTopForBigFont
        TextBoxComboChar_26.Top = LocalTopForBigFont
        TextBoxComboChar_27.Top = LocalTopForBigFont
        TextBoxComboChar_28.Top = LocalTopForBigFont
        TextBoxComboChar_29.Top = LocalTopForBigFont
        ' The same Top keeps the space-flag boxes level with the combo boxes.
        TextBoxShowSpaceFlag1.Top = LocalTopForBigFont
        TextBoxShowSpaceFlag2.Top = LocalTopForBigFont
    End Sub

End Class
