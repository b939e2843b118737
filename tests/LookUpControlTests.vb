Imports LookUpControlSample_UI

''' <summary>
''' Checks that a CustomersLookUpControl keeps its code box, Code, PrimaryKey and name label in step
''' when a code is typed, PrimaryKey is set or a customer is browsed. xUnit runs the constructor
''' before each test and Dispose after it.
''' </summary>
Public Class LookUpControlTests
    Implements IDisposable

    Private ReadOnly _Form As New Form
    Private ReadOnly _LookUp As New CustomersLookUpControl

    Public Sub New()
        TestDatabase.Create()
        ' The text box binding needs the binding context of a shown form.
        _Form.Controls.Add(_LookUp)
        _Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Form.Dispose()
    End Sub

    <Fact>
    Public Sub TypedCodeShowsThatCustomersFirstName()
        _LookUp.txtCode.Text = "2"
        Assert.Equal("2", _LookUp.Code)
        Assert.Equal(2, _LookUp.PrimaryKey)
        Assert.Equal("Mary", _LookUp.lblDesc.Text)

        _LookUp.txtCode.Text = "9"
        Assert.Equal(9, _LookUp.PrimaryKey)
        ' PrimaryKey still takes a typed key that has no customer, while the label falls back to
        ' "...".
        Assert.Equal("...", _LookUp.lblDesc.Text)

        ' A cleared box has no customer.
        _LookUp.txtCode.Text = ""
        Assert.Equal(0, _LookUp.PrimaryKey)
        Assert.Equal("...", _LookUp.lblDesc.Text)

        ' Keys above nine take more than one keystroke; each is typed as a WM_CHAR message.
        For Each key As Char In "12"
            ' Messages sent through WindowTarget go through the box's own keystroke handling,
            ' unlike setting Text, and PrimaryKey must end on the whole text, 12.
            Dim keyPress As Message = Message.Create(_LookUp.txtCode.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)
            _LookUp.txtCode.WindowTarget.OnMessage(keyPress)
        Next
        Assert.Equal(12, _LookUp.PrimaryKey)
    End Sub

    <Fact>
    Public Sub SettingTheKeyShowsCodeAndNameAndRaisesBothEvents()
        Dim raised As New List(Of String)
        AddHandler _LookUp.CodeChanged, Sub() raised.Add("Code")
        AddHandler _LookUp.PrimaryKeyChanged, Sub() raised.Add("PrimaryKey")

        _LookUp.PrimaryKey = 4

        Assert.Equal("4", _LookUp.txtCode.Text)
        Assert.Equal("Maria", _LookUp.lblDesc.Text)
        ' The order is checked too: CodeChanged is raised before PrimaryKeyChanged.
        Assert.Equal({"Code", "PrimaryKey"}, raised)
    End Sub

    <Fact>
    Public Sub BrowsingByLastNameListsOnlyMatchesAndOkShowsTheChosenCustomer()
        ' Row -1 clicks Cancel, so the look-up must stay empty; the listed rows show that the
        ' last-name search matches by prefix.
        Dim listed As List(Of String) = BrowseWindow.Answer("cust_LastName", "Smi", -1)
        _LookUp.cmdBrowse.PerformClick()
        Assert.Equal({"First Name|Last Name", "John|Smith", "Mary|Smithers"}, listed)
        Assert.Equal("", _LookUp.txtCode.Text)
        Assert.Equal("...", _LookUp.lblDesc.Text)

        ' Row 1 of the same listing is Mary Smithers, so OK must load customer 2.
        BrowseWindow.Answer("cust_LastName", "Smi", 1)
        _LookUp.cmdBrowse.PerformClick()
        Assert.Equal("2", _LookUp.txtCode.Text)
        Assert.Equal(2, _LookUp.PrimaryKey)
        Assert.Equal("Mary", _LookUp.lblDesc.Text)
    End Sub

End Class
