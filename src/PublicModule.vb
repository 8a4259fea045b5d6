Imports NXOpen

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ArcText.Tests")>

''' <summary>
''' 公用的启动模式、字体模式、对话框按钮返回值和空标签。
''' </summary>
Public Module PublicModule
    ''' <summary>Start-up (default) models compared with gate.DefaultModel.</summary>
    Public Enum InitiaModel
        Jalmenex = 3
    End Enum

    ''' <summary>Set under the Jalmenex default model (FormMain.SetPublicData.vb).</summary>
    Public UseLibJalmenexSetup As Boolean = False

    ''' <summary>The null tag, as Tag.Null.</summary>
    Public Const NULL_TAG As Tag = Tag.Null
End Module

''' <summary>Values of gate.ModelBlock: every character alone, or combined characters.</summary>
Public Enum FontModel
    AllModel = 0
    CombinModel = 1
End Enum

Partial Module gate
    ''' <summary>The responses ShowMultiNXMessage and ShowSingleYesNoNXMessage give their three buttons.</summary>
    Public Enum ResponsePosition
        TheYes = 1
        TheNo = 2
        Cancel = 3
    End Enum
End Module
