Imports CForms

Public Class CFormsTests

    <Fact>
    Public Sub CListView_FindEmbeddedControlRowIndex_GivesTheRowTheControlWasAddedTo()
        Using f As New Form(), lv As New CListView()
            lv.View = View.Details
            lv.Columns.Add("a", 80)
            lv.Columns.Add("b", 80)
            f.Controls.Add(lv)
            f.Show()
            Dim buttons(2) As Button
            For row As Integer = 0 To 2
                lv.Items.Add(New ListViewItem(New String() {"row" & row, ""}))
                buttons(row) = New Button()
                ' Each button goes into column 1 of the item just added, since Items.Count - 1 is
                ' that item's index, so buttons(row) sits in row row.
                lv.AddEmbeddedControl(buttons(row), 1, lv.Items.Count - 1, DockStyle.None, Drawing.ContentAlignment.MiddleCenter)
            Next

            Assert.Equal(2, lv.FindEmbeddedControlRowIndex(buttons(2)))
            Assert.Equal(0, lv.FindEmbeddedControlRowIndex(buttons(0)))
            ' With both coordinates 1, this is the cell where buttons(1) was placed.
            Assert.Same(buttons(1), lv.GetEmbeddedControl(1, 1))

            ' Once removed, the control has no row, so the lookup gives -1 and its cell gives
            ' Nothing.
            lv.RemoveEmbeddedControl(buttons(1))
            Assert.Equal(-1, lv.FindEmbeddedControlRowIndex(buttons(1)))
            Assert.Null(lv.GetEmbeddedControl(1, 1))
        End Using
    End Sub

    <Fact>
    Public Sub CTabControl_WithHiddenTabs_ChangesPageOnlyThroughSelectTab()
        Using f As New Form(), tc As New CTabControl()
            Dim page1 As New TabPage("one"), page2 As New TabPage("two")
            tc.Controls.Add(page1)
            tc.Controls.Add(page2)
            ' With tabs hidden, the only way to change page is SelectTab.
            tc.HideTabPages = True
            tc.Size = New Drawing.Size(300, 200)
            f.Controls.Add(tc)
            f.Show()

            tc.SelectTab(page2)
            Assert.Same(page2, tc.SelectedTab)
            ' No tab strip: the page covers the whole control.
            Assert.Equal(New Drawing.Rectangle(0, 0, 300, 200), page2.Bounds)

            ' Setting SelectedIndex directly is ignored while tabs are hidden, so page2 stays
            ' selected rather than moving to page1.
            tc.SelectedIndex = 0
            Assert.Same(page2, tc.SelectedTab)
        End Using
    End Sub

End Class
