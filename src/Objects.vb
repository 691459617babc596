' The run-time objects: windows and controls with their properties, as words "Да" / "Нет".
Public Class runF : Inherits Form
    Public Props As New Propertys(Me)
End Class
Public Class runT : Inherits TextBox
    Public Props As New Propertys(Me), MyObj As Object = Me
End Class
Public Class runRT : Inherits RichTextBox
    Public Props As New Propertys(Me)
End Class
Public Class runB : Inherits Button
    Public Props As New Propertys(Me), MyObj As Object = Me
End Class
Public Class runI ' the non-visual object Интернет: requests the address Urltogo
    Public Props As New Propertys(Me)
End Class

Public Class Propertys
    Public Obj As Object, MainForm, ForbidClose, InternetLink, Urltogo As String
    Sub New(o As Object)
        Obj = o
    End Sub
    WriteOnly Property Enabled As String
        Set(v As String)
            Obj.Enabled = DaOrNet(v)
        End Set
    End Property
    ReadOnly Property Text As String
        Get
            Return Obj.Text
        End Get
    End Property
    Sub GoInternetLink(link As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", link) Else Process.Start(link)
    End Sub
    Sub Executequery()
        Using c As New Net.WebClient
            c.DownloadData(Urltogo)
        End Using
    End Sub
End Class

Public Class PropertysSobyt ' the event being handled: its object, arguments and name
    Public Data() As Object
    Sub New(ParamArray d() As Object)
        Data = d
    End Sub
    Sub Zavershit()
        Data = Nothing
    End Sub
End Class

Public Class Project ' the running project: its state and its objects by unique name "window.object"
    Public isCLOSING, isINITIALIZATED As Boolean, Objs As New Dictionary(Of String, Object)
    Function GetObjFromUniqName(name As String) As Object
        Return Objs(name)
    End Function
End Class

' Application.Exit as on .NET Framework: one called while another closes the windows returns at once.
' Mono's has no such guard, and the windows' FormClosing handlers would re-enter it without end.
Public Class Application
    Shared exiting As Boolean
    Shared Sub [Exit]()
        If exiting Then Return
        exiting = True
        System.Windows.Forms.Application.Exit()
        exiting = False
    End Sub
End Class
