' Builds a checkable TreeView of a form's menu: one root node for the form, then one node for each
' menu item with non-blank text, nested as the menu is, down to six levels below the root. A first
' pass over the MenuStrip items un-hides the items of the first four levels and gathers their
' Names into delimited lists. A second pass walks the same MenuStrip by index. It adds nodes with
' position-based keys and finds each parent again by key with Find. Items whose
' AccessibleDescription is 2 get Entry, Modify and Delete child nodes in place of their own
' sub-items. JK_AddMenuList clears the tree, and JK_CheckAllChildNodes1 pushes a checked state
' down a branch.
Option Compare Text

Module JK_ModOperatorGroup
    ''' <summary>
    ''' Win32 flag that makes GetMenuString treat its item argument as a zero-based position rather
    ''' than a command ID.
    ''' </summary>
    Private Const MF_BYPOSITION As Integer = &H400
    ''' <summary>
    ''' Empties the tree and does nothing else; P_Frm is never read. Because of On Error Resume
    ''' Next, an error while clearing, such as a tree that is Nothing, returns quietly instead of
    ''' raising. JK_AddFormMenuList never clears, so calling this first leaves a tree that holds
    ''' only the next form's nodes.
    ''' </summary>
    Public Function JK_AddMenuList(ByRef P_TreeView As System.Windows.Forms.TreeView, _
                                   ByRef P_Frm As System.Windows.Forms.Form)
        On Error Resume Next
        P_TreeView.Nodes.Clear()
    End Function

    ''' <summary>
    ''' Appends the menu of P_Frm to P_TreeView under a new root whose key, text and Tag are all the
    ''' form's Name, keeping any nodes already there. Every node it adds starts checked. Each menu
    ''' node's Tag holds the menu item's Name, so callers can map nodes back to items by Tag; keys
    ''' only encode positions. P_MFrm is read only on the MDI-child branch. The function returns no
    ''' value.
    ''' </summary>
    Public Function JK_AddFormMenuList(ByRef P_TreeView As System.Windows.Forms.TreeView, _
                                   ByRef P_Frm As System.Windows.Forms.Form, _
                                   Optional ByRef P_MFrm As System.Windows.Forms.Form = Nothing)
        ' From here on a failing statement is skipped and the next one runs, so the function never
        ' raises. For example, a Find that matches nothing makes its Add fail, and no node is
        ' added at that point.
        On Error Resume Next

        Dim lngWindowMenu As Integer
        Dim lngMenuCount As Integer
        Dim lngSubMenu As Integer
        Dim lngSubMenuCount As Integer
        Dim lngSubMenu2 As Integer
        Dim lngSubMenuCount2 As Integer
        Dim lngSubMenu3 As Integer
        Dim lngSubMenuCount3 As Integer
        Dim lngSubMenu4 As Integer
        Dim lngSubMenuCount4 As Integer
        Dim lngSubMenu5 As Integer
        Dim lngSubMenuCount5 As Integer
        Dim lngLoop As Integer
        Dim lngSubLoop As Integer
        Dim lngSubLoop2 As Integer
        Dim lngSubLoop3 As Integer
        Dim lngSubLoop4 As Integer
        Dim lngSubLoop5 As Integer
        Dim strWindowMenuName As String
        Dim strBuffer As String
        Dim lngMenuResult As Integer
        Dim lngMenuResult2 As Integer
        Dim lngMenuResult3 As Integer
        Dim lngMenuResult4 As Integer
        Dim lngMenuResult5 As Integer
        Dim lngMenuResult6 As Integer

        Dim strNodeKey As String
        Dim strNodeUp2 As String
        Dim strNodeUp3 As String
        Dim strNodeUp4 As String
        Dim strNodeUp5 As String
        Dim strNodeUp6 As String
        Dim strDesc As String
        Dim strDesc2 As String
        Dim strDesc3 As String
        Dim strDesc4 As String
        Dim strDesc5 As String
        Dim strMenuNodeKey As String
        Dim nNode As System.Windows.Forms.TreeNode

        Dim sChild As Control
        Dim s_MenuNameAll As System.Windows.Forms.ToolStripMenuItem
        Dim s_MenuName As System.Windows.Forms.ToolStripDropDownItem
        Dim s_MenuName2 As System.Windows.Forms.ToolStripDropDownItem
        Dim s_MenuName3 As System.Windows.Forms.ToolStripDropDownItem
        ' Ends up as the last MenuStrip found among the form's direct controls; only that strip is
        ' walked in the second pass.
        Dim sMenu As System.Windows.Forms.MenuStrip
        ' Suffix 1, 2 or 3 added to an item's key for its Entry, Modify and Delete nodes.
        Dim sRejoin As Integer
        ' Running ':$:'-joined lists from the first pass: sTagAllChkStr collects item Names and
        ' sTagAllStr one 0 per item, in the same order.
        Dim sTagAllStr As String
        Dim sTagAllChkStr As Object
        Dim sName As String
        Dim sChk As String
        Dim sSplitChk() As String
        Dim SC As Integer
        Dim ReturnArrayName() As String
        ' Running position in the split arrays during the second pass, moved one step for each
        ' item visited; SC is the index of the current item within its own level's collection.
        Dim sThisCP As Integer
        Dim ArraySC As Integer
        Dim sStr As String

        ' Only direct child controls are tested, so a MenuStrip placed inside another container is
        ' not found. With several strips, the first pass records the items of all of them, while
        ' sMenu is left on the last one.
        For Each sChild In P_Frm.Controls
            If TypeOf sChild Is MenuStrip Then
                sMenu = CType(sChild, MenuStrip)
                ' First pass, depth first: each item is made visible on the form itself, and its
                ' Name is appended to the lists before its sub-items. For items named File, New
                ' and Open in that nesting, sTagAllChkStr becomes File:$:New:$:Open and sTagAllStr
                ' becomes 0:$:0:$:0, since Val("0") is 0.
                For Each s_MenuNameAll In sMenu.Items
                    sRejoin = 0
                    If s_MenuNameAll.Visible = False Then
                        s_MenuNameAll.Visible = True
                    End If
                    sName = s_MenuNameAll.Name
                    sChk = "0"
                    ' sTagAllChkStr starts as Nothing, which compares equal to an empty string, so
                    ' the first Name is stored without a leading separator.
                    If sTagAllChkStr = "" Then
                        sTagAllChkStr = sName
                    Else
                        sTagAllChkStr = sTagAllChkStr & ":$:" & sName
                    End If
                    If sTagAllStr = "" Then
                        sTagAllStr = Val(sChk)
                    Else
                        sTagAllStr = sTagAllStr & ":$:" & Val(sChk)
                    End If

                    For Each s_MenuName In s_MenuNameAll.DropDownItems
                        sRejoin = 0
                        If s_MenuName.Visible = False Then
                            s_MenuName.Visible = True
                        End If
                        sName = s_MenuName.Name
                        sChk = "0"
                        If sTagAllChkStr = "" Then
                            sTagAllChkStr = sName
                        Else
                            sTagAllChkStr = sTagAllChkStr & ":$:" & sName
                        End If
                        If sTagAllStr = "" Then
                            sTagAllStr = Val(sChk)
                        Else
                            sTagAllStr = sTagAllStr & ":$:" & Val(sChk)
                        End If

                        For Each s_MenuName2 In s_MenuName.DropDownItems
                            sRejoin = 0
                            If s_MenuName2.Visible = False Then
                                s_MenuName2.Visible = True
                            End If
                            sName = s_MenuName2.Name
                            sChk = "0"
                            If sTagAllChkStr = "" Then
                                sTagAllChkStr = sName
                            Else
                                sTagAllChkStr = sTagAllChkStr & ":$:" & sName
                            End If
                            If sTagAllStr = "" Then
                                sTagAllStr = Val(sChk)
                            Else
                                sTagAllStr = sTagAllStr & ":$:" & Val(sChk)
                            End If

                            ' The first pass stops at this fourth level. Items deeper down are
                            ' neither made visible nor recorded, though the second pass still
                            ' walks them into the tree.
                            For Each s_MenuName3 In s_MenuName2.DropDownItems
                                sRejoin = 0
                                If s_MenuName3.Visible = False Then
                                    s_MenuName3.Visible = True
                                End If
                                sName = s_MenuName3.Name
                                sChk = "0"
                                If sTagAllChkStr = "" Then
                                    sTagAllChkStr = sName
                                Else
                                    sTagAllChkStr = sTagAllChkStr & ":$:" & sName
                                End If
                                If sTagAllStr = "" Then
                                    sTagAllStr = Val(sChk)
                                Else
                                    sTagAllStr = sTagAllStr & ":$:" & Val(sChk)
                                End If
                            Next
                        Next
                    Next
                Next

            End If
        Next
        ' Split turns the two lists back into parallel arrays, in which entry i belongs to the
        ' i-th item the first pass visited.
        ReturnArrayName = Split(sTagAllChkStr, ":$:")
        sSplitChk = Split(sTagAllStr, ":$:")
        ' The second pass starts reading these arrays from the beginning.
        sThisCP = 0
        sStr = P_Frm.Name
        ' Each call adds one more root and removes nothing, so several forms can share a tree.
        ' Their keys can then coincide. A form named A with top item 12 and a form named A1 with
        ' top item 2 both give A12., and the lookups below take whichever match Find returns first
        ' in the whole tree.
        nNode = P_TreeView.Nodes.Add(sStr, sStr)
        nNode.Tag = sStr

        ' GetMenu returns the Win32 menu handle of the window. The GetMenuString and GetSubMenu
        ' calls below read that menu by position, level by level, alongside the MenuStrip.
        If TypeOf P_Frm Is System.Windows.Forms.Form Then
            lngWindowMenu = GetMenu(P_Frm.Handle)
        ElseIf Not P_Frm.MdiParent Is Nothing Then
            ' The MDI child is shown and sent to the back before its menu is read; it is closed
            ' again after the walk.
            P_Frm.Show()
            P_Frm.SendToBack()
            lngWindowMenu = GetMenu(P_MFrm.Handle.ToInt32)
        Else
            lngWindowMenu = GetMenu(P_Frm.Handle.ToInt32)
        End If

        lngMenuCount = GetMenuItemCount(lngWindowMenu)
        ' The top-level loop runs over the MenuStrip's item count, so the strip decides how many
        ' items are visited.
        lngMenuCount = sMenu.Items.Count

        ' Second pass, by index. At each level, SC holds the current position and the node is
        ' built from the MenuStrip item at that position: its Text becomes the node text and its
        ' Name the Tag.
        For lngLoop = 0 To lngMenuCount - 1
            strBuffer = Space(255)
            'Get the menu name into this buffer
            SC = lngLoop
            lngMenuResult = GetMenuString(lngWindowMenu, lngLoop, strBuffer, 255, MF_BYPOSITION)
            ' After these assignments strWindowMenuName holds the full Text of top-level item SC,
            ' and that is the node text used below.
            strWindowMenuName = Mid(strBuffer, 1, strBuffer.Trim.Length)
            strWindowMenuName = sMenu.Items.Item(SC).Text
            strWindowMenuName = Mid(strWindowMenuName, 1, strWindowMenuName.Length - 1)
            strWindowMenuName = sMenu.Items.Item(SC).Text
            strMenuNodeKey = ReturnArrayName(sThisCP)
            strMenuNodeKey = sMenu.Items.Item(SC).Name
            ArraySC = sSplitChk(sThisCP)
            ' sThisCP advances for every item reached, including those skipped below for blank
            ' text.
            sThisCP = sThisCP + 1
            ' Items whose Text is empty or only spaces get no node, and their sub-items are not
            ' walked. Their index is still used up: with form F and a blank item at position 1,
            ' the next item gets key F2. and no key F1. exists.
            If strWindowMenuName.Trim <> "" Then
                ' nNode still refers to the node added last, which is the root on the first
                ' iteration, so that node is expanded and checked before the next node is created.
                nNode.Expand()
                nNode.Checked = True
                nNode.ExpandAll()

                ' strNodeKey is the form name and begins the backslash paths held in strNodeUp2
                ' and the deeper strNodeUp variables, each extended by the Name of the item above.
                strNodeKey = sStr
                ' Child keys are the parent key followed by this level's index and a dot.
                ' For example, top item 2 under a form named F gets key "F2.", and its sub-item 0
                ' gets "F2.0.". The parent is looked up by that key across the whole tree, and the
                ' first match is used.
                nNode = P_TreeView.Nodes.Find(sStr, True)(0).Nodes.Add(sStr & lngLoop.ToString & ".", strWindowMenuName)
                ' Tag holds the item's Name rather than its key, so two items with the same Name
                ' give nodes with equal Tags.
                nNode.Tag = strMenuNodeKey
                nNode.Checked = True

                ' GetSubMenu takes the Win32 submenu at the same position, and the deeper levels
                ' pass it on to their own GetMenuString and GetSubMenu calls.
                lngSubMenu = GetSubMenu(lngWindowMenu, lngLoop)
                lngSubMenuCount = GetMenuItemCount(lngSubMenu)
                ' The cast to ToolStripMenuItem gives access to DropDownItems, whose count decides
                ' whether the second level is walked at all.
                s_MenuNameAll = CType(sMenu.Items.Item(SC), System.Windows.Forms.ToolStripMenuItem)
                lngSubMenuCount = s_MenuNameAll.DropDownItems.Count
                If Val(lngSubMenuCount) > 0 Then
                    'get it's sub-menus
                    strNodeUp2 = strNodeKey & "\" & strMenuNodeKey
                    ' SC is set to this level's index, so items are read from s_MenuNameAll; the
                    ' parent's position stays in lngLoop for building keys.
                    For lngSubLoop = 0 To lngSubMenuCount - 1
                        strBuffer = Space(255)
                        ' Get the menu name into this buffer
                        SC = lngSubLoop

                        lngMenuResult2 = GetMenuString(lngSubMenu, lngSubLoop, strBuffer, 255, MF_BYPOSITION)

                        ' As at the top level, strDesc ends as the drop-down item's Text, assigned
                        ' just after this buffer trimming.
                        strDesc = Mid(strBuffer, 1, strBuffer.Trim.Length)
                        strDesc = Mid(strDesc, 1, strDesc.Length - 1)
                        strDesc = s_MenuNameAll.DropDownItems.Item(SC).Text
                        strMenuNodeKey = ReturnArrayName(sThisCP)
                        strMenuNodeKey = s_MenuNameAll.DropDownItems.Item(SC).Name
                        ArraySC = sSplitChk(sThisCP)
                        sThisCP = sThisCP + 1

                        ' Same rule as at the top level: a blank Text gives no node, and the
                        ' item's sub-items are not walked.
                        If strDesc.Trim <> "" Then
                            nNode.Expand()
                            nNode.Checked = True

                            nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & ".", strDesc)
                            nNode.Tag = strMenuNodeKey
                            nNode.Checked = True

                            ' AccessibleDescription is a string, and assigning it to the Integer
                            ' ArraySC converts it. A value of "2" takes the Entry/Modify/Delete
                            ' branch, and the item's own drop-down items never appear in the tree.
                            ' Any other value walks its sub-items instead.
                            ArraySC = s_MenuNameAll.DropDownItems.Item(SC).AccessibleDescription
                            If ArraySC = 2 Then
                                nNode.Expand()
                                nNode.Checked = True

                                sRejoin = 1
                                ' The action nodes take the item's key plus 1, 2 or 3. For
                                ' example, item "F2.0." gets "F2.0.1" for Entry, "F2.0.2" for Modify and
                                ' "F2.0.3" for Delete. All three share the item's Name as Tag, so
                                ' only the key suffix or the text tells them apart.
                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & sRejoin.ToString, "Entry")
                                nNode.Tag = strMenuNodeKey
                                nNode.Checked = True

                                sRejoin = 2
                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & sRejoin.ToString, "Modify")
                                nNode.Tag = strMenuNodeKey
                                nNode.Checked = True

                                sRejoin = 3
                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & sRejoin.ToString, "Delete")
                                nNode.Tag = strMenuNodeKey
                                nNode.Checked = True
                            Else
                                'get it's sub-menus
                                lngSubMenu2 = GetSubMenu(lngSubMenu, lngSubLoop)
                                lngSubMenuCount2 = GetMenuItemCount(lngSubMenu2)
                                ' A ToolStripDropDownItem is needed for its DropDownItems. If the
                                ' item is not one, s_MenuName is Nothing and no sub-items are
                                ' walked.
                                s_MenuName = TryCast(s_MenuNameAll.DropDownItems.Item(SC), System.Windows.Forms.ToolStripDropDownItem)
                                ' The count is reset to 0 before the TryCast result is checked, so
                                ' an item without a drop-down list is treated as having no
                                ' sub-items instead of keeping the Win32 count just read.
                                lngSubMenuCount2 = 0
                                If s_MenuName IsNot Nothing Then lngSubMenuCount2 = s_MenuName.DropDownItems.Count
                                If Val(lngSubMenuCount2) > 0 Then
                                    strNodeUp3 = strNodeUp2 & "\" & strMenuNodeKey
                                    ' Third level: SC now indexes s_MenuName's items, while
                                    ' lngLoop and lngSubLoop keep the positions above for building
                                    ' keys.
                                    For lngSubLoop2 = 0 To lngSubMenuCount2 - 1
                                        strBuffer = Space(255)
                                        ' Get the menu name into this buffer
                                        SC = lngSubLoop2

                                        lngMenuResult3 = GetMenuString(lngSubMenu2, lngSubLoop2, strBuffer, 255, MF_BYPOSITION)

                                        strDesc2 = Mid(strBuffer, 1, strBuffer.Trim.Length)
                                        strDesc2 = Mid(strDesc2, 1, strDesc2.Length - 1)
                                        strMenuNodeKey = ReturnArrayName(sThisCP)
                                        strDesc2 = s_MenuName.DropDownItems.Item(SC).Text
                                        strMenuNodeKey = s_MenuName.DropDownItems.Item(SC).Name
                                        ArraySC = sSplitChk(sThisCP)
                                        sThisCP = sThisCP + 1

                                        If strDesc2.Trim <> "" Then
                                            nNode.Expand()
                                            nNode.Checked = True

                                            ' Third-level keys extend the second-level key with
                                            ' lngSubLoop2. For example, "F2.0." plus index 1 gives
                                            ' "F2.0.1.". Entry keys built one level up end
                                            ' without a dot, so they do not match.
                                            nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & ".", strDesc2)
                                            nNode.Tag = strMenuNodeKey
                                            nNode.Checked = True

                                            ArraySC = s_MenuName.DropDownItems.Item(SC).AccessibleDescription
                                            If ArraySC = 2 Then
                                                nNode.Expand()
                                                nNode.Checked = True

                                                sRejoin = 1
                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & sRejoin.ToString, "Entry")
                                                nNode.Tag = strMenuNodeKey
                                                nNode.Checked = True

                                                sRejoin = 2
                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & sRejoin.ToString, "Modify")
                                                nNode.Tag = strMenuNodeKey
                                                nNode.Checked = True

                                                sRejoin = 3
                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & sRejoin.ToString, "Delete")
                                                nNode.Tag = strMenuNodeKey
                                                nNode.Checked = True
                                            Else
                                                lngSubMenu3 = GetSubMenu(lngSubMenu2, lngSubLoop2)
                                                lngSubMenuCount3 = GetMenuItemCount(lngSubMenu3)
                                                ' s_MenuName4 is declared inside this branch and,
                                                ' like s_MenuName, is Nothing when the item has no
                                                ' drop-down list, which leaves the count below at 0.
                                                Dim s_MenuName4 As System.Windows.Forms.ToolStripDropDownItem = TryCast(s_MenuName.DropDownItems.Item(SC), System.Windows.Forms.ToolStripDropDownItem)
                                                lngSubMenuCount3 = 0
                                                If s_MenuName4 IsNot Nothing Then lngSubMenuCount3 = s_MenuName4.DropDownItems.Count
                                                If Val(lngSubMenuCount3) > 0 Then
                                                    strNodeUp4 = strNodeUp3 & "\" & strMenuNodeKey
                                                    For lngSubLoop3 = 0 To lngSubMenuCount3 - 1
                                                        SC = lngSubLoop3
                                                        strBuffer = Space(255)
                                                        lngMenuResult4 = GetMenuString(lngSubMenu3, lngSubLoop3, strBuffer, 255, MF_BYPOSITION)

                                                        strDesc3 = Mid(strBuffer, 1, strBuffer.Trim.Length)
                                                        strDesc3 = Mid(strDesc3, 1, strDesc3.Length - 1)
                                                        strMenuNodeKey = ReturnArrayName(sThisCP)
                                                        strDesc3 = s_MenuName4.DropDownItems.Item(SC).Text
                                                        strMenuNodeKey = s_MenuName4.DropDownItems.Item(SC).Name
                                                        ArraySC = sSplitChk(sThisCP)
                                                        sThisCP = sThisCP + 1

                                                        If strDesc3.Trim <> "" Then
                                                            nNode.Expand()
                                                            nNode.Checked = True

                                                            nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & ".", strDesc3)
                                                            nNode.Tag = strMenuNodeKey
                                                            nNode.Checked = True

                                                            ArraySC = s_MenuName4.DropDownItems.Item(SC).AccessibleDescription
                                                            ' A description of 2 at the fourth level adds the
                                                            ' three action nodes under this item instead of
                                                            ' walking its sub-items.
                                                            If ArraySC = 2 Then
                                                                nNode.Expand()
                                                                nNode.Checked = True

                                                                sRejoin = 1
                                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & sRejoin.ToString, "Entry")
                                                                nNode.Tag = strMenuNodeKey
                                                                nNode.Checked = True

                                                                sRejoin = 2
                                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & sRejoin.ToString, "Modify")
                                                                nNode.Tag = strMenuNodeKey
                                                                nNode.Checked = True

                                                                sRejoin = 3
                                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & sRejoin.ToString, "Delete")
                                                                nNode.Tag = strMenuNodeKey
                                                                nNode.Checked = True
                                                            Else
                                                                lngSubMenu4 = GetSubMenu(lngSubMenu3, lngSubLoop3)
                                                                lngSubMenuCount4 = GetMenuItemCount(lngSubMenu4)
                                                                Dim s_MenuName5 As System.Windows.Forms.ToolStripDropDownItem = TryCast(s_MenuName4.DropDownItems.Item(SC), System.Windows.Forms.ToolStripDropDownItem)
                                                                lngSubMenuCount4 = 0
                                                                If s_MenuName5 IsNot Nothing Then lngSubMenuCount4 = s_MenuName5.DropDownItems.Count
                                                                ' The fifth level is walked only when s_MenuName5
                                                                ' exists and has drop-down items; SC is then reused
                                                                ' for this level's index.
                                                                If Val(lngSubMenuCount4) > 0 Then
                                                                    strNodeUp5 = strNodeUp4 & "\" & strMenuNodeKey
                                                                    For lngSubLoop4 = 0 To lngSubMenuCount4 - 1
                                                                        strBuffer = Space(255)
                                                                        SC = lngSubLoop4
                                                                        lngMenuResult5 = GetMenuString(lngSubMenu4, lngSubLoop4, strBuffer, 255, MF_BYPOSITION)

                                                                        strDesc4 = Mid(strBuffer, 1, strBuffer.Trim.Length)
                                                                        strDesc4 = Mid(strDesc4, 1, strDesc4.Length - 1)
                                                                        strMenuNodeKey = ReturnArrayName(sThisCP)
                                                                        strDesc4 = s_MenuName5.DropDownItems.Item(SC).Text
                                                                        strMenuNodeKey = s_MenuName5.DropDownItems.Item(SC).Name
                                                                        ArraySC = sSplitChk(sThisCP)
                                                                        sThisCP = sThisCP + 1

                                                                        If strDesc4.Trim <> "" Then
                                                                            nNode.Expand()
                                                                            nNode.Checked = True

                                                                            nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & ".", strDesc4)
                                                                            nNode.Tag = strMenuNodeKey
                                                                            nNode.Checked = True

                                                                            ArraySC = s_MenuName5.DropDownItems.Item(SC).AccessibleDescription
                                                                            ' Last level that can carry Entry, Modify and Delete
                                                                            ' nodes.
                                                                            If ArraySC = 2 Then
                                                                                nNode.Expand()
                                                                                nNode.Checked = True

                                                                                sRejoin = 1
                                                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & "." & sRejoin.ToString, "Entry")
                                                                                nNode.Tag = strMenuNodeKey
                                                                                nNode.Checked = True

                                                                                sRejoin = 2
                                                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & "." & sRejoin.ToString, "Modify")
                                                                                nNode.Tag = strMenuNodeKey
                                                                                nNode.Checked = True

                                                                                sRejoin = 3
                                                                                nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & "." & sRejoin.ToString, "Delete")
                                                                                nNode.Tag = strMenuNodeKey
                                                                                nNode.Checked = True
                                                                            Else
                                                                                lngSubMenu5 = GetSubMenu(lngSubMenu4, lngSubLoop4)
                                                                                lngSubMenuCount5 = GetMenuItemCount(lngSubMenu5)
                                                                                Dim s_MenuName6 As System.Windows.Forms.ToolStripDropDownItem = TryCast(s_MenuName5.DropDownItems.Item(SC), System.Windows.Forms.ToolStripDropDownItem)
                                                                                lngSubMenuCount5 = 0
                                                                                If s_MenuName6 IsNot Nothing Then lngSubMenuCount5 = s_MenuName6.DropDownItems.Count
                                                                                ' The sixth level is walked only when s_MenuName6
                                                                                ' exists and has drop-down items.
                                                                                If Val(lngSubMenuCount5) > 0 Then
                                                                                    strNodeUp6 = strNodeUp5 & "\" & strMenuNodeKey
                                                                                    ' Sixth and last level: these items get a node but
                                                                                    ' no AccessibleDescription check. None of them
                                                                                    ' receives Entry, Modify or Delete children, and
                                                                                    ' their own drop-down items are not walked.
                                                                                    For lngSubLoop5 = 0 To lngSubMenuCount5 - 1
                                                                                        strBuffer = Space(255)
                                                                                        SC = lngSubLoop5
                                                                                        lngMenuResult6 = GetMenuString(lngSubMenu5, lngSubLoop5, strBuffer, 255, MF_BYPOSITION)

                                                                                        strDesc5 = Mid(strBuffer, 1, strBuffer.Trim.Length)
                                                                                        strDesc5 = Mid(strDesc5, 1, strDesc5.Length - 1)
                                                                                        strMenuNodeKey = ReturnArrayName(sThisCP)
                                                                                        strDesc5 = s_MenuName6.DropDownItems.Item(SC).Text
                                                                                        strMenuNodeKey = s_MenuName6.DropDownItems.Item(SC).Name
                                                                                        ArraySC = sSplitChk(sThisCP)
                                                                                        sThisCP = sThisCP + 1

                                                                                        If strDesc5.Trim <> "" Then
                                                                                            nNode.Expand()
                                                                                            nNode.Checked = True

                                                                                            ' Sixth-level key: the form name followed by six
                                                                                            ' indices, each followed by a dot.
                                                                                            nNode = P_TreeView.Nodes.Find(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & ".", True)(0).Nodes.Add(sStr & lngLoop.ToString & "." & lngSubLoop.ToString & "." & lngSubLoop2.ToString & "." & lngSubLoop3.ToString & "." & lngSubLoop4.ToString & "." & lngSubLoop5.ToString & ".", strDesc5)
                                                                                            nNode.Tag = strMenuNodeKey
                                                                                            nNode.Checked = True
                                                                                        End If
                                                                                    Next
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' The form is closed only on the branch that pairs with the Show and SendToBack call for
        ' an MDI child; on the first branch it is left as it was.
        If TypeOf P_Frm Is System.Windows.Forms.Form Then


        Else
            If Not P_Frm.MdiParent Is Nothing Then
                P_Frm.Close()
            End If
        End If
        ' nNode is the last node added, or the root if none were, so only that node and its
        ' subtree are expanded here.
        nNode.ExpandAll()
    End Function

    ''' <summary>
    ''' Sets Checked on every descendant of treeNode, depth first, and leaves treeNode itself
    ''' unchanged; a node without children returns at once. Each assignment raises the TreeView's
    ''' BeforeCheck and AfterCheck events with action Unknown. An AfterCheck handler that calls this
    ''' method is therefore entered again once for each descendant.
    ''' </summary>
    Public Sub JK_CheckAllChildNodes1(ByVal treeNode As System.Windows.Forms.TreeNode, ByVal nodeChecked As Boolean)
        Dim node As System.Windows.Forms.TreeNode

        For Each node In treeNode.Nodes
            ' Each node is set before its own children, and its whole subtree is finished before
            ' the next sibling is set.
            node.Checked = nodeChecked
            ' The guard only skips a call that would loop over an empty collection.
            If node.Nodes.Count > 0 Then
                ' If the current node has child nodes, call JK_CheckAllChildNodes1 recursively.
                Call JK_CheckAllChildNodes1(node, nodeChecked)
            End If
        Next

    End Sub
End Module
