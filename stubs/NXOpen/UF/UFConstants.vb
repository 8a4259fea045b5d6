' Stand-in for Siemens NX (NXOpen.UF): the UF constants the code names. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFConstants]
        Public Const [UF_DISP_HIGHLIGHT] As Integer = 1
        Public Const [UF_DISP_UNHIGHLIGHT] As Integer = 0
        Public Const [UF_DISP_USE_ACTIVE_PLANE] As Integer = 1
        Public Const [UF_NULLSIGN] As Integer = 0
        Public Const [UF_OBJ_ALIVE] As Integer = 3
        Public Const [UF_OBJ_BLANKED] As Integer = 1
        Public Const [UF_OBJ_NOT_BLANKED] As Integer = 0
        Public Const [UF_OBJ_DELETED] As Integer = 0
        Public Const [UF_OBJ_FONT_CENTERLINE] As Integer = 4
        Public Const [UF_OBJ_FONT_DASHED] As Integer = 2
        Public Const [UF_OBJ_FONT_LONG_DASHED] As Integer = 6
        Public Const [UF_OBJ_FONT_PHANTOM] As Integer = 3
        Public Const [UF_OBJ_FONT_SOLID] As Integer = 1
        Public Const [UF_UI_FROM_CUSTOM] As Integer = 0
        Public Const [UF_all_subtype] As Integer = -1
        Public Const [UF_circle_type] As Integer = 5
        Public Const [UF_conic_type] As Integer = 6
        Public Const [UF_group_type] As Integer = 15
        Public Const [UF_line_type] As Integer = 3
        Public Const [UF_point_type] As Integer = 2
        Public Const [UF_solid_body_subtype] As Integer = 0
        Public Const [UF_solid_type] As Integer = 70
        Public Const [UF_spline_type] As Integer = 9
    End Class

End Namespace
