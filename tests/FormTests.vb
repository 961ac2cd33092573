' Drives frmEncrypt as the program makes and shows it; one class, so xunit runs these one at a time.
Public Class FormTests

    ''' <summary>
    ''' xunit builds a new FormTests for each test, so this list starts empty in every test and
    ''' holds only the titles of forms that this test's closer shut.
    ''' </summary>
    Private ClosedTitles As New List(Of String)

    ' Closes each open form that closes(form) picks, keeping its title.
    Private Function StartCloser(closes As Func(Of Form, Boolean)) As Timer
        ' A Windows Forms timer ticks only while this thread pumps messages, such as inside a
        ' modal dialog or the program's message loop, so it can close forms that would otherwise
        ' block the test.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' ToList takes a snapshot, because closing a form removes it
                                    ' from OpenForms during the loop.
                                    For Each form As Form In Application.OpenForms.Cast(Of Form).Where(closes).ToList()
                                        ClosedTitles.Add(form.Text)
                                        form.Close()
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    ' Types the card details, presses Encrypt and returns each text txtOut showed.
    Private Function Encrypt(cardNumber As String, expiryDate As String, securityCode As String) As List(Of String)
        Dim shown As New List(Of String)
        Using form As New Encrypt.frmEncrypt()
            form.Show()
            form.Controls("txtCC").Text = cardNumber
            form.Controls("txtData").Text = expiryDate
            form.Controls("txtCode").Text = securityCode
            ' The handler is attached after the inputs are filled in, so it records only changes
            ' to txtOut.
            AddHandler form.Controls("txtOut").TextChanged, Sub(sender, e) shown.Add(CType(sender, TextBox).Text)
            ' Only forms other than frmEncrypt are closed, such as message boxes. Disposing the
            ' timer stops it once the click returns.
            Using closer As Timer = StartCloser(Function(open) Not TypeOf open Is Encrypt.frmEncrypt)
                CType(form.Controls("btnEncrypt"), Button).PerformClick()
            End Using
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub StartOpensFormTitledByItsLoadHandler()
        Using closer As Timer = StartCloser(Function(open) True)
            ' This runs the program's entry point, which blocks until the closer shuts its main
            ' form.
            GetType(Encrypt.frmEncrypt).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        Assert.Equal({"Credit Card Encryption for Oblavio, Inc."}, ClosedTitles)
    End Sub

    <Fact>
    Public Sub EncryptShowsPleaseWaitThenTheCode()
        ' Two texts are expected: an interim text, then the result.
        Assert.Equal({"Please Wait", "777776777777041777774037444445444444547444444554"},
                     Encrypt("4111 1111 1111 1111", "12/09", "123"))
        Assert.Empty(ClosedTitles)
    End Sub

    <Fact>
    Public Sub FifteenDigitCardStartingWith3GetsTrailingZeroAndTakesFourDigitCode()
        Assert.Equal("006233580847041744496037555655665644547444455554",
                     Encrypt("3782 822463 10005", "1209", "1234").Last())
        ' The same card with a three-digit code never changes txtOut and raises one dialog.
        Assert.Empty(Encrypt("3782 822463 10005", "1209", "123"))
        Assert.Equal({"Encrypt"}, ClosedTitles)
    End Sub

    <Theory>
    <InlineData("", "12/09", "123")>
    <InlineData("4111 1111 1111 1111", "13/09", "123")>
    <InlineData("4111 1111 1111 1111", "1/09", "123")>
    Public Sub CheckedMistakeShowsMessageBoxAndLeavesCodeEmpty(cardNumber As String, expiryDate As String, securityCode As String)
        ' An empty list means txtOut never changed.
        Assert.Empty(Encrypt(cardNumber, expiryDate, securityCode))
        Assert.Equal({"Encrypt"}, ClosedTitles)
    End Sub
End Class
