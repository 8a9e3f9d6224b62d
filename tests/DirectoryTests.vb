''' <summary>
''' Drives the main form against the test domain without logging on, and checks how it shows the
''' directory. The tests cover the tree of containers under the domain node, the computers and users
''' a clicked node lists, and the search panel. Each test starts its own form through Fixture.Start,
''' which answers any dialogs the form opens, and disposes of the form at the end.
''' </summary>
Public Class DirectoryTests

    <Fact>
    Public Sub TheTreeHoldsTheDomainsContainersNested()
        Using form = Fixture.Start(logOn:=False)
            Dim domain As TreeNode = form.TreeAD.Nodes(0)
            Dim names = domain.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
            Assert.Contains("Users", names)
            Assert.Contains("Computers", names)
            Dim sales As TreeNode = domain.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Sales")
            ' Each container node keeps its distinguished name in Tag, built from its OU name
            ' followed by the domain base.
            Assert.Equal("OU=Sales," & Fixture.Base, sales.Tag)
            Assert.Equal({"London"}, sales.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            ' Nested OUs sit under their parent, the tree starts expanded, and the results panel
            ' is the one shown at start.
            Assert.True(sales.IsExpanded)
            Assert.True(form.PNLADResult.Visible)
            Assert.False(form.PNLCreateUser2.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingANodeListsItsComputersAndUsers()
        Using form = Fixture.Start(logOn:=False, ping:=True)
            Fixture.ClickNode(form, "Sales")
            Dim items = form.lstResults.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
            Assert.Equal({"Ann Lee", "Bob Ray", "PC1", "PC2"}, items.Keys.OrderBy(Function(k) k))
            ' Item Name holds the full LDAP path, server included, and the same path is the
            ' ListView key looked up below.
            Assert.Equal("LDAP://simplead.test/CN=PC1,OU=Sales," & Fixture.Base, items("PC1").Name)
            Assert.Equal("LDAP://simplead.test/CN=Ann Lee,OU=Sales," & Fixture.Base, items("Ann Lee").Name)
            Assert.Equal({"computer", "computer", "user", "user"}, {items("PC1").Tag, items("PC2").Tag, items("Ann Lee").Tag, items("Bob Ray").Tag})
            ' With pinging on, both Sales PCs get image 1 and the two users get 4 and 5, while
            ' LOCALHOST below gets 0.
            Assert.Equal({1, 1, 4, 5}, {items("PC1").ImageIndex, items("PC2").ImageIndex, items("Ann Lee").ImageIndex, items("Bob Ray").ImageIndex})

            Fixture.ClickNode(form, "Computers")
            ' This lookup goes through the Items key, so it only works if that key is the LDAP
            ' path.
            Assert.Equal(0, form.lstResults.Items("LDAP://simplead.test/CN=LOCALHOST,CN=Computers," & Fixture.Base).ImageIndex)

            ' The domain node searches the domain's root, which holds no computer or user directly.
            Fixture.ClickNode(form)
            Assert.Empty(form.lstResults.Items)
            ' An empty message list shows that the empty root search raised no error box.
            Assert.Empty(Fixture.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsUsersAndComputersByName()
        Using form = Fixture.Start(logOn:=False)
            Assert.True(form.UtilsToolStripMenuItem.Enabled)
            form.SearchToolStripMenuItem.PerformClick()
            Assert.True(form.PNLSearch.Visible)

            form.txtsearch.Text = "Lee"
            form.Button1.PerformClick()
            Dim ann As ListViewItem = form.lstsr.Items.Cast(Of ListViewItem).Single
            Assert.Equal({"Ann Lee", "user", "4"}, {ann.Text, ann.Tag, ann.ImageIndex.ToString})

            ' The test clears the results between searches so that each check sees only that
            ' search's hits.
            form.lstsr.Items.Clear()
            form.txtsearch.Text = "PC"
            form.Button1.PerformClick()
            ' Only names starting with PC are checked, so other items that match the text cannot
            ' break the test.
            Dim found = form.lstsr.Items.Cast(Of ListViewItem).Where(Function(i) i.Text.StartsWith("PC")).ToList
            Assert.Equal({"PC1", "PC2"}, found.Select(Function(i) i.Text).OrderBy(Function(t) t))
            Assert.All(found, Sub(i) Assert.Equal({"computer", "0"}, {i.Tag, i.ImageIndex.ToString}))

            form.lstsr.Items.Clear()
            ' Text containing LDAP filter characters must give no hits and no error message.
            form.txtsearch.Text = "*("
            form.Button1.PerformClick()
            Assert.Empty(form.lstsr.Items)
            Assert.Empty(Fixture.Messages)
        End Using
    End Sub

End Class
