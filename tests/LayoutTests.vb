Imports System.Reflection

''' <summary>
''' The layout of the main window that frmDataView.resx gives: every control inside its parent,
''' none covered by a sibling, the toolbar's buttons reachable and the folder tree browsable.
''' </summary>
Public Class LayoutTests

    ''' <summary>
    ''' Walks the control tree from parent down and adds one text per fault to faults: a child
    ''' outside its parent's client area, a side under 16 px, or two siblings whose bounds meet.
    ''' TabPages and docked children are left out of these checks, but their own children are still
    ''' walked by the recursion below.
    ''' </summary>
    Private Shared Sub CheckChildren(ByVal parent As Control, ByVal faults As List(Of String))
        Dim children = parent.Controls.Cast(Of Control)().Where(Function(c) Not TypeOf c Is TabPage AndAlso c.Dock = DockStyle.None).ToList()
        For Each c In children
            If Not parent.ClientRectangle.Contains(c.Bounds) Then faults.Add(c.Name & " lies outside " & parent.Name)
            If c.Width < 16 OrElse c.Height < 16 Then faults.Add(c.Name & " is too small")
            For Each other In children
                ' The ordinal name comparison reports each overlapping pair once, under the name
                ' that sorts first; for Label1 and Label2 only "Label1 overlaps Label2" is added.
                If other IsNot c AndAlso String.CompareOrdinal(other.Name, c.Name) > 0 AndAlso other.Bounds.IntersectsWith(c.Bounds) Then faults.Add(c.Name & " overlaps " & other.Name)
            Next
        Next
        For Each c As Control In parent.Controls
            CheckChildren(c, faults)
        Next
    End Sub

    <Fact>
    Public Sub EveryControlLiesInsideItsParentUncovered()
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                Try
                    Dim faults As New List(Of String)
                    CheckChildren(view, faults)
                    Assert.Empty(faults)
                    ' Only the count of the three listed pages is compared with TabControl1's
                    ' pages; their names are not checked.
                    Assert.Equal(New String() {"Rubrica", "Password", "Avanzate"}.Length, view.TabControl1.TabPages.Count)
                    Assert.True(view.ClientRectangle.Contains(view.TabControl1.Bounds))
                    ' A distinct ImageIndex count equal to the button count means no two toolbar
                    ' buttons share an image.
                    Assert.Equal(view.ToolBar1.Buttons.Count, view.ToolBar1.Buttons.Cast(Of ToolBarButton)().Select(Function(b) b.ImageIndex).Distinct().Count())
                    Assert.Equal(14, view.ImageList1.Images.Count)
                    Assert.Equal(7, view.ImageList2.Images.Count)
                    Assert.Equal(PublicVar.Text121(PublicVar.Language), view.ToolTip.GetToolTip(view.BtnImportExcel))
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Mono draws no line of a Label or Button whose text area is not taller than its font's line
    ''' (Font.Height); a Button's text area is 8 px lower than the button.
    ''' </summary>
    Private Shared Sub CheckTextHeights(ByVal parent As Control, ByVal faults As List(Of String))
        For Each c As Control In parent.Controls
            ' Example: a Button with client height 21 and a 13 px font has a text area of 13, not
            ' taller than the font, so it is a fault; a Label 14 px high with the same font
            ' passes.
            Dim area = If(TypeOf c Is Button, c.ClientSize.Height - 8, c.ClientSize.Height)
            ' Faults are named Form.Control so a single list can gather them over several forms.
            If (TypeOf c Is Label OrElse TypeOf c Is Button) AndAlso area <= c.Font.Height Then faults.Add(parent.FindForm().Name & "." & c.Name)
            CheckTextHeights(c, faults)
        Next
    End Sub

    <Fact>
    Public Sub EveryTextIsTallEnoughToBeDrawnAndAvanzateShowsOnlyDownload()
        ListTests.WithView("ROSSI;1", Sub(view)
                                          Dim faults As New List(Of String)
                                          ' Each form is shown and pumped for 100 ms before its
                                          ' heights are checked; view is the window WithView
                                          ' already started.
                                          For Each f In New Form() {New frmSet(), view, New frmConfig(), New frmFind(), New frmClearInfo(), New frmClrAllInfo(), New frmReqToSave(), New frmExcel(";"), New frmDwld(), New frmUpl(), New frmAbout()}
                                              f.Show()
                                              Pump(100)
                                              CheckTextHeights(f, faults)
                                          Next
                                          Assert.Empty(faults)
                                          view.TabControl1.SelectedTab = view.TabAvanzate
                                          Pump(100)
                                          ' On the Avanzate tab exactly one button,
                                          ' BtnDownloadAdv, may be visible.
                                          Assert.Equal(New String() {"BtnDownloadAdv"}, view.TabAvanzate.Controls.OfType(Of Button)().Where(Function(b) b.Visible).Select(Function(b) b.Name).ToArray())
                                      End Sub)
    End Sub

    <Fact>
    Public Sub ToolBarButtonsAreClickedWhereTheyAreDrawn()
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                Try
                    Dim bar = view.ToolBar1
                    ' Button rectangles are taken in button order; each must lie within the
                    ' toolbar and not meet the one before it.
                    Dim rects = bar.Buttons.Cast(Of ToolBarButton)().Select(Function(b) b.Rectangle).ToList()
                    For i = 0 To rects.Count - 1
                        Assert.True(bar.ClientRectangle.Contains(rects(i)), "button " & i & " outside the toolbar")
                        If i > 0 Then Assert.False(rects(i).IntersectsWith(rects(i - 1)), "button " & i & " covers " & (i - 1))
                    Next
                    ' The "sum lists" toggle, clicked with the mouse where it is drawn.
                    Dim before = PublicVar.AddDataset
                    ' The click goes to the centre of button 10: a 24 by 22 rectangle at (250, 2)
                    ' gives the point (262, 13), so the toolbar must find the button from the
                    ' point itself.
                    Dim where = New Drawing.Point(rects(10).X + rects(10).Width \ 2, rects(10).Y + rects(10).Height \ 2)
                    Dim args = New MouseEventArgs(MouseButtons.Left, 1, where.X, where.Y, 0)
                    ' OnMouseDown and OnMouseUp are protected members of Control, reached through
                    ' reflection to feed the toolbar a left press and release at that point.
                    GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {args})
                    GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {args})
                    Pump(100)
                    Assert.NotEqual(before, PublicVar.AddDataset)
                    ' AddDataset is put back so the toggled value does not carry beyond this test.
                    PublicVar.AddDataset = before
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub FolderTreeExpandsToTheListFilesOfAFolder()
        Dim folder = TempFile("tree")
        Directory.CreateDirectory(folder)
        ' The folder holds one .xml and one .txt file; only the .xml one must show up in the tree.
        File.WriteAllText(Path.Combine(folder, "a.xml"), "<DSTypedNames />")
        File.WriteAllText(Path.Combine(folder, "b.txt"), "")
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                Try
                    Dim node = view.TreeView.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "/")
                    ' Splitting the absolute path on / gives an empty first part for the leading
                    ' slash, which is dropped; each level is expanded and then the single child
                    ' named by the next part is taken, so Single fails the test if a folder is
                    ' absent or listed twice.
                    For Each part In folder.Split("/"c).Where(Function(p) p <> "")
                        node.Expand()
                        node = node.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = part)
                    Next
                    node.Expand()
                    Assert.Equal(New String() {"a.xml"}, node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                    ' The .xml node must carry image 5 of the tree's image list.
                    Assert.Equal(5, node.Nodes(0).ImageIndex)
                    Assert.Empty(Messages)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

End Class
