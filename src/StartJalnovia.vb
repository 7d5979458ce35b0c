Module StartJalnovia

    <STAThread()>
    Public Sub Main(ByVal CmdArg() As String) 'вход приложения
        Dim MyForm As Jalnovia = New Jalnovia(CmdArg) 'объявление основной формы
        ' ShowDialog runs the message loop; the application exits when it closes.
        MyForm.ShowDialog()
    End Sub 'Main

End Module 'StartJalnovia
