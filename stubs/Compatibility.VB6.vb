' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is
' not to be had here: only the members that mojibox calls, LabelArray for Label1 and GetItemString.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

	'ラベルのコントロール配列。インデックスごとにラベルを持つ。
	Public Class LabelArray
		Inherits System.ComponentModel.Component
		Implements System.ComponentModel.ISupportInitialize

		Private ReadOnly labels As New System.Collections.Generic.Dictionary(Of Short, System.Windows.Forms.Label)

		Public Sub New(ByVal Container As System.ComponentModel.IContainer)
			Container.Add(Me)
		End Sub

		Public Sub SetIndex(ByVal o As System.Windows.Forms.Label, ByVal Index As Short)
			labels(Index) = o
		End Sub

		Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
		End Sub
	End Class

	Public Module Support
		'リストの index 番目の項目の表示文字列を返す。
		Public Function GetItemString(ByVal Box As System.Windows.Forms.ComboBox, ByVal Index As Integer) As String
			Return Box.GetItemText(Box.Items(Index))
		End Function
	End Module

End Namespace
