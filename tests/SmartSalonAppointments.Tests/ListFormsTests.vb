' Opens the employee, service and category lists from the main window's menu and drives their add,
' find, edit and delete forms. What each list shows is collected into lstSeen, and each refused
' entry into lstRefused, for checks after the menu call returns. Handlers for each form are
' registered with WhenShown before the click that opens it, since the forms open inside that
' click. Message boxes are answered and their texts recorded, so prompts and refusals are compared
' as text. A trigger that aborts updates naming 'Locked' gives a save the database refuses.
Imports Xunit

''' <summary>S7 employees, S8 services, S9 service categories, opened from the main window's menu.</summary>
Public Class ListFormsTests
    Inherits SalonTest

    Private Shared Function Names(ByVal objList As ListBox) As String()
        Return objList.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    Private Shared Sub SelectName(ByVal objList As ListBox, ByVal strName As String)
        ' IndexOf gives -1 for a missing name, which clears the selection.
        objList.SelectedIndex = Array.IndexOf(Names(objList), strName)
    End Sub

    Private Sub AddEmployee(ByVal objList As frmEmployeesMain, ByVal strFirst As String, ByVal strLast As String)
        WhenShown(Of frmEmployeesMod)(Sub(m)
                                          m.txtFirstName.Text = strFirst
                                          m.txtLastName.Text = strLast
                                          m.btnSaveAndClose.PerformClick()
                                          ' A refused save leaves the form open; closing it lets
                                          ' the list go on.
                                          If m.Visible Then m.btnClose.PerformClick()
                                      End Sub)
        objList.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub S7_EmployeesAreListedFoundAddedEditedAndDeleted()
        ' AppID 'xg' marks this row as shared with another program; after the delete only 'x' is
        ' left.
        Execute("insert into EmployeesMain (FirstName, LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Sam', 'Ott', 'Sam Ott', 'xg', 1)")
        ' Every confirmation is answered Yes and every message text is recorded.
        AnswerMessageBoxes("Yes")
        Dim lstSeen As New List(Of String())
        WhenShown(Of frmEmployeesMain)(Sub(list)
                                           AddEmployee(list, "Ann", "Lee")
                                           AddEmployee(list, "Bob", "Cruz")
                                           ' Ordered by last name: Cruz, Lee, Ott.
                                           lstSeen.Add(Names(list.ListBox1))
                                           ' A blank name is refused with 'Invalid Name.' and adds
                                           ' nothing.
                                           AddEmployee(list, " ", "")

                                           ' Of the three names, only Ann Lee contains 'Le'.
                                           list.cmbFind.Text = "Le"
                                           list.btnFind.PerformClick()
                                           lstSeen.Add(Names(list.ListBox1))

                                           SelectName(list.ListBox1, "Ann Lee")
                                           WhenShown(Of frmEmployeesMod)(Sub(m)
                                                                             ' The edit form opens with the selected employee's
                                                                             ' first and last names.
                                                                             lstSeen.Add({m.txtFirstName.Text, m.txtLastName.Text})
                                                                             m.txtFirstName.Text = "Anne"
                                                                             m.btnSaveAndClose.PerformClick()
                                                                         End Sub)
                                           list.btnEdit.PerformClick()
                                           SelectName(list.ListBox1, "Bob Cruz")
                                           ' Each delete asks first. Bob Cruz, with 'g' only,
                                           ' loses his row, while Sam Ott's shared row keeps 'x'.
                                           list.btnDelete.PerformClick()
                                           SelectName(list.ListBox1, "Sam Ott")
                                           list.btnDelete.PerformClick()
                                           lstSeen.Add(Names(list.ListBox1))
                                           list.btnClose.PerformClick()
                                       End Sub)
        Forms.frmMain.mnuEmployees.PerformClick()

        Assert.Equal({"Bob Cruz", "Ann Lee", "Sam Ott"}, lstSeen(0))
        Assert.Equal({"Ann Lee"}, lstSeen(1))
        Assert.Equal({"Ann", "Lee"}, lstSeen(2))
        Assert.Equal({"Anne Lee"}, lstSeen(3))
        ' Delete prompts end with vbCrLf and are compared whole here, unlike the trimmed
        ' comparisons in the other tests.
        Assert.Equal({"Invalid Name.", "Delete Item Bob Cruz?" & vbCrLf, "Delete Item Sam Ott?" & vbCrLf}, Messages.ToArray())
        ' The row shared with another program loses only this program's AppID.
        Assert.Equal({"x"}, Query("select AppID from EmployeesMain where FullName='Sam Ott'").Single())
        Assert.Empty(Query("select ID from EmployeesMain where FullName='Bob Cruz'"))

        ' The quick add stores one that the list and the book's columns then show.
        WhenShown(Of frmApptsEmployeeQuickAdd)(Sub(q)
                                                   q.txtFirstName.Text = "Cy"
                                                   q.txtLastName.Text = "Abel"
                                                   q.btnSaveAndClose.PerformClick()
                                               End Sub)
        ' Quick add from the menu. Cy Abel is then listed first by last name, and the book's first
        ' two columns follow the same order.
        Forms.frmMain.mnuAddEmployee.PerformClick()
        WhenShown(Of frmEmployeesMain)(Sub(list)
                                           lstSeen.Add(Names(list.ListBox1))
                                           list.btnClose.PerformClick()
                                       End Sub)
        Forms.frmMain.mnuEmployees.PerformClick()
        Assert.Equal({"Cy Abel", "Anne Lee"}, lstSeen(4))
        Dim objBook As frmApptsMain = Forms.frmApptsMain
        objBook.Show()
        Assert.Equal({"Cy Abel", "Anne Lee"}, {objBook.Schedule1.RoomCollection.Item(0).ToString(), objBook.Schedule1.RoomCollection.Item(1).ToString()})
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub S7_S4_OpeningTheEmployeesAndSavingAQuickAddServiceLeaveNoConnectionOpen()
        ' Each round opens and closes the employee list and saves a quick-add service, then counts
        ' open database handles. Equal counts after the first and second rounds show that nothing
        ' is left open per round.
        Dim lstHandles As New List(Of Integer)
        For Each strName In {"Perm", "Wave"}
            WhenShown(Of frmEmployeesMain)(Sub(list) list.btnClose.PerformClick())
            Forms.frmMain.mnuEmployees.PerformClick()
            ' A new quick-add form shown modally, with its handler registered before ShowDialog.
            Using objQuickAdd As New frmApptsServiceQuickAdd
                WhenShown(Of frmApptsServiceQuickAdd)(Sub(q)
                                                          q.txtItemCode.Text = strName
                                                          q.txtItemName.Text = strName
                                                          q.btnSaveAndClose.PerformClick()
                                                      End Sub)
                objQuickAdd.ShowDialog()
            End Using
            lstHandles.Add(OpenDatabaseHandles())
        Next
        Assert.Equal(lstHandles(0), lstHandles(1))
        Assert.Equal(2, Query("select ID from ItemsMainAp where ItemName in ('Perm', 'Wave')").Count)
    End Sub

    <Fact>
    Public Sub S8_ServicesAreAddedFoundEditedAndDeletedAndBadOnesRefused()
        ' 'Cuts' is the one category, so each add form's category list holds one item.
        Execute("insert into ServiceCategoriesMain (CategoryName, Color, AppID) values ('Cuts', -65536, 'g')")
        ' Updates that set ItemName to 'Locked' abort with 'locked'.
        Execute("CREATE TRIGGER Locked BEFORE UPDATE ON ItemsMainAp WHEN NEW.ItemName = 'Locked' BEGIN SELECT RAISE(ABORT, 'locked'); END")
        AnswerMessageBoxes("Yes")
        Dim lstSeen As New List(Of String())
        Dim lstRefused As New List(Of String)
        WhenShown(Of frmServicesMain)(Sub(list)
                                          ' Four adds of H1 Haircut: no duration with 'Nope', no
                                          ' duration with 'Cuts', 30 with 'Nope', and 30 with
                                          ' 'Cuts'. The first three are refused with Invalid
                                          ' Category, Invalid Duration and Invalid Category, so
                                          ' the category is checked first; only the last one
                                          ' saves.
                                          For Each strDuration In {"", "30"}
                                              For Each strCategory In {"Nope", "Cuts"}
                                                  WhenShown(Of frmServicesMod)(Sub(m)
                                                                                   m.txtItemCode.Text = "H1"
                                                                                   m.txtItemName.Text = "Haircut"
                                                                                   m.cmbCategory.SelectedIndex = m.cmbCategory.FindStringExact("Cuts")
                                                                                   ' Typing over the selected Cuts leaves text the list
                                                                                   ' must match, so 'Nope' is refused even after a
                                                                                   ' valid selection.
                                                                                   m.cmbCategory.Text = strCategory
                                                                                   m.cmbOnlineDuration.Text = strDuration
                                                                                   m.btnSaveAndClose.PerformClick()
                                                                                   ' Refused, it still offers the categories to choose from.
                                                                                   If m.Visible Then lstRefused.Add(CStr(m.cmbCategory.Items.Count))
                                                                                   If m.Visible Then m.btnClose.PerformClick()
                                                                               End Sub)
                                                  list.btnAdd.PerformClick()
                                              Next
                                          Next
                                          ' 'air' finds Haircut by a match inside the name.
                                          list.cmbFind.Text = "air"
                                          list.btnFind.PerformClick()
                                          lstSeen.Add(Names(list.ListBox1))
                                          SelectName(list.ListBox1, "Haircut")
                                          WhenShown(Of frmServicesMod)(Sub(m)
                                                                           ' The edit form shows the saved name and its
                                                                           ' category.
                                                                           lstSeen.Add({m.txtItemName.Text, m.cmbCategory.Text})
                                                                           m.cmbCategory.SelectedIndex = m.cmbCategory.FindStringExact("Cuts")
                                                                           ' A save the database refuses keeps the form and the entry.
                                                                           m.txtItemName.Text = "Locked"
                                                                           m.btnSaveAndClose.PerformClick()
                                                                           ' Refused, the form stays visible with 'Locked'
                                                                           ' still typed; the next save renames the service to
                                                                           ' Long Haircut.
                                                                           lstRefused.AddRange({CStr(m.Visible), m.txtItemName.Text})
                                                                           m.txtItemName.Text = "Long Haircut"
                                                                           m.btnSaveAndClose.PerformClick()
                                                                       End Sub)
                                          list.btnEdit.PerformClick()
                                          lstSeen.Add(Names(list.ListBox1))
                                          SelectName(list.ListBox1, "Long Haircut")
                                          ' Once the prompt is answered Yes, the list is empty and
                                          ' the table has no rows left.
                                          list.btnDelete.PerformClick()
                                          lstSeen.Add(Names(list.ListBox1))
                                          list.Close()
                                      End Sub)
        Forms.frmMain.mnuServices.PerformClick()

        ' Only the text after the last colon is compared, trimmed, so the delete prompt's line
        ' break drops off.
        Assert.Equal({"Invalid Category.  Please choose from the list of categories.", "Invalid Duration.", "Invalid Category.  Please choose from the list of categories.", "locked", "Delete Item Long Haircut?"}, Messages.Select(Function(m) m.Split(":"c).Last().Trim()).ToArray())
        Assert.Equal({"1", "1", "1", "True", "Locked"}, lstRefused.ToArray())
        ' lstSeen holds, in order: the find result, the edit form's name and category, the list
        ' after the rename, and the list after the delete.
        Assert.Equal({"Haircut"}, lstSeen(0))
        Assert.Equal({"Haircut", "Cuts"}, lstSeen(1))
        Assert.Equal({"Long Haircut"}, lstSeen(2))
        Assert.Empty(lstSeen(3))
        Assert.Empty(Query("select ID from ItemsMainAp"))
        ' One logged line, where S7 expects none; the refused 'Locked' save is this test's only
        ' database error.
        Assert.Single(LogLines())
    End Sub

    <Fact>
    Public Sub S9_CategoriesAreAddedRecolouredWithTheirServicesAndAppointmentsAndDeleted()
        AnswerMessageBoxes("Yes")
        Dim lstSeen As New List(Of String())
        ' ARGB values that the stored colours are compared with as text.
        Dim intRed As Integer = Color.Red.ToArgb()
        Dim intBlue As Integer = Color.Blue.ToArgb()
        ' Sets the dialog's colour and arranges for the colour dialog, found by its type name
        ' DialogForm, to be confirmed with OK. It then opens that dialog from the form.
        Dim ChooseColour = Sub(m As frmServiceCategoriesMod, objColour As Color)
                               m.ColorDialog1.Color = objColour
                               WhenShown(Of Form)(Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick(), Function(d) d.GetType().Name = "DialogForm")
                               m.btnChooseNewColor.PerformClick()
                           End Sub
        WhenShown(Of frmServicesMain)(Sub(services)
                                          WhenShown(Of frmServiceCategoriesMain)(
                                              Sub(list)
                                                  ' The second 'Cuts' is refused as 'Invalid
                                                  ' category.'. 'Unsaved' gets a name and a colour but
                                                  ' is closed without saving.
                                                  For Each strName In {"Cuts", "Cuts", "Unsaved"}
                                                      WhenShown(Of frmServiceCategoriesMod)(Sub(m)
                                                                                                m.txtCategoryName.Text = strName
                                                                                                ChooseColour(m, Color.Red)
                                                                                                If strName <> "Unsaved" Then m.btnSaveAndClose.PerformClick()
                                                                                                If m.Visible Then m.btnClose.PerformClick()
                                                                                            End Sub)
                                                      list.btnAdd.PerformClick()
                                                  Next
                                                  lstSeen.Add(Names(list.ListBox1))
                                                  ' A service and an appointment in the category, both
                                                  ' red, to see whether a recolour reaches them.
                                                  Dim intID As Integer = CInt(Query("select ID from ServiceCategoriesMain where CategoryName='Cuts'").Single()(0))
                                                  Execute("insert into ItemsMainAp (ItemName, ItemType, AppID, CategoryID, AppointmentsApColor) values ('Haircut', 'Services', 'g', " & intID & ", " & intRed & ")")
                                                  Execute("insert into ApAppointmentsMain (CustomerName, ServiceCategoryID, CellColor, Deleted) values ('Jane Doe', " & intID & ", " & intRed & ", 0)")
                                                  SelectName(list.ListBox1, "Cuts")
                                                  WhenShown(Of frmServiceCategoriesMod)(Sub(m)
                                                                                            ' A colour choice that is cancelled changes nothing.
                                                                                            m.ColorDialog1.Color = Color.Green
                                                                                            ' Cancel leaves the red swatch, and the name is
                                                                                            ' unchanged.
                                                                                            WhenShown(Of Form)(Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick(), Function(d) d.GetType().Name = "DialogForm")
                                                                                            m.btnChooseNewColor.PerformClick()
                                                                                            lstSeen.Add({m.txtCategoryName.Text, CStr(m.PictureBox1.BackColor.ToArgb())})
                                                                                            m.txtCategoryName.Text = "Hair Cuts"
                                                                                            ChooseColour(m, Color.Blue)
                                                                                            m.btnSaveAndClose.PerformClick()
                                                                                        End Sub)
                                                  list.btnEdit.PerformClick()
                                                  lstSeen.Add(Names(list.ListBox1))
                                                  ' One colour per table, from the category, the
                                                  ' service and the appointment; all three are
                                                  ' expected to be blue after the save.
                                                  lstSeen.Add(Query("select Color from ServiceCategoriesMain union all select AppointmentsApColor from ItemsMainAp union all select CellColor from ApAppointmentsMain").Select(Function(r) CStr(r(0))).ToArray())
                                                  SelectName(list.ListBox1, "Hair Cuts")
                                                  ' The delete asks once, then leaves no category in
                                                  ' the list or the table.
                                                  list.btnDelete.PerformClick()
                                                  lstSeen.Add(Names(list.ListBox1))
                                                  list.btnClose.PerformClick()
                                              End Sub)
                                          ' The category list is opened from the services list,
                                          ' which is closed once the categories are done.
                                          services.btnServiceCategories.PerformClick()
                                          services.Close()
                                      End Sub)
        Forms.frmMain.mnuServices.PerformClick()

        ' The only messages are the duplicate refusal and one delete prompt, compared whole.
        Assert.Equal({"Invalid category.", "Delete Item Hair Cuts?" & vbCrLf}, Messages.ToArray())
        Assert.Equal({"Cuts"}, lstSeen(0))
        Assert.Equal({"Cuts", CStr(intRed)}, lstSeen(1))
        Assert.Equal({"Hair Cuts"}, lstSeen(2))
        Assert.Equal({CStr(intBlue), CStr(intBlue), CStr(intBlue)}, lstSeen(3))
        Assert.Empty(lstSeen(4))
        ' Nothing is left of the adds that were not saved.
        Assert.Empty(Query("select ID from ServiceCategoriesMain"))
    End Sub

End Class
