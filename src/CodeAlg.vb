Partial Module CodeAlg ' the start: creates the windows and their objects and hooks up the handlers
    Public WithEvents Окно10Текст10, Окно10Текст30 As runT
    Public WithEvents Окно20Интернет10 As runI
    Public RunProj As New Project, proj As Project = RunProj

    Sub Main()
        CreateWindows()
        Окно20Окно20.Show()
        System.Windows.Forms.Application.Run(Окно10Окно10)
    End Sub

    Sub CreateWindows()
        RunProj.isINITIALIZATED = True
        Window("Окно1", "Да", New runT, "Текст1", New runT, "Текст2", New runT, "Текст3", New runRT, "Текстовый документ1", New runB With {.Text = "Отправить", .Enabled = False}, "Кнопка1")
        Window("Окно2", "Нет", New runRT, "Текстовый документ1", New runI, "Интернет1")
        Window("_Полезные объекты", "Нет")
        RunProj.isINITIALIZATED = False
    End Sub

    Sub Window(name As String, mainForm As String, ParamArray objs() As Object)
        Dim f As New runF With {.Text = name}, y = 10
        f.Props.MainForm = mainForm
        Register(name, name & "0" & name, f)
        For i = 0 To UBound(objs) Step 2
            If TypeOf objs(i) Is Control Then
                objs(i).SetBounds(10, y, 260, objs(i).Height)
                y += objs(i).Height + 5
                f.Controls.Add(objs(i))
            End If
            Register(name & "." & objs(i + 1), name & "0" & objs(i + 1), objs(i))
        Next
    End Sub

    ' Puts the object into its variable and hooks each handler named after it, e.g. X_KeyPressNado to KeyPress.
    Sub Register(uniqName As String, var As String, o As Object)
        var = Replace(var, " ", "_") & "0"
        RunProj.Objs(uniqName) = o
        o.Props.ForbidClose = "Нет"
        o.Props.InternetLink = "Да"
        GetType(CodeAlg).GetProperty(var).SetValue(Nothing, o)
        For Each m In GetType(CodeAlg).GetMethods()
            If m.Name.StartsWith(var & "_") Then
                Dim ev = o.GetType().GetEvent(Replace(Replace(Mid(m.Name, Len(var) + 2), "Nado", ""), "End", ""), BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
                ev.AddEventHandler(o, [Delegate].CreateDelegate(ev.EventHandlerType, m))
            End If
        Next
    End Sub

    Function DaOrNet(word As String) As Boolean
        Return UCase(word) = UCase(trans("Да"))
    End Function

    ' One language, Russian, and no dictionary: the word comes back as it is.
    Function trans(word As String, ParamArray flags() As Boolean) As String
        Return word
    End Function

    ' True when the key must not go in: a single-line field takes no Enter.
    Function TextBoxAllow(sender As Object, e As KeyPressEventArgs) As Boolean
        Return e.KeyChar = vbCr
    End Function
End Module
