Imports App.DeviceTree

Public Class DeviceTreeTests
    <Fact>
    Public Sub GetAllNodesWalksParentsFirstAndSelectionTakesTheLastMatch()
        Ui.Start()
        Ui.Run(Sub()
                   Dim tree As TreeView = MainForm.App_TreeView_Device
                   tree.Nodes.Clear()
                   Dim lamp As TreeNode = tree.Nodes.Add("gear1", "lamp A")
                   lamp.Nodes.Add("gear1x", "lamp B").Nodes.Add("gear1y", "lamp C")
                   lamp.Nodes.Add("gear1z", "relay")
                   tree.Nodes.Add("input", "sensor")
                   DeviceTreeHelper.GetAllNodes() ' a second call refills the list, it does not append
                   ' Nodes come parent first, with each child before the next sibling: gear1, then
                   ' its branch down to gear1y, then gear1z, then input.
                   Assert.Equal({"gear1", "gear1x", "gear1y", "gear1z", "input"}, DeviceTreeHelper.GetAllNodes().Cast(Of TreeNode).Select(Function(n) n.Name).ToArray())
                   ' No node's text is exactly lamp, yet a node is selected, and of the three lamp
                   ' nodes the last in walk order wins.
                   DeviceTreeHelper.SelectNodeByText("lamp")
                   Assert.Equal("gear1y", tree.SelectedNode.Name)
                   ' All four names beginning with gear1 match, and gear1z, the last one, is
                   ' selected.
                   DeviceTreeHelper.SelectNodeByName("gear1")
                   Assert.Equal("gear1z", tree.SelectedNode.Name)
                   ' The tree is emptied so later tests start without these nodes.
                   tree.Nodes.Clear()
               End Sub)
    End Sub

    <Fact>
    Public Sub MismatchIsFoundByTheFirstFiveCharactersAndClearingEmptiesTheTree()
        Ui.Start()
        Ui.Run(Sub()
                   Dim tree As TreeView = MainForm.App_TreeView_Device
                   tree.Nodes.Clear()
                   Assert.Equal(0, DeviceTreeHelper.HasMismatchedNode("gear1"))
                   tree.Nodes.Add("gear1", "lamp").Nodes.Add("gear1-input", "sensor")
                   ' A child whose name shares the first five characters, gear1, counts as no
                   ' mismatch.
                   Assert.Equal(0, DeviceTreeHelper.HasMismatchedNode("gear1"))
                   tree.Nodes.Add("gear2", "relay")
                   ' gear2 differs within its first five characters, so one mismatch is counted.
                   Assert.Equal(1, DeviceTreeHelper.HasMismatchedNode("gear1"))
                   DeviceTreeHelper.ClearDeviceNodes()
                   Assert.Equal(0, tree.Nodes.Count)
               End Sub)
    End Sub
End Class
