Imports Microsoft.VisualBasic.ControlChars

Partial Module CodeAlg 'разделяемый модуль программиста
    Public WithEvents Окно10Окно10 As runF
    Public WithEvents Окно10Текст20 As runT
    Public WithEvents Окно10Текстовый_документ10 As runRT
    Public WithEvents Окно10Кнопка10 As runB
    Public WithEvents Окно20Окно20 As runF
    Public WithEvents Окно20Текстовый_документ10 As runRT
    Public WithEvents _Полезные_объекты0_Полезные_объекты0 As runF
    Sub Окно10Окно10_DisposedEnd(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DaOrNet(Окно10Окно10.Props.MainForm) Then
            ' The flag is set before exiting so that the other windows' FormClosing handlers let
            ' themselves close instead of cancelling and hiding.
            proj.isCLOSING = True
            Application.Exit()
        Else

        End If
    End Sub
    Sub Окно10Окно10_FormClosingNado(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If DaOrNet(Окно10Окно10.Props.ForbidClose) Then
            e.Cancel = True
        Else
            ' The property is compared case-insensitively with the translated word, so any letter
            ' case of the main-form setting leads to quitting.
            If UCase(Окно10Окно10.Props.MainForm) = UCase(trans("Да", False, False, False, False)) Or proj.isCLOSING Then
                Окно10Окно10.Hide()
                Application.Exit()
            Else
                ' Cancelling keeps the form alive, so a non-main window is only hidden and can be
                ' shown again.
                e.Cancel = True
                Окно10Окно10.Hide()
            End If
        End If
    End Sub
    Sub Окно10Текст10_KeyPressNado(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' A True result from TextBoxAllow marks the key handled, so the character is not entered.
        e.Handled = TextBoxAllow(sender, e)
    End Sub
    Sub Окно10Текст20_KeyPressNado(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = TextBoxAllow(sender, e)
    End Sub
    Sub Окно10Текст30_KeyPressNado(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = TextBoxAllow(sender, e)
    End Sub
    Sub Окно10Текстовый_документ10_LinkClickedNado(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        ' Links open only when the InternetLink property is on.
        If DaOrNet(Окно10Текстовый_документ10.Props.InternetLink) Then
            Окно10Текстовый_документ10.Props.GoInternetLink(e.LinkText)
        End If
    End Sub
    Sub Окно20Окно20_DisposedEnd(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DaOrNet(Окно20Окно20.Props.MainForm) Then
            proj.isCLOSING = True
            Application.Exit()
        Else

        End If
    End Sub
    Sub Окно20Окно20_FormClosingNado(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If DaOrNet(Окно20Окно20.Props.ForbidClose) Then
            e.Cancel = True
        Else
            If UCase(Окно20Окно20.Props.MainForm) = UCase(trans("Да", False, False, False, False)) Or proj.isCLOSING Then
                Окно20Окно20.Hide()
                Application.Exit()
            Else
                e.Cancel = True
                Окно20Окно20.Hide()
            End If
        End If
    End Sub
    Sub Окно20Текстовый_документ10_LinkClickedNado(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        If DaOrNet(Окно20Текстовый_документ10.Props.InternetLink) Then
            Окно20Текстовый_документ10.Props.GoInternetLink(e.LinkText)
        End If
    End Sub
    Sub _Полезные_объекты0_Полезные_объекты0_DisposedEnd(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DaOrNet(_Полезные_объекты0_Полезные_объекты0.Props.MainForm) Then
            proj.isCLOSING = True
            Application.Exit()
        Else

        End If
    End Sub
    Sub _Полезные_объекты0_Полезные_объекты0_FormClosingNado(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If DaOrNet(_Полезные_объекты0_Полезные_объекты0.Props.ForbidClose) Then
            e.Cancel = True
        Else
            If UCase(_Полезные_объекты0_Полезные_объекты0.Props.MainForm) = UCase(trans("Да", False, False, False, False)) Or proj.isCLOSING Then
                _Полезные_объекты0_Полезные_объекты0.Hide()
                Application.Exit()
            Else
                e.Cancel = True
                _Полезные_объекты0_Полезные_объекты0.Hide()
            End If
        End If
    End Sub
    Sub Окно10Текст20_Textchanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Events raised while the project is initializing are ignored, before the event wrapper is
        ' created.
        If RunProj.isINITIALIZATED Then Exit Sub
        Dim w As New PropertysSobyt(Окно10Текст20.MyObj, e, Nothing, "Изменение текста")
        ' Any text change in this field enables the send button.
        RunProj.GetObjFromUniqName("Окно1.Кнопка1").Props.Enabled = "Да"
        w.Zavershit()
    End Sub
    Sub Окно10Кнопка10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RunProj.isINITIALIZATED Then Exit Sub
        Dim w As New PropertysSobyt(Окно10Кнопка10.MyObj, e, Nothing, "Клик")
        ' The four field values are URL-encoded and joined into the query in the order from, mailto,
        ' subject, message; Urltogo must be set before Executequery below uses it.
        RunProj.GetObjFromUniqName("Окно2.Интернет1").Props.Urltogo = "http://mailer.example/other/php/mail.php?from=" & Uri.EscapeDataString(RunProj.GetObjFromUniqName("Окно1.Текст1").Props.Text) & "&mailto=" & Uri.EscapeDataString(RunProj.GetObjFromUniqName("Окно1.Текст2").Props.Text) & "&subject=" & Uri.EscapeDataString(RunProj.GetObjFromUniqName("Окно1.Текст3").Props.Text) & "&message=" & Uri.EscapeDataString(RunProj.GetObjFromUniqName("Окно1.Текстовый документ1").Props.Text)
        RunProj.GetObjFromUniqName("Окно2.Интернет1").Props.Executequery()
        w.Zavershit()
    End Sub

End Module

Public Structure MySplitStruct
    Public splity() As String
    Public texty() As String
    Public indexy() As Integer
    ''' <summary>
    ''' This overload leaves indexy as Nothing.
    ''' </summary>
    Public Sub New(ByVal splits() As String, ByVal texts() As String)
        splity = splits
        texty = texts
    End Sub
    ''' <summary>
    ''' The Boolean argument is never read; it only sets this overload apart from New(String).
    ''' splity stays Nothing.
    ''' </summary>
    Public Sub New(ByVal nennuzhnaya_peremennaya As Boolean, ByVal ParamArray texts() As String)
        texty = texts
        ReDim indexy(0)
        indexy(0) = 0
    End Sub
    Public Sub New(ByVal splits() As String, ByVal texts() As String, ByVal indexs() As Integer)
        splity = splits
        texty = texts
        indexy = indexs
    End Sub
    ''' <summary>
    ''' One text becomes a single-entry structure with split "0" and index 0.
    ''' </summary>
    Public Sub New(ByVal texts As String)
        ReDim splity(0)
        splity(0) = "0"
        ReDim texty(0)
        texty(0) = texts
        ReDim indexy(0)
        indexy(0) = 0
    End Sub
End Structure
