' Each job through the program's own start (CreateWindows) and the handlers it hooks up.
Public Class JobTests
    ''' <summary>
    ''' Calls the protected On... method by reflection, so the event fires and the handlers that
    ''' Register hooked up run just as they would for real input.
    ''' </summary>
    Shared Sub Raise(o As Object, method As String, e As EventArgs)
        o.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, {e})
    End Sub

    <Fact> Sub StartCreatesWindowsWithDisabledSendButton()
        ' CreateWindows adds four text fields and the button to Окно1, so it holds five controls,
        ' and the button starts disabled.
        CreateWindows()
        Assert.Equal(5, Окно10Окно10.Controls.Count)
        Assert.Same(Окно20Текстовый_документ10, Окно20Окно20.Controls(0))
        Assert.False(Окно10Кнопка10.Enabled)
    End Sub

    <Fact> Sub TypingIntoRecipientEnablesSendButton()
        CreateWindows()
        Окно10Текст20.Text = "a"
        ' Setting Text raised TextChanged after CreateWindows had cleared isINITIALIZATED, so the
        ' handler did not return early and enabled the button.
        Assert.True(Окно10Кнопка10.Enabled)
    End Sub

    <Fact> Sub FieldsRefuseEnterAndTakeLetters()
        CreateWindows()
        For Each field In {Окно10Текст10, Окно10Текст20, Окно10Текст30}
            Dim enter As New KeyPressEventArgs(vbCr), letter As New KeyPressEventArgs("ж"c)
            Raise(field, "OnKeyPress", enter)
            Raise(field, "OnKeyPress", letter)
            Assert.True(enter.Handled)
            Assert.False(letter.Handled)
        Next
    End Sub

    <Fact> Sub ClosingHidesOtherWindowsKeepsForbiddenOneAndMainOneEndsProgram()
        CreateWindows()
        ' proj is shared module state, and a DisposedEnd handler can set it to True, so it is
        ' cleared here and Окно2's close only hides the window.
        proj.isCLOSING = False
        Окно20Окно20.Show()
        Окно20Окно20.Close()
        Assert.False(Окно20Окно20.Visible Or Окно20Окно20.IsDisposed)
        Окно20Окно20.Show()
        Окно10Окно10.Props.ForbidClose = "Да"
        Окно10Окно10.Show()
        Окно10Окно10.Close()
        ' With ForbidClose set to "Да", FormClosing cancels the close outright and the window
        ' stays shown.
        Assert.True(Окно10Окно10.Visible)
        Окно10Окно10.Props.ForbidClose = "Нет"
        Окно10Окно10.BeginInvoke(Sub() Окно10Окно10.Close())
        ' The queued Close runs inside this message loop, and the test expects Окно2 to be
        ' disposed once the main window ends the program.
        System.Windows.Forms.Application.Run(Окно10Окно10)
        Assert.True(Окно20Окно20.IsDisposed)
    End Sub

    <Fact> Sub SendDeliversMailToOutbox()
        IO.File.Delete(Environ("OUTBOX"))
        CreateWindows()
        ' The ampersand, hash and Cyrillic letters check that each field is escaped before it goes
        ' into the query.
        Dim values = {"я@from.ru", "ты@to.ru", "Чай & кофе", "Привет, мир #1"}, names = {"Текст1", "Текст2", "Текст3", "Текстовый документ1"}
        For i = 0 To 3
            RunProj.GetObjFromUniqName("Окно1." & names(i)).Text = values(i)
        Next
        Raise(Окно10Кнопка10, "OnClick", EventArgs.Empty)
        Assert.Contains(String.Format("From: {0}{4}To: {1}{4}Subject: {2}{4}{4}{3}{4}", values(0), values(1), values(2), values(3), vbLf), IO.File.ReadAllText(Environ("OUTBOX")))
    End Sub

    <Fact> Sub LinkOpensOnlyWhenInternetLinkIsOn()
        Dim links = Environ("LINKS")
        IO.File.Delete(links)
        CreateWindows()
        Окно20Текстовый_документ10.Props.InternetLink = "Нет"
        Raise(Окно20Текстовый_документ10, "OnLinkClicked", New LinkClickedEventArgs("http://example.org/no"))
        Окно20Текстовый_документ10.Props.InternetLink = "Да"
        Raise(Окно20Текстовый_документ10, "OnLinkClicked", New LinkClickedEventArgs("http://example.org/a"))
        ' Process.Start opens the link outside the test, so it waits up to 5000 ms for the file to
        ' fill.
        Threading.SpinWait.SpinUntil(Function() IO.File.Exists(links) AndAlso IO.File.ReadAllText(links) <> "", 5000)
        Assert.Equal("http://example.org/a" & vbLf, IO.File.ReadAllText(links))
    End Sub
End Class
