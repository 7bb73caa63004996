' Builds a checkbox tree of rights from the shared default rights XML, overlays the selected
' department's stored rights, and on OK writes the check states back into that shared document and
' stores its XML in the department. Each tree node's Tag holds its element's SSN attribute, which
' both loading and saving use as the key for GetElementById. currentDept must be set before the
' form loads; otherwise the form cancels. GetElementById finds only attributes that the document's
' DTD declares as ID type, so a Tag with no matching element is skipped.
Imports System.Xml

Public Class FrmRightSet

    ''' <summary>
    ''' 选中的部门
    ''' </summary>
    ''' <remarks></remarks>
    Public currentDept As Department

    ''' <summary>
    ''' OK is disabled when the form itself is the sender, as at load, and enabled for any other
    ''' sender, such as a check change in the tree.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs)
        btnOK.Enabled = False
        If Me.Equals(sender) Then
            Return
        End If
        btnOK.Enabled = True
    End Sub

    Private Sub FrmDeptRightSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If currentDept IsNot Nothing Then
            initRightTree()
            loadRight()
        Else
            MsgBox("请选择您要进行权限设置的岗位", MsgBoxStyle.OkOnly, Application.ProductName)
            ' Setting DialogResult during Load closes a modally shown form straight away.
            Me.DialogResult = DialogResult.Cancel
        End If
        ' Runs after the tree is filled and loaded, so OK starts disabled even though loading
        ' changed check states through AfterCheck.
        checkControl(Me, e)
    End Sub

    Private Sub initRightTree()
        Dim lRightNode As TreeNode
        Dim lParent As XmlElement
        Dim lXe As XmlNode
        lParent = UserRight.mDefaultRightDefine.DocumentElement

        ' Every element must carry Text, SSN and value attributes; a missing one makes the Value
        ' read throw.
        For Each lXe In lParent.ChildNodes
            If Not TypeOf lXe Is XmlElement Then Continue For
            lRightNode = New TreeNode
            lRightNode.Text = lXe.Attributes("Text").Value.ToString
            lRightNode.Tag = lXe.Attributes("SSN").Value.ToString
            ' Only the exact value "1" counts as checked; any other value leaves the node
            ' unchecked.
            If lXe.Attributes("value").Value = "1" Then
                lRightNode.Checked = True
            Else
                lRightNode.Checked = False
            End If
            tvRight.Nodes.Add(lRightNode)
            initRightTreeSub(lXe, lRightNode)
            lRightNode.Expand()
        Next

    End Sub

    Private Sub initRightTreeSub(ByVal pXmlNode As XmlNode, ByVal pTreeNode As TreeNode)
        Dim lRightNode As TreeNode
        For Each lXe As XmlNode In pXmlNode.ChildNodes
            If TypeOf lXe Is XmlElement Then
                lRightNode = New TreeNode
                lRightNode.Text = lXe.Attributes("Text").Value.ToString
                lRightNode.Tag = lXe.Attributes("SSN").Value.ToString
                If lXe.Attributes("value").Value = "1" Then
                    lRightNode.Checked = True
                Else
                    lRightNode.Checked = False
                End If
                pTreeNode.Nodes.Add(lRightNode)
                initRightTreeSub(lXe, lRightNode)
                ' Root nodes have Level 0 and their children Level 1, so the tree opens two levels
                ' deep and deeper branches stay collapsed.
                If lRightNode.Level < 2 Then lRightNode.Expand()
            End If
        Next
    End Sub

    Private Sub loadRight()
        Dim lDept As Department
        Dim lXmlDoc As XmlDocument, lElement As XmlElement
        Dim lNode As TreeNode
        Try
            lXmlDoc = New XmlDocument
            lDept = currentDept
            ' With no stored rights, the defaults from the shared document stay on the tree.
            If String.IsNullOrEmpty(lDept.fRight) Then Return
            lXmlDoc.LoadXml(lDept.fRight)
            For Each lNode In tvRight.Nodes
                lElement = lXmlDoc.GetElementById(lNode.Tag)
                ' When a node has no stored element, it keeps its default and its whole subtree is
                ' not overlaid.
                If lElement Is Nothing Then Continue For
                If lElement.Attributes("value").Value = "1" Then
                    lNode.Checked = True
                Else
                    lNode.Checked = False
                End If
                loadRightSub(lXmlDoc, lNode)
            Next
        Catch lEx As Exception
            MsgBox("部门信息读取产生异常,详细信息:" + lEx.Message)
        End Try
    End Sub

    Private Sub loadRightSub(ByVal pXmlDoc As XmlDocument, ByVal pTreeNode As TreeNode)
        Dim lXe As XmlElement
        For Each lNode As TreeNode In pTreeNode.Nodes
            lXe = pXmlDoc.GetElementById(lNode.Tag)
            If lXe Is Nothing Then Continue For
            If lXe.Attributes("value").Value = "1" Then
                lNode.Checked = True
            Else
                lNode.Checked = False
            End If
            loadRightSub(pXmlDoc, lNode)


        Next
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes with OK without writing the tree back, so the department's rights stay unchanged.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub tvRight_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvRight.AfterCheck
        ' Only user clicks or keys cascade to children; programmatic changes, including the ones
        ' made here, report Unknown, so the cascade does not run again.
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Nodes.Count > 0 Then
                Me.CheckAllChildNodes(e.Node, e.Node.Checked)
            End If
        End If
        checkControl(sender, e)
    End Sub

    Private Sub CheckAllChildNodes(ByVal treeNode As TreeNode, ByVal nodeChecked As Boolean)
        Dim node As TreeNode
        For Each node In treeNode.Nodes
            node.Checked = nodeChecked
            If node.Nodes.Count > 0 Then
                ' 如果当前节点还有子节点,则使用递归使节点下的所有子节点都选中
                Me.CheckAllChildNodes(node, nodeChecked)
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim lClassName As String
        Dim lXe As XmlElement
        For Each child As TreeNode In tvRight.Nodes

            lClassName = child.Tag.ToString
            ' This writes into the shared default document, so later forms start from these saved
            ' states.
            lXe = UserRight.mDefaultRightDefine.GetElementById(lClassName)
            If lXe IsNot Nothing Then
                If child.Checked Then
                    lXe.SetAttribute("value", "1")
                Else
                    lXe.SetAttribute("value", "0")
                End If
            End If

            ' Children are saved even when the top-level node has no matching element, unlike the
            ' inner levels.
            saveRight(UserRight.mDefaultRightDefine, child)
        Next
        ' For example, a checked node whose SSN matches an element sets value="1", and the whole
        ' document's XML becomes the department's rights.
        currentDept.fRight = UserRight.mDefaultRightDefine.OuterXml
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub saveRight(ByVal pXmlDoc As XmlDocument, ByVal pTreeNode As TreeNode)
        Dim lXe As XmlElement

        For Each lNode As TreeNode In pTreeNode.Nodes

            lXe = pXmlDoc.GetElementById(lNode.Tag.ToString)
            ' An unmatched node is skipped together with its subtree.
            If lXe Is Nothing Then Continue For
            If lNode.Checked Then
                lXe.SetAttribute("value", "1")
            Else
                lXe.SetAttribute("value", "0")
            End If
            If lNode.Nodes.Count > 0 Then
                saveRight(pXmlDoc, lNode)
            End If
        Next
    End Sub
End Class
