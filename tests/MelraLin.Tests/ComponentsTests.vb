Imports System.ComponentModel
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.Components.Controls.TreeView
Imports MelraLin.UI.Components.Forms.Search
Imports Xunit

''' <summary>
''' MelraLin.UI.Components on a new address book: entity tables, the search dialog and the group tree.
''' Run under xvfb.
''' </summary>
<Collection("AddressBookFile")>
Public Class ComponentsTests

    ''' <summary>
    ''' Creates a book under a unique temp name, makes it the current database and saves three
    ''' contacts, each split at the space into first and last name. The tests below count on these
    ''' three being the only contacts.
    ''' </summary>
    Private Shared Sub NewBookWithContacts()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N") & ".agg")
        BLL.Database.Settings.CreateDatabase(path)
        BLL.Database.Settings.DatabaseLocation = path
        For Each name In {"Jan Jansen", "Piet Pietersen", "Anna Aalders"}
            Call New ContactManager().Save(New Contact With {.Firstname = name.Split(" "c)(0), .Lastname = name.Split(" "c)(1)})
        Next
    End Sub

    ''' <summary>
    ''' Waits until the table raises LoadingFinished or 20 seconds pass. The handler is attached
    ''' before load runs so that a load finishing at once is not missed. DoEvents keeps the message
    ''' loop turning so events posted to the UI thread can fire. The final assert fails the test on
    ''' a timeout.
    ''' </summary>
    Private Shared Sub WaitLoaded(Of T As Class)(ByVal table As EntityTable(Of T), ByVal load As Action)
        Dim finished As Boolean = False
        AddHandler table.LoadingFinished, Sub() finished = True
        load()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until finished OrElse sw.Elapsed.TotalSeconds > 20
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Assert.True(finished)
    End Sub

    ''' <summary>
    ''' Returns the display text of one column for every row, in row order, so the assertions check
    ''' both content and sort order.
    ''' </summary>
    Private Shared Function Column(ByVal table As ContactTable, ByVal index As Integer) As String()
        Return table.TableModel.Rows.Select(Function(r) r.Cells(index).Text).ToArray()
    End Function

    <UiFact>
    Public Sub ContactTableShowsTheBookInTheAskedColumnsAndOrder()
        NewBookWithContacts()
        ' The view asks for last name, then first name, sorted descending by last name.
        Dim view As New ContactGroup With {.SortColumn = EntityColumns.Contact_Lastname, .SortOrder = ListSortDirection.Descending}
        view.Columns.Add(New EntityColumn(EntityColumns.Contact_Lastname, 120))
        view.Columns.Add(New EntityColumn(EntityColumns.Contact_Firstname, 100))
        Using table As New ContactTable With {.Checkboxes = True}
            table.AddColumn(EntityColumns.General_Image)
            table.AddColumn(view)
            table.LoadColumns()
            table.Entities = New ContactManager().GetContacts()
            WaitLoaded(table, AddressOf table.LoadEntities)

            ' Because Checkboxes is True, the selection column comes first. The separately added
            ' image column comes next, then the two view columns in the view's order.
            Assert.Equal({EntityColumns.General_Selection, EntityColumns.General_Image, EntityColumns.Contact_Lastname, EntityColumns.Contact_Firstname}, table.ColumnMap.Select(Function(kv) kv.Key).ToArray())
            Assert.IsType(Of XPTable.Models.CheckBoxColumn)(table.ColumnModel.Columns(0))
            Assert.Equal(3, table.RowCount)
            ' Descending by last name gives P, then J, then A; column 2 holds last names and
            ' column 3 first names, because of the two columns placed before them.
            Assert.Equal({"Pietersen", "Jansen", "Aalders"}, Column(table, 2))
            Assert.Equal({"Piet", "Jan", "Anna"}, Column(table, 3))

            ' Rows 0 and 2 are selected through column 0. GetSelectedEntities returns their
            ' contacts in row order.
            table.TableModel.Selections.SelectCell(New XPTable.Models.CellPos(0, 0))
            table.TableModel.Selections.AddCell(2, 0)
            Assert.Equal({"Pietersen", "Aalders"}, table.GetSelectedEntities().Select(Function(c) c.Lastname))

            ' Checking a box is separate from selecting: only the checked row 1 is returned,
            ' whatever the selection.
            table.TableModel.Rows(1).Cells(0).Checked = True
            Assert.Equal({"Jansen"}, table.GetCheckedEntities().Select(Function(c) c.Lastname))
        End Using
    End Sub

    <UiFact>
    Public Sub ContactSearchFindsAContactByPartOfItsNameAndHandsItBack()
        NewBookWithContacts()
        Using frm As New FrmContactSearch()
            frm.Show()
            ' The percent signs let the text match anywhere in the last name; two of the three
            ' last names contain it.
            frm.Controls.Find("Txtlastname", True).Single().Text = "%ers%"
            WaitLoaded(frm.Table, AddressOf frm.Search)
            Assert.Equal(2, frm.Table.RowCount)
            ' The search selects no row, so nothing is handed back yet.
            Assert.Null(frm.SelectedEntity)

            ' Each row carries its contact in Tag, so the row is found by its contact rather than
            ' by a position that depends on sort order.
            Dim row = frm.Table.TableModel.Rows.First(Function(r) CType(r.Tag, Contact).Lastname = "Aalders")
            frm.Table.TableModel.Selections.SelectCell(New XPTable.Models.CellPos(row.Index, 0))
            ' The OK button is found by its text among the buttons inside the form's panels.
            ' Clicking it must close the dialog with OK and expose the selected row's contact.
            frm.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of Button)).Single(Function(b) b.Text = "OK").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Assert.Equal("Anna", frm.SelectedEntity.Firstname)
        End Using
    End Sub

    <UiFact>
    Public Sub GroupTreeLoadsDirectoriesAndGroupsWithTheirChildren()
        NewBookWithContacts()
        Dim groups As New GroupManager()
        Dim root As New Directory With {.Name = "Friends"}
        groups.Save(root)
        ' The rule filter is on, with one LIKE criterion; the next line binds it to the last-name
        ' property through an expression.
        Dim close As New ContactGroup With {.Name = "Close", .ParentId = root.Id, .EnableRulesFilter = True}
        close.Critiria.Add(New Critirea(Of String) With {.Operator = Operators.LIKE, .SingleValue = "J%"})
        close.Critiria(0).Field(Of Contact, String)(Function(x) x.Lastname)
        groups.Save(close)
        Dim family As New Directory With {.Name = "Family"}
        groups.Save(family)
        groups.Save(New CompanyGroup With {.Name = "Suppliers"})

        ' Both constructor arguments are Nothing; only the group tree and its context menu are
        ' used.
        Using pan As New UI.Panels.App.PanTreeView(Nothing, Nothing)
            Dim tree As GroupTree = pan.TreGroups
            tree.LoadIcons()
            tree.LoadTree()
            ' The contact group saved with the directory as parent must appear as that directory's
            ' only child, with the group object in its Tag.
            Dim friends As TreeNode = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Friends")
            Assert.IsType(Of Directory)(friends.Tag)
            Assert.Equal({"Close"}, friends.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.IsType(Of ContactGroup)(friends.Nodes(0).Tag)
            Assert.Contains(tree.Nodes.Cast(Of TreeNode), Function(n) n.Text = "Suppliers")
            ' A group renamed in the program's tree keeps its new name in the book; an emptied label keeps the old one.
            Dim rename = Sub(label As String)
                             friends.BeginEdit()
                             ' While a node is being edited, the label editor is a TextBox child
                             ' of the tree. EndEdit(False) ends the edit without cancelling it, so
                             ' the typed text is applied.
                             tree.Controls.OfType(Of TextBox).Single.Text = label
                             friends.EndEdit(False)
                         End Sub
            rename("Old friends")
            ' An empty label after a valid rename must leave the stored name at the previous one.
            rename("")
            Assert.Equal("Old friends", groups.GetGroup(root.Id).Name)

            ' The group's form turns its tag filter on after the tree was loaded. Its menu is
            ' opened (which lists its members), then it is renamed and moved in the tree: only
            ' the name and the parent change in the book.
            Dim edited = CType(groups.GetGroup(close.Id), ContactGroup)
            ' This save goes straight to the book, bypassing the tree, so the tree's node still
            ' holds the copy loaded before EnableTagFilter was set.
            edited.EnableTagFilter = True
            groups.Save(edited)
            tree.SelectedNode = friends.Nodes(0)
            ' Showing and closing the menu with the group selected runs the menu's opening code
            ' for that node.
            pan.CmsTreeview.Show(tree, Point.Empty)
            pan.CmsTreeview.Close()
            friends.Nodes(0).BeginEdit()
            tree.Controls.OfType(Of TextBox).Single.Text = "Closest"
            friends.Nodes(0).EndEdit(False)
            ' The node is kept in a variable before the drop because it moves to a new parent.
            Dim moved As TreeNode = friends.Nodes(0)
            tree.SelectedNode = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Family")
            ' The drop handler is not public, so it is called by reflection with a data object
            ' that wraps the moved node. The selected node is the one the assertion below expects
            ' as the new parent.
            DialogsTests.Run(pan, "TreGroups_DragDrop", tree, New DragEventArgs(New DataObject(moved), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
            Dim stored = CType(groups.GetGroup(close.Id), ContactGroup)
            ' All four values are compared as strings in one assert. The new name and parent must
            ' reach the book, while the tag filter set outside the tree and the criterion's field
            ' must survive.
            Assert.Equal({"Closest", CStr(family.Id), "True", "Lastname"}, {stored.Name, CStr(stored.ParentId), CStr(stored.EnableTagFilter), stored.Critiria.Single.Field()})
        End Using
    End Sub

    ''' <summary>
    ''' Subclass that exposes the protected OnOpening, so the menu's opening code runs without the
    ''' menu being shown.
    ''' </summary>
    Private Class OpenedLocalizeMenu
        Inherits MelraLin.UI.Components.Controls.ContextMenus.ContextMenuLocalize
        Public Sub Open()
            OnOpening(New CancelEventArgs())
        End Sub
    End Class

    <UiFact>
    Public Sub MapLinkHandsTheAddressToXdgOpen()
        ' The log left by an earlier run is deleted first, so the wait below sees only this test's
        ' output.
        IO.File.Delete(ExportTests.Opened)
        Dim home As New Address With {.Street = "Main", .Number = "1", .City = "Zwolle"}
        Using menu As New OpenedLocalizeMenu With {.Addresses = New Contact With {.DefaultAddress = home}}
            menu.Open()
            ' The question whether to open the web page is answered Yes.
            FormsTests.Answer(AddressOf menu.Items(0).PerformClick, Sub(f) f.DialogResult = DialogResult.Yes)
        End Using
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' The logging xdg-open creates the file before its line is in it: wait for the whole line.
        Dim logged As String = ""
        ' The file is read again on each pass until its text ends with a line feed or ten seconds
        ' pass.
        Do Until logged.EndsWith(vbLf) OrElse sw.Elapsed.TotalSeconds > 10
            Threading.Thread.Sleep(20)
            If IO.File.Exists(ExportTests.Opened) Then logged = IO.File.ReadAllText(ExportTests.Opened)
        Loop
        ' The street, number and city are expected percent-encoded: each space as %20 and the
        ' comma after the number as %2C.
        Assert.Contains("Main%201%2C%20Zwolle", logged)
    End Sub

End Class
