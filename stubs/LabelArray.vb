' A small replacement for LabelArray of the VB6 compatibility library (Microsoft.VisualBasic.
' Compatibility), which is not to be had: it keeps the labels of a VB6 control array by index.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Friend Class LabelArray
        Inherits System.ComponentModel.Component
        Private ReadOnly labels As New System.Collections.Generic.Dictionary(Of Short, System.Windows.Forms.Label)

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal label As System.Windows.Forms.Label, ByVal index As Short)
            labels(index) = label
        End Sub
    End Class
End Namespace
