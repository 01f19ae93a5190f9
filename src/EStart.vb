' E START アプリの案内（広告）ダイアログの代わりです。何もインストールしません。
' ボタンを押すと ESTART.ini に印を書き、次の起動からは案内を出しません。
Public Class EStart

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim FileNumber As Integer = FreeFile()

        ' Output mode replaces any earlier ESTART.ini in the current folder with just this one
        ' quoted line.
        FileOpen(FileNumber, "ESTART.ini", OpenMode.Output)

        WriteLine(FileNumber, "E START アプリ")

        FileClose(FileNumber)

        Me.Close()
    End Sub
End Class
