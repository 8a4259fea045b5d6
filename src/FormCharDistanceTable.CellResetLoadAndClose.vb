Option Compare Text
Option Explicit On

Imports NXOpen
Imports NXOpen.UF
Imports System.Drawing.Drawing2D
Imports NXOpen.Utilities
Imports System.Drawing.Imaging

Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every spacing cell to "0" with default colours. Handlers are detached first so that
    ''' writing "0" does not fire the per-cell TextChanged logic 61 times. Removing a handler that
    ''' is not attached does nothing, and each pass removes one subscription before adding one, so
    ''' repeated calls never stack handlers.
    ''' </summary>
    Private Sub SetTextBoxIni()
        ' Removing first means the writes of "0" below reach no handler. If TextBox_12 were still
        ' attached while cells 12 and 13 showed "A" and "V", writing "0" would store 0 / scale = 0
        ' at TheTransCombStrValue(65, 86) whenever RangeInAscii accepts that pair. So this reset
        ' changes only what the cells show, never the tables.
        RemoveHandler TextBox_0.TextChanged, AddressOf TextBox_0_TextChanged
        RemoveHandler TextBox_1.TextChanged, AddressOf TextBox_1_TextChanged
        RemoveHandler TextBox_2.TextChanged, AddressOf TextBox_2_TextChanged
        RemoveHandler TextBox_3.TextChanged, AddressOf TextBox_3_TextChanged
        RemoveHandler TextBox_4.TextChanged, AddressOf TextBox_4_TextChanged
        RemoveHandler TextBox_5.TextChanged, AddressOf TextBox_5_TextChanged
        RemoveHandler TextBox_6.TextChanged, AddressOf TextBox_6_TextChanged
        RemoveHandler TextBox_7.TextChanged, AddressOf TextBox_7_TextChanged
        RemoveHandler TextBox_8.TextChanged, AddressOf TextBox_8_TextChanged
        RemoveHandler TextBox_9.TextChanged, AddressOf TextBox_9_TextChanged

        ' Each cell has one line in each of the three blocks (remove, reset, add). A cell listed
        ' in the add block but missing here would gain one more subscription on every call, so
        ' each edit would be stored once per subscription. A cell listed here but missing from the
        ' add block would stop storing edits after the first reset.
        RemoveHandler TextBox_10.TextChanged, AddressOf TextBox_10_TextChanged
        RemoveHandler TextBox_11.TextChanged, AddressOf TextBox_11_TextChanged
        RemoveHandler TextBox_12.TextChanged, AddressOf TextBox_12_TextChanged
        RemoveHandler TextBox_13.TextChanged, AddressOf TextBox_13_TextChanged
        RemoveHandler TextBox_14.TextChanged, AddressOf TextBox_14_TextChanged
        RemoveHandler TextBox_15.TextChanged, AddressOf TextBox_15_TextChanged
        RemoveHandler TextBox_16.TextChanged, AddressOf TextBox_16_TextChanged
        RemoveHandler TextBox_17.TextChanged, AddressOf TextBox_17_TextChanged
        RemoveHandler TextBox_18.TextChanged, AddressOf TextBox_18_TextChanged
        RemoveHandler TextBox_19.TextChanged, AddressOf TextBox_19_TextChanged

        RemoveHandler TextBox_20.TextChanged, AddressOf TextBox_20_TextChanged
        RemoveHandler TextBox_21.TextChanged, AddressOf TextBox_21_TextChanged
        RemoveHandler TextBox_22.TextChanged, AddressOf TextBox_22_TextChanged
        RemoveHandler TextBox_23.TextChanged, AddressOf TextBox_23_TextChanged
        RemoveHandler TextBox_24.TextChanged, AddressOf TextBox_24_TextChanged
        RemoveHandler TextBox_25.TextChanged, AddressOf TextBox_25_TextChanged
        RemoveHandler TextBox_26.TextChanged, AddressOf TextBox_26_TextChanged
        RemoveHandler TextBox_27.TextChanged, AddressOf TextBox_27_TextChanged
        RemoveHandler TextBox_28.TextChanged, AddressOf TextBox_28_TextChanged
        RemoveHandler TextBox_29.TextChanged, AddressOf TextBox_29_TextChanged

        ' TextBox_30 is the final pair cell, matching characters 30 and 31.
        RemoveHandler TextBox_30.TextChanged, AddressOf TextBox_30_TextChanged

        ' There are 31 char-pair cells (TextBox_0 to TextBox_30), all set to the same default text
        ' and colours.
        TextBox_0.BackColor = LocalDefaultControlBackColor
        ' Only the value cells are recoloured here. The scale used when storing comes from the
        ' ForeColor of the TextBoxShowChar cells, which this method leaves unchanged.
        TextBox_0.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_0.Text = "0"
        TextBox_1.BackColor = LocalDefaultControlBackColor
        TextBox_1.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_1.Text = "0"
        TextBox_2.BackColor = LocalDefaultControlBackColor
        TextBox_2.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_2.Text = "0"
        TextBox_3.BackColor = LocalDefaultControlBackColor
        TextBox_3.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_3.Text = "0"
        TextBox_4.BackColor = LocalDefaultControlBackColor
        TextBox_4.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_4.Text = "0"
        TextBox_5.BackColor = LocalDefaultControlBackColor
        TextBox_5.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_5.Text = "0"
        TextBox_6.BackColor = LocalDefaultControlBackColor
        TextBox_6.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_6.Text = "0"
        TextBox_7.BackColor = LocalDefaultControlBackColor
        TextBox_7.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_7.Text = "0"
        TextBox_8.BackColor = LocalDefaultControlBackColor
        TextBox_8.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_8.Text = "0"
        TextBox_9.BackColor = LocalDefaultControlBackColor
        TextBox_9.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_9.Text = "0"

        ' Cells 10 to 19 repeat the same three writes, and the grouping by tens has no effect on
        ' behaviour.
        TextBox_10.BackColor = LocalDefaultControlBackColor
        TextBox_10.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_10.Text = "0"
        TextBox_11.BackColor = LocalDefaultControlBackColor
        TextBox_11.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_11.Text = "0"
        TextBox_12.BackColor = LocalDefaultControlBackColor
        TextBox_12.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_12.Text = "0"
        TextBox_13.BackColor = LocalDefaultControlBackColor
        TextBox_13.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_13.Text = "0"
        TextBox_14.BackColor = LocalDefaultControlBackColor
        TextBox_14.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_14.Text = "0"
        TextBox_15.BackColor = LocalDefaultControlBackColor
        TextBox_15.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_15.Text = "0"
        TextBox_16.BackColor = LocalDefaultControlBackColor
        TextBox_16.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_16.Text = "0"
        TextBox_17.BackColor = LocalDefaultControlBackColor
        TextBox_17.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_17.Text = "0"
        TextBox_18.BackColor = LocalDefaultControlBackColor
        TextBox_18.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_18.Text = "0"
        TextBox_19.BackColor = LocalDefaultControlBackColor
        TextBox_19.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_19.Text = "0"

        ' Colour changes raise their own changed events, not TextChanged, so only the Text write
        ' in each trio would reach a handler.
        TextBox_20.BackColor = LocalDefaultControlBackColor
        TextBox_20.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_20.Text = "0"
        TextBox_21.BackColor = LocalDefaultControlBackColor
        TextBox_21.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_21.Text = "0"
        TextBox_22.BackColor = LocalDefaultControlBackColor
        TextBox_22.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_22.Text = "0"
        TextBox_23.BackColor = LocalDefaultControlBackColor
        TextBox_23.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_23.Text = "0"
        TextBox_24.BackColor = LocalDefaultControlBackColor
        TextBox_24.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_24.Text = "0"
        TextBox_25.BackColor = LocalDefaultControlBackColor
        TextBox_25.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_25.Text = "0"
        TextBox_26.BackColor = LocalDefaultControlBackColor
        TextBox_26.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_26.Text = "0"
        TextBox_27.BackColor = LocalDefaultControlBackColor
        TextBox_27.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_27.Text = "0"
        TextBox_28.BackColor = LocalDefaultControlBackColor
        TextBox_28.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_28.Text = "0"
        TextBox_29.BackColor = LocalDefaultControlBackColor
        TextBox_29.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_29.Text = "0"

        ' After this write all 31 pair cells read "0", while the characters shown in the
        ' TextBoxShowChar cells are untouched.
        TextBox_30.BackColor = LocalDefaultControlBackColor
        TextBox_30.ForeColor = LocalDefaultTextBoxForeColor
        TextBox_30.Text = "0"

        ' Handlers are reattached only after all values are written, so later user edits fire them
        ' again.
        AddHandler TextBox_0.TextChanged, AddressOf TextBox_0_TextChanged
        AddHandler TextBox_1.TextChanged, AddressOf TextBox_1_TextChanged
        AddHandler TextBox_2.TextChanged, AddressOf TextBox_2_TextChanged
        AddHandler TextBox_3.TextChanged, AddressOf TextBox_3_TextChanged
        AddHandler TextBox_4.TextChanged, AddressOf TextBox_4_TextChanged
        AddHandler TextBox_5.TextChanged, AddressOf TextBox_5_TextChanged
        AddHandler TextBox_6.TextChanged, AddressOf TextBox_6_TextChanged
        AddHandler TextBox_7.TextChanged, AddressOf TextBox_7_TextChanged
        AddHandler TextBox_8.TextChanged, AddressOf TextBox_8_TextChanged
        AddHandler TextBox_9.TextChanged, AddressOf TextBox_9_TextChanged

        ' From this point each reattached pair cell stores edits again, although the
        ' combined-space cells below are still detached.
        AddHandler TextBox_10.TextChanged, AddressOf TextBox_10_TextChanged
        AddHandler TextBox_11.TextChanged, AddressOf TextBox_11_TextChanged
        AddHandler TextBox_12.TextChanged, AddressOf TextBox_12_TextChanged
        AddHandler TextBox_13.TextChanged, AddressOf TextBox_13_TextChanged
        AddHandler TextBox_14.TextChanged, AddressOf TextBox_14_TextChanged
        AddHandler TextBox_15.TextChanged, AddressOf TextBox_15_TextChanged
        AddHandler TextBox_16.TextChanged, AddressOf TextBox_16_TextChanged
        AddHandler TextBox_17.TextChanged, AddressOf TextBox_17_TextChanged
        AddHandler TextBox_18.TextChanged, AddressOf TextBox_18_TextChanged
        AddHandler TextBox_19.TextChanged, AddressOf TextBox_19_TextChanged

        AddHandler TextBox_20.TextChanged, AddressOf TextBox_20_TextChanged
        AddHandler TextBox_21.TextChanged, AddressOf TextBox_21_TextChanged
        AddHandler TextBox_22.TextChanged, AddressOf TextBox_22_TextChanged
        AddHandler TextBox_23.TextChanged, AddressOf TextBox_23_TextChanged
        AddHandler TextBox_24.TextChanged, AddressOf TextBox_24_TextChanged
        AddHandler TextBox_25.TextChanged, AddressOf TextBox_25_TextChanged
        AddHandler TextBox_26.TextChanged, AddressOf TextBox_26_TextChanged
        AddHandler TextBox_27.TextChanged, AddressOf TextBox_27_TextChanged
        AddHandler TextBox_28.TextChanged, AddressOf TextBox_28_TextChanged
        AddHandler TextBox_29.TextChanged, AddressOf TextBox_29_TextChanged

        ' The combined-space writes below raise no TextChanged on any TextBox_N, so having the
        ' pair handlers back already does not change the tables.
        AddHandler TextBox_30.TextChanged, AddressOf TextBox_30_TextChanged

        ' The combined-space cells follow the same detach, reset, reattach order, but there are 30
        ' of them (TextBoxComboChar_0 to TextBoxComboChar_29).
        RemoveHandler TextBoxComboChar_0.TextChanged, AddressOf TextBoxComboChar_0_TextChanged
        ' These are detached for the same reason as the pair cells. Writing "0" to
        ' TextBoxComboChar_10 while "A", " ", "B" sit in cells 10 to 12 would otherwise set
        ' TheTransCombSpaceValue(65, 66) to 0.
        RemoveHandler TextBoxComboChar_1.TextChanged, AddressOf TextBoxComboChar_1_TextChanged
        RemoveHandler TextBoxComboChar_2.TextChanged, AddressOf TextBoxComboChar_2_TextChanged
        RemoveHandler TextBoxComboChar_3.TextChanged, AddressOf TextBoxComboChar_3_TextChanged
        RemoveHandler TextBoxComboChar_4.TextChanged, AddressOf TextBoxComboChar_4_TextChanged
        RemoveHandler TextBoxComboChar_5.TextChanged, AddressOf TextBoxComboChar_5_TextChanged
        RemoveHandler TextBoxComboChar_6.TextChanged, AddressOf TextBoxComboChar_6_TextChanged
        RemoveHandler TextBoxComboChar_7.TextChanged, AddressOf TextBoxComboChar_7_TextChanged
        RemoveHandler TextBoxComboChar_8.TextChanged, AddressOf TextBoxComboChar_8_TextChanged
        RemoveHandler TextBoxComboChar_9.TextChanged, AddressOf TextBoxComboChar_9_TextChanged

        RemoveHandler TextBoxComboChar_10.TextChanged, AddressOf TextBoxComboChar_10_TextChanged
        RemoveHandler TextBoxComboChar_11.TextChanged, AddressOf TextBoxComboChar_11_TextChanged
        RemoveHandler TextBoxComboChar_12.TextChanged, AddressOf TextBoxComboChar_12_TextChanged
        RemoveHandler TextBoxComboChar_13.TextChanged, AddressOf TextBoxComboChar_13_TextChanged
        RemoveHandler TextBoxComboChar_14.TextChanged, AddressOf TextBoxComboChar_14_TextChanged
        RemoveHandler TextBoxComboChar_15.TextChanged, AddressOf TextBoxComboChar_15_TextChanged
        RemoveHandler TextBoxComboChar_16.TextChanged, AddressOf TextBoxComboChar_16_TextChanged
        RemoveHandler TextBoxComboChar_17.TextChanged, AddressOf TextBoxComboChar_17_TextChanged
        RemoveHandler TextBoxComboChar_18.TextChanged, AddressOf TextBoxComboChar_18_TextChanged
        RemoveHandler TextBoxComboChar_19.TextChanged, AddressOf TextBoxComboChar_19_TextChanged

        RemoveHandler TextBoxComboChar_20.TextChanged, AddressOf TextBoxComboChar_20_TextChanged
        RemoveHandler TextBoxComboChar_21.TextChanged, AddressOf TextBoxComboChar_21_TextChanged
        RemoveHandler TextBoxComboChar_22.TextChanged, AddressOf TextBoxComboChar_22_TextChanged
        RemoveHandler TextBoxComboChar_23.TextChanged, AddressOf TextBoxComboChar_23_TextChanged
        RemoveHandler TextBoxComboChar_24.TextChanged, AddressOf TextBoxComboChar_24_TextChanged
        RemoveHandler TextBoxComboChar_25.TextChanged, AddressOf TextBoxComboChar_25_TextChanged
        RemoveHandler TextBoxComboChar_26.TextChanged, AddressOf TextBoxComboChar_26_TextChanged
        RemoveHandler TextBoxComboChar_27.TextChanged, AddressOf TextBoxComboChar_27_TextChanged
        RemoveHandler TextBoxComboChar_28.TextChanged, AddressOf TextBoxComboChar_28_TextChanged
        RemoveHandler TextBoxComboChar_29.TextChanged, AddressOf TextBoxComboChar_29_TextChanged

        ' The combined-space cells get the same default colours as the pair cells, so both kinds
        ' look alike after a reset.
        TextBoxComboChar_0.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_0.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_0.Text = "0"

        TextBoxComboChar_1.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_1.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_1.Text = "0"
        TextBoxComboChar_2.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_2.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_2.Text = "0"
        TextBoxComboChar_3.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_3.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_3.Text = "0"
        TextBoxComboChar_4.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_4.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_4.Text = "0"
        TextBoxComboChar_5.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_5.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_5.Text = "0"
        TextBoxComboChar_6.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_6.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_6.Text = "0"
        TextBoxComboChar_7.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_7.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_7.Text = "0"
        TextBoxComboChar_8.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_8.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_8.Text = "0"
        TextBoxComboChar_9.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_9.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_9.Text = "0"

        TextBoxComboChar_10.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_10.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_10.Text = "0"
        TextBoxComboChar_11.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_11.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_11.Text = "0"
        TextBoxComboChar_12.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_12.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_12.Text = "0"
        TextBoxComboChar_13.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_13.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_13.Text = "0"
        TextBoxComboChar_14.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_14.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_14.Text = "0"
        TextBoxComboChar_15.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_15.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_15.Text = "0"
        TextBoxComboChar_16.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_16.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_16.Text = "0"
        TextBoxComboChar_17.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_17.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_17.Text = "0"
        TextBoxComboChar_18.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_18.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_18.Text = "0"
        TextBoxComboChar_19.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_19.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_19.Text = "0"

        TextBoxComboChar_20.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_20.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_20.Text = "0"
        TextBoxComboChar_21.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_21.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_21.Text = "0"
        TextBoxComboChar_22.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_22.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_22.Text = "0"
        TextBoxComboChar_23.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_23.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_23.Text = "0"
        TextBoxComboChar_24.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_24.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_24.Text = "0"
        TextBoxComboChar_25.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_25.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_25.Text = "0"
        TextBoxComboChar_26.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_26.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_26.Text = "0"
        TextBoxComboChar_27.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_27.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_27.Text = "0"
        TextBoxComboChar_28.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_28.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_28.Text = "0"
        TextBoxComboChar_29.BackColor = LocalDefaultControlBackColor
        TextBoxComboChar_29.ForeColor = LocalDefaultTextBoxForeColor
        TextBoxComboChar_29.Text = "0"

        ' After this block every combined-space cell stores user edits through
        ' SetSpacePairValueFromCell again.
        AddHandler TextBoxComboChar_0.TextChanged, AddressOf TextBoxComboChar_0_TextChanged
        AddHandler TextBoxComboChar_1.TextChanged, AddressOf TextBoxComboChar_1_TextChanged
        AddHandler TextBoxComboChar_2.TextChanged, AddressOf TextBoxComboChar_2_TextChanged
        AddHandler TextBoxComboChar_3.TextChanged, AddressOf TextBoxComboChar_3_TextChanged
        AddHandler TextBoxComboChar_4.TextChanged, AddressOf TextBoxComboChar_4_TextChanged
        AddHandler TextBoxComboChar_5.TextChanged, AddressOf TextBoxComboChar_5_TextChanged
        AddHandler TextBoxComboChar_6.TextChanged, AddressOf TextBoxComboChar_6_TextChanged
        AddHandler TextBoxComboChar_7.TextChanged, AddressOf TextBoxComboChar_7_TextChanged
        AddHandler TextBoxComboChar_8.TextChanged, AddressOf TextBoxComboChar_8_TextChanged
        AddHandler TextBoxComboChar_9.TextChanged, AddressOf TextBoxComboChar_9_TextChanged

        AddHandler TextBoxComboChar_10.TextChanged, AddressOf TextBoxComboChar_10_TextChanged
        AddHandler TextBoxComboChar_11.TextChanged, AddressOf TextBoxComboChar_11_TextChanged
        AddHandler TextBoxComboChar_12.TextChanged, AddressOf TextBoxComboChar_12_TextChanged
        AddHandler TextBoxComboChar_13.TextChanged, AddressOf TextBoxComboChar_13_TextChanged
        AddHandler TextBoxComboChar_14.TextChanged, AddressOf TextBoxComboChar_14_TextChanged
        AddHandler TextBoxComboChar_15.TextChanged, AddressOf TextBoxComboChar_15_TextChanged
        AddHandler TextBoxComboChar_16.TextChanged, AddressOf TextBoxComboChar_16_TextChanged
        AddHandler TextBoxComboChar_17.TextChanged, AddressOf TextBoxComboChar_17_TextChanged
        AddHandler TextBoxComboChar_18.TextChanged, AddressOf TextBoxComboChar_18_TextChanged
        AddHandler TextBoxComboChar_19.TextChanged, AddressOf TextBoxComboChar_19_TextChanged

        AddHandler TextBoxComboChar_20.TextChanged, AddressOf TextBoxComboChar_20_TextChanged
        AddHandler TextBoxComboChar_21.TextChanged, AddressOf TextBoxComboChar_21_TextChanged
        AddHandler TextBoxComboChar_22.TextChanged, AddressOf TextBoxComboChar_22_TextChanged
        AddHandler TextBoxComboChar_23.TextChanged, AddressOf TextBoxComboChar_23_TextChanged
        AddHandler TextBoxComboChar_24.TextChanged, AddressOf TextBoxComboChar_24_TextChanged
        AddHandler TextBoxComboChar_25.TextChanged, AddressOf TextBoxComboChar_25_TextChanged
        AddHandler TextBoxComboChar_26.TextChanged, AddressOf TextBoxComboChar_26_TextChanged
        AddHandler TextBoxComboChar_27.TextChanged, AddressOf TextBoxComboChar_27_TextChanged
        AddHandler TextBoxComboChar_28.TextChanged, AddressOf TextBoxComboChar_28_TextChanged
        ' Once this returns every cell is live, so any cell text that a caller writes afterwards
        ' goes through the cell handlers exactly as a user edit would.
        AddHandler TextBoxComboChar_29.TextChanged, AddressOf TextBoxComboChar_29_TextChanged
    End Sub

    ''' <summary>
    ''' Brings back the main spacing editor that Load hid and disabled, then copies the shared
    ''' per-box options back into its check boxes. The editor therefore shows whatever
    ''' TheTextFormatParam holds at close, not its state from before this dialog opened.
    ''' </summary>
    Private Sub FormCharDistanceTable_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The editor is shown and enabled first, because Text3.Focus at the end has no effect on a
        ' control that is hidden or disabled.
        gate.AdvancedCharDistanceFormEdit.Visible = True
        gate.AdvancedCharDistanceFormEdit.Enabled = True
        ' TheLocalTempBox is a 1-based box number, so index TheLocalTempBox - 1 is its entry. It
        ' must be at least 1 here and in Load.
        gate.AdvancedCharDistanceFormEdit.CheckBoxUseVarSpaceChar.Checked = TheTextFormatParam(TheLocalTempBox - 1).UseComboCharDistance
        ' The values come from TheTextFormatParam, not from this dialog's own check boxes, so only
        ' what has been stored into TheTextFormatParam reaches the main editor.
        gate.AdvancedCharDistanceFormEdit.CheckBox_0W1.Checked = TheTextFormatParam(TheLocalTempBox - 1).Width0_1
        gate.AdvancedCharDistanceFormEdit.CheckBox_0W2.Checked = TheTextFormatParam(TheLocalTempBox - 1).Width0_2

        gate.AdvancedCharDistanceFormEdit.CheckBoxUseFontScale.Checked = TheTextFormatParam(TheLocalTempBox - 1).CharDistanceLinkByFontHorScale

        gate.AdvancedCharDistanceFormEdit.Text3.Focus()
        ' AscW reads only the first character of Text1 and Text2, and it raises an exception on an
        ' empty string. Both boxes must hold at least one character when this dialog closes. For
        ' example, "A" and "B" read the value at (65, 66).
        gate.AdvancedCharDistanceFormEdit.Text3.Text = TheTransCombStrValue(AscW(gate.AdvancedCharDistanceFormEdit.Text1.Text), AscW(gate.AdvancedCharDistanceFormEdit.Text2.Text)).ToString
    End Sub

    ''' <summary>
    ''' Opens the table for one box. The main editor stays hidden and disabled until FormClosed
    ''' restores it.
    ''' </summary>
    Private Sub FormCharDistanceTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This runs before anything that can fail, so the early exit and the Catch below also
        ' leave the main editor hidden.
        gate.AdvancedCharDistanceFormEdit.Visible = False
        gate.AdvancedCharDistanceFormEdit.Enabled = False
        ' The table shows the text of its input zone, with the zone's class colours, unless the
        ' opener filled it.
        If RichTextBoxForDist.Text = "" AndAlso gate.TheMainForm IsNot Nothing Then
            ' Passing True makes Controls.Find search nested containers too; for box 3 the name
            ' looked up is "RtBox3". With no match the text stays empty and the empty-text branch
            ' inside the Try runs.
            Dim ZoneBox() As Control = gate.TheMainForm.Controls.Find("RtBox" & TheLocalTempBox.ToString, True)
            ' Only the first match is used. Its RTF replaces the empty text, so the text test
            ' below sees the loaded content.
            If ZoneBox.Length > 0 Then RichTextBoxForDist.Rtf = gate.TheMainForm.BoxRtf(CType(ZoneBox(0), RichTextBox))
        End If
        LocalTopForBigFont = 2
        LocalZoomFactor = RichTextBoxForDist.ZoomFactor
        ' Cleared before the table is filled, so the consecutive-space warning at the end reflects
        ' only this load.
        ThisSrLineHasTwoSpace = ""
        ' Cells are reset before any line is loaded. Any cell that SetStringToTable does not fill
        ' stays at "0".
        Call SetTextBoxIni()
        ' Must be set before the Try block, because the RightShowSt calculation below reads line
        ' LocalNowLineIndex.
        LocalNowLineIndex = 0
        ' This is the same index, TheLocalTempBox - 1, that FormClosed uses, so the four flags
        ' opened here are the ones the main editor gets back unless TheTextFormatParam changes
        ' meanwhile.
        CheckBoxUseVarSpaceChar.Checked = TheTextFormatParam(TheLocalTempBox - 1).UseComboCharDistance
        CheckBoxUseFontScale.Checked = TheTextFormatParam(TheLocalTempBox - 1).CharDistanceLinkByFontHorScale
        CheckBox_0W1.Checked = TheTextFormatParam(TheLocalTempBox - 1).Width0_1
        CheckBox_0W2.Checked = TheTextFormatParam(TheLocalTempBox - 1).Width0_2

        ' The labels and the window title append the box number as shown to the user, not the
        ' 0-based index.
        LabelShowCharPair.Text = "字符对" + TheLocalTempBox.ToString
        LabelShowCombSpacePair.Text = "空格对" + TheLocalTempBox.ToString
        Me.Text = "第" + TheLocalTempBox.ToString + "区 以图表方式设置字符对间距"

        ' Controls.Find and SetTextBoxIni above are outside this Try, so the Catch below does not
        ' cover them.
        Try
            ' With no text there are no lines to show. Only the combined-space view is filled, and
            ' the scroll bars and LocalLineCharIndex are left as they were.
            If RichTextBoxForDist.Text = "" Then
                Call SetTextBoxComboCharShow()
                ' LabelWarning is not updated on this path, so it keeps whatever visibility it
                ' already had.
                Exit Sub
            End If

            ' Lines splits the text at its line breaks, and the loop below reads each one by
            ' index.
            LocalStrLine = RichTextBoxForDist.Lines
            ' It walks the lines, and Ittemp holds the first line's last-character index before
            ' clamping.
            Dim It, Ittemp As Integer
            LocalLineIndex = -1
            ' This is the index of the last line. The clamp keeps LocalLineCharIndex at one or
            ' more elements, so LocalLineCharIndex(0) below is always valid.
            LocalLineIndex = LocalStrLine.Length - 1
            If LocalLineIndex < 0 Then
                LocalLineIndex = 0
            End If

            ' ReDim sizes the array to LocalLineIndex + 1 entries and drops its earlier contents,
            ' so 5 lines give entries 0 to 4 and no values survive from a previous text.
            ReDim LocalLineCharIndex(LocalLineIndex)
            For It = 0 To LocalLineIndex
                ' Each entry holds the index of the last character, so it is -1 for an empty line.
                ' For example, "ABC" gives 2.
                LocalLineCharIndex(It) = LocalStrLine(It).Length - 1
                ' A line is added once however many runs of spaces it has, each followed by a line
                ' break, so "A  B   C" appears once. Contains compares ordinally, so Option
                ' Compare Text does not affect it.
                If LocalStrLine(It).Contains("  ") Then ThisSrLineHasTwoSpace &= LocalStrLine(It) & vbCrLf
            Next

            ' The vertical range covers one step per line. For example, 5 lines give 0 to 4.
            VScrollBar1.Maximum = LocalLineIndex
            VScrollBar1.Minimum = 0
            ' This is reset together with HScrollBar1.Value below, so the stored last value and
            ' the bar both start at 0.
            LocalLastHscrollValue = 0
            HScrollBar1.Minimum = 0
            ' The horizontal range starts from the first line. An empty first line gives -1, which
            ' is clamped to 0 so that Maximum is never below Minimum.
            Ittemp = LocalLineCharIndex(0)
            If Ittemp < 0 Then
                Ittemp = 0
            End If
            HScrollBar1.Maximum = Ittemp
            ' Value is set after Minimum and Maximum because a ScrollBar raises an exception for a
            ' Value outside its range, and 0 always lies within 0 to Ittemp.
            HScrollBar1.Value = 0
            ' Both arguments are 0, the same as the scroll positions just set, and the cell
            ' handlers are attached while it runs.
            Call SetStringToTable(0, 0)
            Dim RightShowSt As Integer
            RightShowSt = 32
            ' This shows the character count of the first line, so an empty first line shows 0.
            TextBoxRight.Text = (LocalLineCharIndex(0) + 1).ToString
            TextBoxLeft.Text = "0"

            ' The selection is capped at 32 characters. For example, a 10-character line selects
            ' 10 and a 50-character line selects 32. An empty line selects nothing.
            If LocalLineCharIndex(LocalNowLineIndex) + 1 < 32 Then
                RightShowSt = LocalLineCharIndex(LocalNowLineIndex) + 1
            Else
                RightShowSt = 32
            End If

            ' LocalNowLineIndex is 0, so position 0 is the start of the first line and the
            ' selection never runs past it: a 50-character first line selects characters 0 to 31.
            RichTextBoxForDist.Select(0, RightShowSt)
            ' Called directly so the left/right display mode is applied once on open, using Load's
            ' own sender and arguments.
            Call RdbShowLeft_CheckedChanged(sender, e)
            ' The warning appears only when a line with consecutive spaces was found and
            ' variable-width spaces are on. Otherwise the label is explicitly hidden.
            If ThisSrLineHasTwoSpace <> "" And CheckBoxUseVarSpaceChar.Checked = True Then
                LabelWarning.Visible = True
                ' The message lists each collected line after a blank line, and
                ' MsgBoxSetForeground brings the box in front of other windows.
                MsgBox("在以下文本行中，发现了连续空格！采用变宽空格时，不建议两个或两个以上空格连用" + vbCrLf + vbCrLf + ThisSrLineHasTwoSpace,
                   (MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground), "提示")
            Else
                LabelWarning.Visible = False
            End If


        Catch ex As Exception
            ' Any failure shows the full exception text. The dialog stays open with whatever state
            ' was set before the failure, and the main editor stays hidden until close.
            MsgBox(ex.ToString())
            Exit Sub
        End Try


    End Sub


End Class
