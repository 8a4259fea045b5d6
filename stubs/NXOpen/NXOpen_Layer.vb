' Stand-in for Siemens NX (NXOpen .NET API): the part's layers (work layer, layer states). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Layer

    Partial Public Class [LayerManager]
        Inherits Global.NXOpen.TaggedObject

        ' Numbers as NXOpen.Layer.State: 0 work, 1 selectable, 2 visible only, 3 hidden (UF_LAYER_* numbers are one higher).
        Public Const WorkState As Integer = 0
        Public Const ActiveState As Integer = 1
        Private _WorkLayer As Integer = 1
        Private ReadOnly _States As New SortedDictionary(Of Integer, Integer)

        Public Property [WorkLayer] As Integer
            Get
                Return _WorkLayer
            End Get
            Set(value As Integer)
                If value < 1 OrElse value > 256 Then Throw New Global.NXOpen.NXException("图层号无效: " & value)
                ' The former work layer stays selectable.
                If _States.ContainsKey(value) Then _States.Remove(value)
                _WorkLayer = value
            End Set
        End Property

        ''' <summary>Stand-in only: a layer's state (0 for the work layer, 1 unless set otherwise).</summary>
        Public Function GetState(ByVal layer As Integer) As Integer
            If layer = _WorkLayer Then Return WorkState
            Dim s As Integer
            If _States.TryGetValue(layer, s) Then Return s
            Return ActiveState
        End Function

        ''' <summary>Stand-in only: sets a layer's state; state 0 makes it the work layer.</summary>
        Public Sub SetState(ByVal layer As Integer, ByVal state As Integer)
            If layer < 1 OrElse layer > 256 Then Throw New Global.NXOpen.NXException("图层号无效: " & layer)
            If state = WorkState Then
                WorkLayer = layer
            ElseIf layer = _WorkLayer Then
                Throw New Global.NXOpen.NXException("不能改变工作图层的状态")
            ElseIf state = ActiveState Then
                _States.Remove(layer)
            Else
                _States(layer) = state
            End If
        End Sub

        Friend ReadOnly Property States As IEnumerable(Of KeyValuePair(Of Integer, Integer))
            Get
                Return _States.ToArray()
            End Get
        End Property

        Friend Sub ClearStates()
            _States.Clear()
            _WorkLayer = 1
        End Sub

        Public Function [GetAllObjectsOnLayer](ByVal layer As Integer) As Global.NXOpen.NXObject()
            If OwnerPart Is Nothing Then Return New Global.NXOpen.NXObject() {}
            Return OwnerPart.Objects().Where(Function(o) TypeOf o Is Global.NXOpen.DisplayableObject AndAlso CType(o, Global.NXOpen.DisplayableObject).Layer = layer).ToArray()
        End Function
    End Class

End Namespace
