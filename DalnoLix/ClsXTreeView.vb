''' <summary>
''' Wraps a TreeView stored in m_xTvw so it can be searched and so that checking a node also checks
''' or unchecks all of its descendants. Box stores the control, and SearchByKey and SearchByText
''' read m_xTvw directly, so Box or a tvw1 argument must come before the first search. Because the
''' field is WithEvents, boxing a different tree also moves the AfterCheck handling to that tree.
''' GetChildCollection works on whatever node it is given and does not use the boxed tree.
''' </summary>
Public Class ClsXTreeView '增加树查询和选择功能
	Private WithEvents m_xTvw As System.Windows.Forms.TreeView
	Public Sub Box(ByRef tvw1 As System.Windows.Forms.TreeView)
		m_xTvw = tvw1
	End Sub
	''' <summary>
	''' Only the top-level Nodes collection is scanned, not children. The match on Name is exact and
	''' case-sensitive, and the result is the first matching index or -1. A non-null tvw1 rebinds
	''' m_xTvw before the scan.
	''' </summary>
	Public Function SearchByKey(ByVal sKey As String, Optional ByRef tvw1 As System.Windows.Forms.TreeView = Nothing) As Integer
		Dim i As Integer
		Dim l As Integer = -1

		If Not tvw1 Is Nothing Then Box(tvw1)

		With m_xTvw
			For i = 0 To .Nodes.Count - 1
				If .Nodes(i).Name = sKey Then
					l = i
					Exit For
				End If
			Next
		End With

		Return l
	End Function
	''' <summary>
	''' The scan works like SearchByKey but compares Text after ToUpper on both sides, so "abc"
	''' finds a node whose text is "ABC".
	''' </summary>
	Public Function SearchByText(ByVal sText As String, Optional ByRef tvw1 As System.Windows.Forms.TreeView = Nothing) As Integer
		Dim i As Integer
		Dim l As Integer = -1

		If Not tvw1 Is Nothing Then Box(tvw1)

		With m_xTvw
			For i = 0 To .Nodes.Count - 1
				If .Nodes(i).Text.ToUpper = sText.ToUpper Then
					l = i
					Exit For
				End If
			Next
		End With

		Return l
	End Function

	Private Sub m_xTvw_AfterCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles m_xTvw.AfterCheck
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node

		' 只有可以选择时才执行下面的代码。
		If m_xTvw.CheckBoxes = True Then
			' Each child whose Checked is set in SetChildChecked raises AfterCheck again, so this
			' handler also runs for every descendant.
			SetChildChecked(Node)
		End If
	End Sub

	' 设置子节点的框选为父节点的选定状态
	Private Sub SetChildChecked(ByVal Node As System.Windows.Forms.TreeNode)
		' GetNodeCount(False) counts direct children only, so the recursive calls below are what
		' reach grandchildren.
		Dim nodeCount As Integer = Node.GetNodeCount(False)
		' 如果包含有子节点
		If nodeCount > 0 Then
			' 获取第一个子节点
			Dim Nd As System.Windows.Forms.TreeNode = Node.FirstNode
			' 设置第一个子节点的状态
			Nd.Checked = Node.Checked
			If Nd.GetNodeCount(False) > 0 Then
				SetChildChecked(Nd)
			End If
			' 用循环遍历剩余的子节点
			Do While Not Nd.NextNode Is Nothing
				' 获取下一个子节点
				Nd = Nd.NextNode
				' 设置节点状态
				Nd.Checked = Node.Checked
				' 如果节点还有子节点，递归调用这个过程
				If Nd.GetNodeCount(False) > 0 Then
					SetChildChecked(Nd)
				End If
			Loop
			' 确保节点可见
			Nd.EnsureVisible()
		End If
	End Sub

	' 获取所有子节点的名称
	Public Function GetChildCollection(ByVal Node As System.Windows.Forms.TreeNode) As Microsoft.VisualBasic.Collection
		Dim colChildNodes As New Microsoft.VisualBasic.Collection

		' Only direct children are collected, and a node with none gives an empty collection.
		Dim nodeCount As Integer = Node.GetNodeCount(False)

		' 如果包含有子节点
		If nodeCount > 0 Then
			' 获取第一个子节点
			Dim Nd As System.Windows.Forms.TreeNode = Node.FirstNode

			' Node texts are used as keys; a later child whose text (ignoring case) is already a key
			' is added without one, so equal texts do not make Add throw.
			colChildNodes.Add(Nd.Text, Nd.Text)

			' 用循环遍历剩余的子节点
			Do While Not Nd.NextNode Is Nothing
				' 获取下一个子节点
				Nd = Nd.NextNode

				colChildNodes.Add(Nd.Text, If(colChildNodes.Contains(Nd.Text), Nothing, Nd.Text))
			Loop
		End If

		GetChildCollection = colChildNodes
	End Function
End Class
