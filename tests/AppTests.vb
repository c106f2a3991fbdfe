Imports Configuration
Imports System.Drawing

''' <summary>
''' xUnit creates an instance of this class for each test and disposes it afterwards. That is how
''' Dispose runs after every test here.
''' </summary>
Public Class AppTests
    Implements IDisposable

    ' Each test leaves the main window on Home, as StartTests expects it.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() App.Panels.MainFormHelper.SelectTab(MainForm.App_TabPage_Home))
    End Sub

    ' True when a message posted before the action was handled during it (the program's DoEvents).
    Friend Shared Function Pumps(ByVal action As Action) As Boolean
        Dim ran As Boolean = False
        ' BeginInvoke only queues the lambda on the form's message loop. So ran turns true only if
        ' something inside action processes pending messages. Callers run Pumps inside Ui.Run, on
        ' the UI thread, so the loop cannot get to the queued call before action starts.
        MainForm.BeginInvoke(New MethodInvoker(Sub() ran = True))
        action()
        Return ran
    End Function

    ' A device node with one child, as plain nodes: the group prefixes the handlers look for are hidden.
    Friend Shared Function AddNode() As TreeNode
        ' Callers must remove this node again. Every test that adds it does so in a Finally, so
        ' later tests see the tree unchanged.
        Dim node As New TreeNode("LED") With {.Name = "d0"}
        node.Nodes.Add(New TreeNode("G0") With {.Name = "g0"})
        MainForm.App_TreeView_Device.Nodes.Add(node)
        Return node
    End Function

    <Fact>
    Public Sub LanguageItemRedisplaysTheStoredLanguage()
        Ui.Start()
        Ui.Run(Sub()
                   Try
                       ' The stored language is set directly and the button text is blanked. The
                       ' menu click must therefore read the store and retranslate the window, and
                       ' the reset caption checks the retranslation.
                       ConfigStore.UpdatePrimaryValue("language", "日本語")
                       MainForm.APP_Button_Language.Text = ""
                       MainForm.ToolStripMenuItem2.PerformClick()
                       Assert.Equal("日本語", ConfigStore.GetPrimaryValue("language"))
                       Assert.Equal("日本語", MainForm.APP_Button_Language.Text)
                       Assert.Equal("リセット", MainForm.App_Button_TitleReset.Text)
                   Finally
                       ' The Finally puts English back in the store and reapplies the UI texts
                       ' whether or not the asserts passed.
                       ConfigStore.UpdatePrimaryValue("language", "English")
                       App.Localization.UiTextLocalizer.ApplyLanguageToUi("")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsHome()
        Ui.Start()
        Ui.Run(Sub()
                   ' Starting on another tab makes the switch to Home something the About click
                   ' has to do.
                   MainForm.TabControlForm.SelectedTab = MainForm.App_TabPage_Localize
                   MainForm.ToolStripMenuItem_About.PerformClick()
                   Assert.Same(MainForm.App_TabPage_Home, MainForm.TabControlForm.SelectedTab)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExpandWalksTheTreeAndLeavesDeviceNodesClosed()
        Ui.Start()
        Ui.Run(Sub()
                   Dim node As TreeNode = AddNode()
                   Try
                       ' Pumps must be true, meaning the expand walk processed queued messages
                       ' while it ran. The plain device node must still be closed afterwards.
                       Assert.True(Pumps(Sub() MainForm.App_Button_Expand.PerformClick()))
                       Assert.False(node.IsExpanded)
                   Finally
                       MainForm.App_TreeView_Device.Nodes.Remove(node)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CollapseWalksTheTreeAndLeavesDeviceNodesOpen()
        Ui.Start()
        Ui.Run(Sub()
                   Dim node As TreeNode = AddNode()
                   Try
                       ' The node is opened first, so finding it still open after Collapse shows
                       ' the walk left it alone.
                       node.Expand()
                       Assert.True(Pumps(Sub() MainForm.ToolStripMenuItem_Collapse.PerformClick()))
                       Assert.True(node.IsExpanded)
                   Finally
                       MainForm.App_TreeView_Device.Nodes.Remove(node)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsTheGearPassOfAScan()
        Bus.Fresh()
        ' The frame count before the scan lets the check below look only at frames the scan sent.
        Dim before As Integer = Bus.Frames().Length
        Dim colour As Color
        Ui.Run(Sub()
                   ' The cancel click is queued before RunFullSync starts, so it runs only once
                   ' the sync processes messages, that is, during the scan. The button colour is
                   ' read right after the click, on the UI thread.
                   MainForm.BeginInvoke(New MethodInvoker(Sub()
                                                              MainForm.WaitCircle_Button_Cancel.PerformClick()
                                                              colour = MainForm.WaitCircle_Button_Cancel.ForeColor
                                                          End Sub))
                   Sync.Workflows.SyncModule.RunFullSync()
               End Sub)
        Assert.Equal(Color.Red, colour)
        Dim frames As String = Bus.Frames().Substring(before)
        ' One frame text must be missing and another present. Together these show that the cancel
        ' cut off part of the scan while a later part still ran.
        Assert.DoesNotContain("16b 03 99", frames)
        Assert.Contains("c3 24b 01 FE 30 -> ", frames)
    End Sub

    <Fact>
    Public Sub Button1ClearsTheDebugText()
        Ui.Start()
        Ui.Run(Sub()
                   MainForm.TabControlForm.SelectedTab = MainForm.App_TabPage_Demo
                   ' Text is set to "old" first, so an empty box proves the click cleared it.
                   MainForm.RichTextBoxDebug.Text = "old"
                   MainForm.Button1.PerformClick()
                   Assert.Equal("", MainForm.RichTextBoxDebug.Text)
               End Sub)
    End Sub
End Class
