' Keeps the device tree view on the main form in step with device addresses, where each address is
' a two-character kind prefix followed by up to three number characters. Every operation first
' calls GetAllNodes, which flattens the whole tree into the shared FlatNodes list through
' CollectNodes, and then scans that list. Nodes are found by comparing the first five characters
' of their Name with a key built by BuildNodeKey. EnsureNodeAdded creates a missing group node
' before CreateNode attaches the entry under it. The removal methods drop entries and then prune
' group nodes left empty.
Namespace App.DeviceTree
Module DeviceTreeHelper

    ''' <summary>
    ''' Shared by every method; each GetAllNodes call clears and refills this same list and returns
    ''' it, so a list a caller holds is only current until the next call.
    ''' </summary>
    Public FlatNodes As New ArrayList
    ''' <summary>
    ''' Picks one of four lead and separator texts by prefix and puts the number, reformatted,
    ''' between them and the label. An unknown prefix or any error gives a fixed fallback text.
    ''' </summary>
    Public Function BuildNodeText(address As String, label As String) As String
        Try
            ' Left returns the whole string when it is shorter than two characters; Mid returns an
            ' empty string past the end, and Val of that is 0.
            Dim prefix As String = Microsoft.VisualBasic.Left(address, 2)
            Dim number As String = Microsoft.VisualBasic.Mid(address, 3, 3)
            If prefix = StringTable.GetString(38360) Then
                Return StringTable.GetString(40246) & Format(Val(number), StringTable.GetString(36234)) & StringTable.GetString(36266) & label
            ElseIf prefix = StringTable.GetString(38450) Then
                Return StringTable.GetString(40254) & Format(Val(number), StringTable.GetString(36234)) & StringTable.GetString(40262) & label
            ElseIf prefix = StringTable.GetString(38352) Then
                Return StringTable.GetString(40272) & Format(Val(number), StringTable.GetString(36234)) & StringTable.GetString(36218) & label
            ElseIf prefix = StringTable.GetString(38442) Then
                Return StringTable.GetString(40280) & Format(Val(number), StringTable.GetString(36234)) & StringTable.GetString(36980) & label
            Else
                Return StringTable.GetString(40288)
            End If
        Catch ex As Exception
            Return StringTable.GetString(40288)
        End Try
    End Function
    ''' <summary>
    ''' Val normalises the number before formatting, so "AB7" and "AB007" both have 7 as their
    ''' number and yield the same key.
    ''' </summary>
    Public Function BuildNodeKey(address As String) As String
        Try
            Dim prefix As String = Microsoft.VisualBasic.Left(address, 2)
            Dim number As String = Microsoft.VisualBasic.Mid(address, 3, 3)
            Return prefix & Format(Val(number), StringTable.GetString(40294))
        Catch ex As Exception
            Return StringTable.GetString(36658)
        End Try
    End Function
    ''' <summary>
    ''' The parent is looked up by its key; for the two group prefixes a missing parent group is
    ''' created first, under a fixed top-level address. The entry is then created with an image key
    ''' taken from a device table indexed by the address number.
    ''' </summary>
    Public Sub EnsureNodeAdded(address As String, parentAddress As String, label As String)
        Try
            Dim prefix As String = Microsoft.VisualBasic.Left(address, 2)
            Dim number As String = Microsoft.VisualBasic.Mid(address, 3, 3)
            Dim key As String = prefix & Format(Val(number), StringTable.GetString(40294))

            Dim parentPrefix As String = Microsoft.VisualBasic.Left(parentAddress, 2)
            Dim parentNumber As String = Microsoft.VisualBasic.Mid(parentAddress, 3, 3)
            Dim parentKey As String = parentPrefix & Format(Val(parentNumber), StringTable.GetString(40294))

            Dim found As Boolean = False
            ' Unlike the other scans, this one compares the whole Name with the parent key, not
            ' just its first five characters.
            For Each node As System.Windows.Forms.TreeNode In GetAllNodes()
                If (node.Name = parentKey) Then
                    found = True
                    Exit For
                End If
                System.Windows.Forms.Application.DoEvents()
            Next

            ' Only the two group prefixes get an automatic group node. A parent with any other
            ' prefix also skips the CreateNode calls below, so nothing is added.
            If Not found Then
                If parentPrefix = StringTable.GetString(38360) Then
                    CreateNode(StringTable.GetString(37602), StringTable.GetString(38360) & parentNumber, StringTable.GetString(40304), StringTable.GetString(40318))
                ElseIf parentPrefix = StringTable.GetString(38450) Then
                    CreateNode(StringTable.GetString(37602), StringTable.GetString(38450) & parentNumber, StringTable.GetString(40340), StringTable.GetString(40358))
                End If
            End If

            If parentPrefix = StringTable.GetString(38360) Then
                ' CInt(Val(number)) is used as a table index; a number outside the table throws,
                ' and the Catch only writes the message to the debug log.
                CreateNode(parentAddress, address, label, Device.Protocol.CommandSet.ChannelStates(CInt(Val(number))).StatusText)
            ElseIf parentPrefix = StringTable.GetString(38450) Then
                CreateNode(parentAddress, address, label, Device.Protocol.CommandSet.InputDeviceTable(CInt(Val(number))).ProductFileName)
            End If
        Catch ex As Exception
            Device.DeviceIO.AppendDebugLog(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Removes entries whose key matches the address, either under the exact parent or, when
    ''' parentAddress equals one of two fixed values, under any parent with the same prefix. It then
    ''' deletes any empty group nodes.
    ''' </summary>
    Public Sub RemoveMatchingNodes(address As String, parentAddress As String)
        Try
            Dim prefix As String = Microsoft.VisualBasic.Left(address, 2)
            Dim number As String = Microsoft.VisualBasic.Mid(address, 3, 3)
            Dim key As String = prefix & Format(Val(number), StringTable.GetString(40294))

            Dim parentPrefix As String = Microsoft.VisualBasic.Left(parentAddress, 2)
            Dim parentNumber As String = Microsoft.VisualBasic.Mid(parentAddress, 3, 3)
            Dim parentKey As String = parentPrefix & Format(Val(parentNumber), StringTable.GetString(40294))
            Dim node As System.Windows.Forms.TreeNode

            ' Removing nodes inside this loop does not disturb it, because it walks the FlatNodes
            ' snapshot, not the tree's own collections.
            For Each node In GetAllNodes()
                If (Microsoft.VisualBasic.Left(node.Name, 5) = key) Then
                    ' A matching top-level node has no Parent, so this access throws and the empty
                    ' Catch abandons the rest of the method, including the pruning pass.
                    If (Microsoft.VisualBasic.Left(node.Parent.Name, 5) = parentKey) Then
                        node.Remove()
                    ElseIf (Microsoft.VisualBasic.Left(node.Parent.Name, 2) = parentPrefix And parentAddress = StringTable.GetString(40380)) Then
                        node.Remove()
                    ElseIf (Microsoft.VisualBasic.Left(node.Parent.Name, 2) = parentPrefix And parentAddress = StringTable.GetString(40394)) Then
                        node.Remove()
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
            Dim groupNode As System.Windows.Forms.TreeNode
            ' The tree is flattened again because the first pass changed it. Only groups that are
            ' empty at this moment are pruned.
            For Each groupNode In GetAllNodes()
                If (groupNode.Nodes.Count <= 0) Then
                    If (Microsoft.VisualBasic.Left(groupNode.Name, 2) = StringTable.GetString(38360) Or Microsoft.VisualBasic.Left(groupNode.Name, 2) = StringTable.GetString(38450)) Then
                        groupNode.Remove()
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the key at the start of every matching node's Name and keeps the rest, which
    ''' CreateNode fills with the parent's key. For the two entry prefixes it rebuilds the Text from
    ''' the new number and the old text after its first five or six characters. Text for other
    ''' prefixes is left unchanged.
    ''' </summary>
    Public Sub RenameNodes(oldAddress As String, newAddress As String)
        Try
            Dim oldPrefix As String = Microsoft.VisualBasic.Left(oldAddress, 2)
            Dim oldNumber As String = Microsoft.VisualBasic.Mid(oldAddress, 3, 3)
            Dim oldKey As String = oldPrefix & Format(Val(oldNumber), StringTable.GetString(40294))
            Dim newPrefix As String = Microsoft.VisualBasic.Left(newAddress, 2)
            Dim newNumber As String = Microsoft.VisualBasic.Mid(newAddress, 3, 3)
            Dim newKey As String = newPrefix & Format(Val(newNumber), StringTable.GetString(40294))
            Dim node As System.Windows.Forms.TreeNode

            For Each node In GetAllNodes()
                If (Microsoft.VisualBasic.Left(node.Name, 5) = oldKey) Then
                    node.Name = newKey & Microsoft.VisualBasic.Mid(node.Name, 6, 30)

                    Dim oldText As String = node.Text
                    If (oldPrefix = StringTable.GetString(38352)) Then
                        node.Text = StringTable.GetString(40272) & Format(Val(newNumber), StringTable.GetString(36234)) & StringTable.GetString(40408) & Microsoft.VisualBasic.Mid(oldText, 6, 30)
                    ElseIf (oldPrefix = StringTable.GetString(38442)) Then
                        node.Text = StringTable.GetString(40280) & Format(Val(newNumber), StringTable.GetString(36234)) & StringTable.GetString(40414) & Microsoft.VisualBasic.Mid(oldText, 7, 30)
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The parent address prefix selects one of three cases. One prefix adds a root-level node
    ''' whose Text is the raw label. Another adds a child named by its own key. Any other prefix
    ''' names the child by its own key plus the parent key, so one device under two parents gets two
    ''' distinct names.
    ''' </summary>
    Public Sub CreateNode(parentAddress As String, address As String, label As String, imageKey As String)
        Try
            Dim node As System.Windows.Forms.TreeNode
            ' This initial text is replaced in every branch below.
            Dim newNode As New System.Windows.Forms.TreeNode(StringTable.GetString(36658))

            Dim parentKey As String = BuildNodeKey(parentAddress)

            newNode.ImageKey = imageKey
            newNode.SelectedImageKey = imageKey

            If (Microsoft.VisualBasic.Left(parentAddress, 2) = StringTable.GetString(40422)) Then
                newNode.Name = BuildNodeKey(address)
                newNode.Text = label
                My.Forms.MainForm.App_TreeView_Device.Nodes.Add(newNode)
            Else
                If (Microsoft.VisualBasic.Left(parentAddress, 2) = StringTable.GetString(38504)) Then
                    newNode.Name = BuildNodeKey(address)
                    newNode.Text = BuildNodeText(address, label)

                    ' The same TreeNode instance is added to each match. A TreeNode can belong to
                    ' only one collection, so a second match throws, and the empty Catch then
                    ' skips the logging, sorting and expanding.
                    For Each node In GetAllNodes()
                        If (Microsoft.VisualBasic.Left(node.Name.ToString, 5) = parentKey) Then
                            node.Nodes.Add(newNode)
                        End If
                    Next
                Else
                    ' For example, address "AB7" under parent key P gets the Name "AB" + formatted
                    ' 7 + P. Its first five characters still equal its own key, which is what the
                    ' other methods match on.
                    newNode.Name = Microsoft.VisualBasic.Left(address, 2) & Format(Val(Microsoft.VisualBasic.Mid(address, 3, 3)), StringTable.GetString(40294)) & parentKey
                    newNode.Text = BuildNodeText(address, label)
                    For Each node In GetAllNodes()
                        If (Microsoft.VisualBasic.Left(node.Name.ToString, 5) = parentKey) Then
                            node.Nodes.Add(newNode)
                        End If
                    Next
                End If
            End If

            Device.DeviceIO.AppendDebugLog(StringTable.GetString(40430) & parentKey & StringTable.GetString(40488) & newNode.Name & StringTable.GetString(40504) & newNode.Text & StringTable.GetString(40520) & newNode.StateImageKey)

            ' TreeView.Sort with no sorter orders siblings alphabetically by Text, so display
            ' order comes from the texts built above.
            My.Forms.MainForm.App_TreeView_Device.Sort()

            ' Expands every node carrying the prefix used for the second case, so newly attached
            ' children are visible.
            For Each node In GetAllNodes()
                If (Microsoft.VisualBasic.Left(node.Name, 2) = StringTable.GetString(38504)) Then
                    node.Expand()
                End If
                System.Windows.Forms.Application.DoEvents()
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike RemoveMatchingNodes, this ignores the parent and removes every node whose Name starts
    ''' with the key. It then prunes the emptied groups the same way.
    ''' </summary>
    Public Sub RemoveNodeByKey(address As String)
        Try
            Dim prefix As String = Microsoft.VisualBasic.Left(address, 2)
            Dim number As String = Microsoft.VisualBasic.Mid(address, 3, 3)
            Dim key As String = prefix & Format(Val(number), StringTable.GetString(40294))
            Dim node As System.Windows.Forms.TreeNode
            For Each node In GetAllNodes()
                If (Microsoft.VisualBasic.Left(node.Name, 5) = key) Then
                    node.Remove()
                End If
                System.Windows.Forms.Application.DoEvents()
            Next

            Dim groupNode As System.Windows.Forms.TreeNode
            For Each groupNode In GetAllNodes()
                If (groupNode.Nodes.Count <= 0) Then
                    If (Microsoft.VisualBasic.Left(groupNode.Name, 2) = StringTable.GetString(38360) Or Microsoft.VisualBasic.Left(groupNode.Name, 2) = StringTable.GetString(38450)) Then
                        groupNode.Remove()
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Visits nodes at all depths, because the flat list holds them all, and asks the root
    ''' collection to remove each one whose first five name characters differ from one fixed key.
    ''' </summary>
    Public Sub ClearDeviceNodes()
        Dim node As System.Windows.Forms.TreeNode
        Try

            For Each node In GetAllNodes()
                If Microsoft.VisualBasic.Left(node.Name, 5) <> StringTable.GetString(37602) Then
                    My.Forms.MainForm.App_TreeView_Device.Nodes.Remove(node)
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns 1 at the first node whose first five name characters differ from the key. It returns
    ''' 0 when every node matches, when the tree is empty, or on any error.
    ''' </summary>
    Public Function HasMismatchedNode(key As String) As Byte
        Try
            For Each node As System.Windows.Forms.TreeNode In GetAllNodes()
                If (Microsoft.VisualBasic.Left(node.Name, 5) <> key) Then
                    Return 1
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' The match is a case-sensitive substring test. The loop does not stop at the first match, so
    ''' the last matching node in pre-order ends up selected.
    ''' </summary>
    Public Sub SelectNodeByText(text As String)
        Dim node As System.Windows.Forms.TreeNode
        For Each node In GetAllNodes()
            If (node.Text.IndexOf(text) >= 0) Then
                My.Forms.MainForm.App_TreeView_Device.SelectedNode = node
                My.Forms.MainForm.App_TreeView_Device.Focus()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as SelectNodeByText but matches on Name, so a key also finds nodes whose names carry it
    ''' as a parent-key suffix.
    ''' </summary>
    Public Sub SelectNodeByName(name As String)
        Dim node As System.Windows.Forms.TreeNode
        For Each node In GetAllNodes()
            If (node.Name.IndexOf(name) >= 0) Then
                My.Forms.MainForm.App_TreeView_Device.SelectedNode = node
                My.Forms.MainForm.App_TreeView_Device.Focus()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Refreshes FlatNodes the same way GetAllNodes does, without returning it.
    ''' </summary>
    Public Sub ReloadNodeList()
        FlatNodes.Clear()
        CollectNodes(My.Forms.MainForm.App_TreeView_Device.Nodes)
    End Sub
    Public Function GetAllNodes() As ArrayList
        FlatNodes.Clear()
        CollectNodes(My.Forms.MainForm.App_TreeView_Device.Nodes)
        Return FlatNodes
    End Function
    ''' <summary>
    ''' Depth-first pre-order: every node is added before its children. FlatNodes is not cleared
    ''' here, so callers must clear it first.
    ''' </summary>
    Public Sub CollectNodes(nodes As System.Windows.Forms.TreeNodeCollection)
        Dim node As System.Windows.Forms.TreeNode
        Dim parentNode As System.Windows.Forms.TreeNode
        For Each node In nodes
            If node.Nodes.Count > 0 Then
                FlatNodes.Add(node)
                parentNode = node
                CollectNodes(parentNode.Nodes)
            Else
                FlatNodes.Add(node)
            End If
        Next
    End Sub
End Module
End Namespace
