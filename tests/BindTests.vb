''' <summary>
''' Checks that controls bound to the navigator's fields show the current row and change when it
''' moves. Each theory runs twice: once binding by field name, once with a Binding object built by
''' hand. The list controls get their items from a second navigator over ΤΑΞΕΙΣ, with ID as the
''' value member, so their SelectedValue holds a class ID.
''' </summary>
Public Class BindTests
    Inherits NavigatorTest

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub EachControlKindShowsTheCurrentRowAndFollowsTheMoves(ByVal boolByBinding As Boolean)
        ' A second navigator on the same form. Its objDataView supplies the class list that the
        ' ComboBox, ListBox and CheckedListBox choose from.
        Dim navTaxeis As New DataNavigator.DataNavigator
        frm.Controls.Add(navTaxeis)
        navTaxeis.Open(strConn, "Select * from ΤΑΞΕΙΣ order by ID", CommandType.Text)
        ' Only IDs 4 and 5 are loaded, in ID order. The expected values below follow that order.
        Assert.True(nav.Open(strConn, "Select * from ΜΑΘΗΤΕΣ where ID in (4, 5) order by ID", CommandType.Text))

        Dim txt As New TextBox, chk As New CheckBox, rdo As New RadioButton, dtp As New DateTimePicker
        Dim cbo As New ComboBox, lst As New ListBox, chl As New CheckedListBox
        frm.Controls.AddRange(New Control() {txt, chk, rdo, dtp, cbo, lst, chl})
        For Each objList As ListControl In New ListControl() {cbo, lst, chl}
            objList.DataSource = navTaxeis.objDataView
            objList.DisplayMember = "ΤΑΞΗ"
            objList.ValueMember = "ID"
        Next
        If boolByBinding Then
            nav.BindData(txt, New Binding("Text", nav.objDataView, "ΕΠΩΝΥΜΟ"))
            nav.BindData(chk, New Binding("Checked", nav.objDataView, "ΔΙΕΚΟΨΕ"))
            nav.BindData(rdo, New Binding("Checked", nav.objDataView, "ΔΙΕΚΟΨΕ"))
            nav.BindData(dtp, New Binding("Value", nav.objDataView, "ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ"))
            nav.BindData(cbo, New Binding("SelectedValue", nav.objDataView, "ΤΑΞΗ"))
            nav.BindData(lst, New Binding("SelectedValue", nav.objDataView, "ΤΑΞΗ"))
            nav.BindData(chl, New Binding("SelectedValue", nav.objDataView, "ΤΑΞΗ"))
        Else
            nav.BindData(txt, "ΕΠΩΝΥΜΟ")
            nav.BindData(chk, "ΔΙΕΚΟΨΕ")
            nav.BindData(rdo, "ΔΙΕΚΟΨΕ")
            nav.BindData(dtp, "ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ")
            nav.BindData(cbo, "ΤΑΞΗ")
            nav.BindData(lst, "ΤΑΞΗ")
            nav.BindData(chl, "ΤΑΞΗ")
        End If
        ' The base class collects every OnDataError message in Errors. An empty list shows that no
        ' bind failed.
        Assert.Empty(Errors)

        ' Class is given as a Long because SQLite integers come back as Int64. A plain 1 would not
        ' equal the boxed Int64 that SelectedValue holds.
        For Each objExpected In {New With {.Name = "Παπαδόπουλος", .Quit = True, .Day = #9/12/2022#, .Class = 1L},
                                 New With {.Name = "Γεωργίου", .Quit = False, .Day = #9/10/2021#, .Class = 2L}}
            Assert.Equal(objExpected.Name, txt.Text)
            Assert.Equal(objExpected.Quit, chk.Checked)
            Assert.Equal(objExpected.Quit, rdo.Checked)
            Assert.Equal(objExpected.Day, dtp.Value)
            Assert.Equal(objExpected.Class, cbo.SelectedValue)
            Assert.Equal(objExpected.Class, lst.SelectedValue)
            Assert.Equal(objExpected.Class, chl.SelectedValue)
            ' After the second row this call has nothing left to move to. The loop has already
            ' ended its checks by then.
            nav.RsMoveNext()
        Next
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub APictureBoxShowsTheImageOfTheCurrentRow(ByVal boolByBinding As Boolean)
        ' The table is made in this test's own fresh database, so no other test sees it.
        Exec(strConn, "create table ΦΩΤΟΓΡΑΦΙΕΣ (ID INTEGER PRIMARY KEY, ΕΙΚΟΝΑ BLOB)")
        For intSize As Integer = 2 To 3
            Using bmp As New Bitmap(intSize, intSize), ms As New IO.MemoryStream
                bmp.Save(ms, Imaging.ImageFormat.Png)
                ' The PNG bytes are written as hex with the dashes removed, giving an SQLite X'..'
                ' blob literal.
                Exec(strConn, "insert into ΦΩΤΟΓΡΑΦΙΕΣ (ΕΙΚΟΝΑ) values (X'" & BitConverter.ToString(ms.ToArray()).Replace("-", "") & "')")
            End Using
        Next
        Assert.True(nav.Open(strConn, "Select * from ΦΩΤΟΓΡΑΦΙΕΣ order by ID", CommandType.Text))
        Dim pic As New PictureBox
        frm.Controls.Add(pic)
        If boolByBinding Then
            nav.BindData(pic, New Binding("Image", nav.objDataView, "ΕΙΚΟΝΑ"))
        Else
            nav.BindData(pic, "ΕΙΚΟΝΑ")
        End If
        ' The images are 2 and 3 pixels wide, in ID order, so the width shows which row's image is
        ' displayed.
        Assert.Equal(2, pic.Image.Width)
        nav.RsMoveNext()
        Assert.Equal(3, pic.Image.Width)
    End Sub
End Class
