' Copies the vent-hole settings between the form's controls and two stores: string user attributes
' on an NX object, and a text file of the last-used settings. SetCurveAttribute_VentHole writes
' each control's text, or its checked state as "True"/"False", under a title equal to the
' control's name. GetCurveAttribute_VentHole reads the same titles back into the controls, so the
' two title lists must stay in step. SaveInterFaceDate writes a larger set of the same values,
' plus several line settings and a hole-placement code, as "Name/value" lines. Saving the file
' also updates the shared TheAirVentLineBaseData.VentLineWithHole field.
Imports NXOpen.UF
Imports NXOpen
Imports System.IO
Imports System.Text
Imports System.Data.OleDb

Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the vent-hole inputs on ThisGroupObj as 40 string attributes, one per control, so
    ''' GetCurveAttribute_VentHole can later restore the form from that object. Text boxes are
    ''' stored exactly as typed, with no numeric check, and check boxes and radio buttons as
    ''' Boolean.ToString. Each title must match the one read in GetCurveAttribute_VentHole; a
    ''' control added here needs a matching read there.
    ''' </summary>
    Private Sub SetCurveAttribute_VentHole(ByVal ThisGroupObj As NXObject)
        ' TheAttribInfo is one shared form field reused for every write. Only Title and
        ' StringValue change between calls, so every other member it holds is carried unchanged
        ' into all 40 writes.
        TheAttribInfo.Title = "TextBox_OffsetDist"
        TheAttribInfo.StringValue = TextBox_OffsetDist.Text
        ' NXOpen.Update.Option.Later defers the model update, so the many attribute writes here do not
        ' each trigger one.
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        ' The three coordinate boxes are stored as raw text, so an empty or non-numeric entry is
        ' saved and later restored exactly as it was.
        TheAttribInfo.Title = "TextBox_X"
        TheAttribInfo.StringValue = TextBox_X.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_Y"
        TheAttribInfo.StringValue = TextBox_Y.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_Z"
        TheAttribInfo.StringValue = TextBox_Z.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        ' Only RdbToOneLine's state is stored. On reading, RdbSweptLine is set to its opposite, so
        ' the pair is treated as a two-way choice.
        TheAttribInfo.Title = "RdbToOneLine"
        TheAttribInfo.StringValue = RdbToOneLine.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBoxZeroAngleDefine"
        TheAttribInfo.StringValue = TextBoxZeroAngleDefine.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        ' The hole count and hole diameter are saved as text like the others. Nothing here ties
        ' the count to the sixteen numbered slots below.
        TheAttribInfo.Title = "TextBoxHoleNum"
        TheAttribInfo.StringValue = TextBoxHoleNum.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBoxHoleDia"
        TheAttribInfo.StringValue = TextBoxHoleDia.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        ' The sixteen slots TextBox_00 through TextBox_15 are each saved under their own title, in
        ' order, with no loop, so each slot keeps its own attribute.
        TheAttribInfo.Title = "TextBox_00"
        TheAttribInfo.StringValue = TextBox_00.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_01"
        TheAttribInfo.StringValue = TextBox_01.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_02"
        TheAttribInfo.StringValue = TextBox_02.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_03"
        TheAttribInfo.StringValue = TextBox_03.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_04"
        TheAttribInfo.StringValue = TextBox_04.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_05"
        TheAttribInfo.StringValue = TextBox_05.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_06"
        TheAttribInfo.StringValue = TextBox_06.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_07"
        TheAttribInfo.StringValue = TextBox_07.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_08"
        TheAttribInfo.StringValue = TextBox_08.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_09"
        TheAttribInfo.StringValue = TextBox_09.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_10"
        TheAttribInfo.StringValue = TextBox_10.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_11"
        TheAttribInfo.StringValue = TextBox_11.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_12"
        TheAttribInfo.StringValue = TextBox_12.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_13"
        TheAttribInfo.StringValue = TextBox_13.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_14"
        TheAttribInfo.StringValue = TextBox_14.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "TextBox_15"
        TheAttribInfo.StringValue = TextBox_15.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        ' The sixteen CheckBox_Hole_nn states are saved as "True" or "False", one title per check
        ' box, matching the numbering of the text slots above.
        TheAttribInfo.Title = "CheckBox_Hole_00"
        TheAttribInfo.StringValue = CheckBox_Hole_00.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_01"
        TheAttribInfo.StringValue = CheckBox_Hole_01.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_02"
        TheAttribInfo.StringValue = CheckBox_Hole_02.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_03"
        TheAttribInfo.StringValue = CheckBox_Hole_03.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_04"
        TheAttribInfo.StringValue = CheckBox_Hole_04.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_05"
        TheAttribInfo.StringValue = CheckBox_Hole_05.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_06"
        TheAttribInfo.StringValue = CheckBox_Hole_06.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_07"
        TheAttribInfo.StringValue = CheckBox_Hole_07.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_08"
        TheAttribInfo.StringValue = CheckBox_Hole_08.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_09"
        TheAttribInfo.StringValue = CheckBox_Hole_09.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_10"
        TheAttribInfo.StringValue = CheckBox_Hole_10.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_11"
        TheAttribInfo.StringValue = CheckBox_Hole_11.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_12"
        TheAttribInfo.StringValue = CheckBox_Hole_12.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_13"
        TheAttribInfo.StringValue = CheckBox_Hole_13.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_14"
        TheAttribInfo.StringValue = CheckBox_Hole_14.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBox_Hole_15"
        TheAttribInfo.StringValue = CheckBox_Hole_15.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        ' CheckBoxNormalAngle and CheckBoxDrawAll close the list. SaveInterFaceDate writes these
        ' same two values to the file as well.
        TheAttribInfo.Title = "CheckBoxNormalAngle"
        TheAttribInfo.StringValue = CheckBoxNormalAngle.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

        TheAttribInfo.Title = "CheckBoxDrawAll"
        TheAttribInfo.StringValue = CheckBoxDrawAll.Checked.ToString
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

    End Sub


    ''' <summary>
    ''' Restores the form from the attributes that SetCurveAttribute_VentHole wrote on ThisGroupObj,
    ''' one title at a time in the same order. Each read asks for a String attribute by title and
    ''' copies its StringValue straight into the control. The code assumes every title is present on
    ''' the object, so it suits objects already tagged by SetCurveAttribute_VentHole.
    ''' </summary>
    Private Sub GetCurveAttribute_VentHole(ByVal ThisGroupObj As NXObject)
        ' The -1 index asks for the attribute as a single value rather than as an element of an
        ' array attribute. The text goes into the box as stored, with no trimming or conversion.
        TextBox_OffsetDist.Text = ThisGroupObj.GetUserAttribute("TextBox_OffsetDist", NXObject.AttributeType.String, -1).StringValue

        TextBox_X.Text = ThisGroupObj.GetUserAttribute("TextBox_X", NXObject.AttributeType.String, -1).StringValue

        TextBox_Y.Text = ThisGroupObj.GetUserAttribute("TextBox_Y", NXObject.AttributeType.String, -1).StringValue

        TextBox_Z.Text = ThisGroupObj.GetUserAttribute("TextBox_Z", NXObject.AttributeType.String, -1).StringValue

        ' Check states are parsed loosely. "True", as written by Boolean.ToString, lowercases to
        ' "true" and gives Checked = True; "False", an empty string or any other text gives False.
        RdbToOneLine.Checked = ThisGroupObj.GetUserAttribute("RdbToOneLine", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        ' The two radio buttons are set explicitly in both directions, so the form never shows
        ' both checked or both cleared after a restore.
        RdbSweptLine.Checked = Not RdbToOneLine.Checked

        TextBoxZeroAngleDefine.Text = ThisGroupObj.GetUserAttribute("TextBoxZeroAngleDefine", NXObject.AttributeType.String, -1).StringValue
        ' The hole count and diameter are restored as text. Any validation or use of these values
        ' happens outside this method.
        TextBoxHoleNum.Text = ThisGroupObj.GetUserAttribute("TextBoxHoleNum", NXObject.AttributeType.String, -1).StringValue
        TextBoxHoleDia.Text = ThisGroupObj.GetUserAttribute("TextBoxHoleDia", NXObject.AttributeType.String, -1).StringValue

        ' The text slots are restored by the same titles used when writing, so slot nn always gets
        ' the value saved from slot nn.
        TextBox_00.Text = ThisGroupObj.GetUserAttribute("TextBox_00", NXObject.AttributeType.String, -1).StringValue
        TextBox_01.Text = ThisGroupObj.GetUserAttribute("TextBox_01", NXObject.AttributeType.String, -1).StringValue
        TextBox_02.Text = ThisGroupObj.GetUserAttribute("TextBox_02", NXObject.AttributeType.String, -1).StringValue
        TextBox_03.Text = ThisGroupObj.GetUserAttribute("TextBox_03", NXObject.AttributeType.String, -1).StringValue
        TextBox_04.Text = ThisGroupObj.GetUserAttribute("TextBox_04", NXObject.AttributeType.String, -1).StringValue
        TextBox_05.Text = ThisGroupObj.GetUserAttribute("TextBox_05", NXObject.AttributeType.String, -1).StringValue
        TextBox_06.Text = ThisGroupObj.GetUserAttribute("TextBox_06", NXObject.AttributeType.String, -1).StringValue
        TextBox_07.Text = ThisGroupObj.GetUserAttribute("TextBox_07", NXObject.AttributeType.String, -1).StringValue
        TextBox_08.Text = ThisGroupObj.GetUserAttribute("TextBox_08", NXObject.AttributeType.String, -1).StringValue
        TextBox_09.Text = ThisGroupObj.GetUserAttribute("TextBox_09", NXObject.AttributeType.String, -1).StringValue
        TextBox_10.Text = ThisGroupObj.GetUserAttribute("TextBox_10", NXObject.AttributeType.String, -1).StringValue
        TextBox_11.Text = ThisGroupObj.GetUserAttribute("TextBox_11", NXObject.AttributeType.String, -1).StringValue
        TextBox_12.Text = ThisGroupObj.GetUserAttribute("TextBox_12", NXObject.AttributeType.String, -1).StringValue
        TextBox_13.Text = ThisGroupObj.GetUserAttribute("TextBox_13", NXObject.AttributeType.String, -1).StringValue
        TextBox_14.Text = ThisGroupObj.GetUserAttribute("TextBox_14", NXObject.AttributeType.String, -1).StringValue
        TextBox_15.Text = ThisGroupObj.GetUserAttribute("TextBox_15", NXObject.AttributeType.String, -1).StringValue

        ' Each hole check box uses the same case-insensitive "true" prefix test. For example, a
        ' stored "TRUE" lowercases to "true" and checks the box.
        CheckBox_Hole_00.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_00", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_01.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_01", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_02.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_02", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_03.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_03", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_04.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_04", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_05.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_05", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_06.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_06", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_07.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_07", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_08.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_08", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_09.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_09", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_10.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_10", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_11.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_11", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_12.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_12", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_13.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_13", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_14.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_14", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")
        CheckBox_Hole_15.Checked = ThisGroupObj.GetUserAttribute("CheckBox_Hole_15", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")

        CheckBoxNormalAngle.Checked = ThisGroupObj.GetUserAttribute("CheckBoxNormalAngle", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")

        ' CheckBoxDrawAll is restored last. It is the final title written by
        ' SetCurveAttribute_VentHole.
        CheckBoxDrawAll.Checked = ThisGroupObj.GetUserAttribute("CheckBoxDrawAll", NXObject.AttributeType.String, -1).StringValue.ToLower.StartsWith("true")

    End Sub


    ''' <summary>
    ''' Saves the current form settings to a fixed text file as one "Name/value" line per control.
    ''' The file holds the 40 attribute values plus TextBoxShortLineNum, the four In/Out Long/Short
    ''' boxes, TextBoxLineNum, TextBoxZeroAngleLine and a hole-placement code. It also writes that
    ''' code into TheAirVentLineBaseData, so calling it changes shared state as well as the file.
    ''' </summary>
    Private Sub SaveInterFaceDate()
        ' Passing False for append makes each save replace the whole file, so it only ever holds
        ' the most recent settings. The path is IniFilePath followed by \iniFile\LastVentSet.ini,
        ' written in the system default encoding. The iniFile folder is not created here, so it
        ' must already exist.
        Dim LastSave As New StreamWriter(IniFilePath & "\iniFile\LastVentSet.ini", False, System.Text.Encoding.Default)

        ' Each line is the control name, a "/" separator and the raw text, for example
        ' "TextBox_X/12.5" when TextBox_X holds 12.5.
        LastSave.WriteLine("TextBox_OffsetDist/" & TextBox_OffsetDist.Text)
        LastSave.WriteLine("TextBox_X/" & TextBox_X.Text)
        LastSave.WriteLine("TextBox_Y/" & TextBox_Y.Text)
        LastSave.WriteLine("TextBox_Z/" & TextBox_Z.Text)

        ' As with the attributes, only RdbToOneLine is written; RdbSweptLine's state follows as
        ' its opposite.
        LastSave.WriteLine("RdbToOneLine/" & RdbToOneLine.Checked.ToString)

        LastSave.WriteLine("TextBoxZeroAngleDefine/" & TextBoxZeroAngleDefine.Text)
        LastSave.WriteLine("TextBoxHoleNum/" & TextBoxHoleNum.Text)
        LastSave.WriteLine("TextBoxHoleDia/" & TextBoxHoleDia.Text)

        LastSave.WriteLine("TextBox_00/" & TextBox_00.Text)
        LastSave.WriteLine("TextBox_01/" & TextBox_01.Text)
        LastSave.WriteLine("TextBox_02/" & TextBox_02.Text)
        LastSave.WriteLine("TextBox_03/" & TextBox_03.Text)
        LastSave.WriteLine("TextBox_04/" & TextBox_04.Text)
        LastSave.WriteLine("TextBox_05/" & TextBox_05.Text)
        LastSave.WriteLine("TextBox_06/" & TextBox_06.Text)
        LastSave.WriteLine("TextBox_07/" & TextBox_07.Text)
        LastSave.WriteLine("TextBox_08/" & TextBox_08.Text)
        LastSave.WriteLine("TextBox_09/" & TextBox_09.Text)
        LastSave.WriteLine("TextBox_10/" & TextBox_10.Text)
        LastSave.WriteLine("TextBox_11/" & TextBox_11.Text)
        LastSave.WriteLine("TextBox_12/" & TextBox_12.Text)
        LastSave.WriteLine("TextBox_13/" & TextBox_13.Text)
        LastSave.WriteLine("TextBox_14/" & TextBox_14.Text)
        LastSave.WriteLine("TextBox_15/" & TextBox_15.Text)

        ' Check box states become "CheckBox_Hole_nn/True" or "CheckBox_Hole_nn/False", with the
        ' exact casing produced by Boolean.ToString.
        LastSave.WriteLine("CheckBox_Hole_00/" & CheckBox_Hole_00.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_01/" & CheckBox_Hole_01.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_02/" & CheckBox_Hole_02.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_03/" & CheckBox_Hole_03.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_04/" & CheckBox_Hole_04.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_05/" & CheckBox_Hole_05.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_06/" & CheckBox_Hole_06.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_07/" & CheckBox_Hole_07.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_08/" & CheckBox_Hole_08.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_09/" & CheckBox_Hole_09.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_10/" & CheckBox_Hole_10.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_11/" & CheckBox_Hole_11.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_12/" & CheckBox_Hole_12.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_13/" & CheckBox_Hole_13.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_14/" & CheckBox_Hole_14.Checked.ToString)
        LastSave.WriteLine("CheckBox_Hole_15/" & CheckBox_Hole_15.Checked.ToString)

        LastSave.WriteLine("CheckBoxNormalAngle/" & CheckBoxNormalAngle.Checked.ToString)

        ' These line settings are written only to the file. SetCurveAttribute_VentHole does not
        ' store them on the NX object.
        LastSave.WriteLine("TextBoxShortLineNum/" & TextBoxShortLineNum.Text)
        LastSave.WriteLine("TextBox_In_Long/" & TextBox_In_Long.Text)
        LastSave.WriteLine("TextBox_Out_Long/" & TextBox_Out_Long.Text)
        LastSave.WriteLine("TextBox_In_Short/" & TextBox_In_Short.Text)
        LastSave.WriteLine("TextBox_Out_Short/" & TextBox_Out_Short.Text)

        ' TextBoxLineNum and TextBoxZeroAngleLine are likewise saved only to the file, as typed
        ' text.
        LastSave.WriteLine("TextBoxLineNum/" & TextBoxLineNum.Text)
        LastSave.WriteLine("TextBoxZeroAngleLine/" & TextBoxZeroAngleLine.Text)

        ' CheckBoxDrawAll is the last control saved; after it the file holds only the numeric
        ' hole-placement code.
        LastSave.WriteLine("CheckBoxDrawAll/" & CheckBoxDrawAll.Checked.ToString)

        ' The five radio buttons map to codes in the order they are tested: Rdb_NoHole 0, Rdb_Mid
        ' 1, Rdb_In 2, Rdb_Out 3, Rdb_In_Out 4. If two were checked, the first match would win. If
        ' none is checked, the field keeps whatever value it already had.
        If Rdb_NoHole.Checked Then
            TheAirVentLineBaseData.VentLineWithHole = 0
        ElseIf Rdb_Mid.Checked Then
            TheAirVentLineBaseData.VentLineWithHole = 1
        ElseIf Rdb_In.Checked Then
            TheAirVentLineBaseData.VentLineWithHole = 2
        ElseIf Rdb_Out.Checked Then
            TheAirVentLineBaseData.VentLineWithHole = 3
        ElseIf Rdb_In_Out.Checked Then
            TheAirVentLineBaseData.VentLineWithHole = 4
        End If
        ' The code is written as a number, for example "VentLineWithHole/2" when Rdb_In is
        ' checked. It is written after the mapping above, so the file and the shared field always
        ' agree.
        LastSave.WriteLine("VentLineWithHole/" & TheAirVentLineBaseData.VentLineWithHole.ToString)
        ' Close flushes the buffered lines to disk and releases the file, so a later save or read
        ' can open it again.
        LastSave.Close()
    End Sub

End Class
