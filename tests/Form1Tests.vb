<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Form1 と EStart を、プログラムがつなぐとおりに動かすテストです。
' プログラムは今のフォルダーでファイルを読み書きするので、テストごとにフォルダーを作ります。
Public Class Form1Tests
    Implements IDisposable

    ' 終了する。が書く passjene.ini と、EStart のボタンが書く ESTART.ini の中身です。
    Private Const Saved As String = """LUKE PERRY""" & vbCrLf & "12" & vbCrLf & """True""" & vbCrLf &
                                    """False""" & vbCrLf & """True""" & vbCrLf
    ''' <summary>
    ''' WriteLine wraps a string in double quotes and ends it with CRLF, so this is exactly what
    ''' EStart's button leaves in the file.
    ''' </summary>
    Private Const Marker As String = """E START アプリ""" & vbCrLf

    Private ReadOnly home As String = Environment.CurrentDirectory
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random folder under
    ''' the temp path.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        ' With the marker already present, Form1 skips the offer dialog; only
        ' OfferIsShownBeforeTheFirstStartOnly deletes it to see a first start.
        File.WriteAllText("ESTART.ini", Marker)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The folder stops being current before it and everything the test wrote are deleted
        ' recursively.
        Environment.CurrentDirectory = home
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Controls is looked up by control name; returning Object makes the callers' Text, Checked and
    ''' PerformClick calls late bound.
    ''' </summary>
    Private Shared Function Field(form As Form, name As String) As Object
        Return form.Controls(name)
    End Function

    ''' <summary>
    ''' Sets every input Button1 needs and clicks it, leaving the form open so callers can read more
    ''' fields before disposing it.
    ''' </summary>
    Private Shared Function Press(userId As String, mask As String, length As Integer,
                                  upper As Boolean, lower As Boolean, digits As Boolean) As Form1
        Dim f As New Form1
        f.Show()
        Field(f, "TextBox1").Text = userId
        Field(f, "TextBox3").Text = mask
        Field(f, "TextBox2").Text = CStr(length)
        Field(f, "CheckBox1").Checked = upper
        Field(f, "CheckBox2").Checked = lower
        Field(f, "CheckBox3").Checked = digits
        Field(f, "Button1").PerformClick()
        Return f
    End Function

    Private Shared Function Password(userId As String, mask As String, length As Integer,
                                     upper As Boolean, lower As Boolean, digits As Boolean) As String
        Using f As Form1 = Press(userId, mask, length, upper, lower, digits)
            Return Field(f, "TextBox5").Text
        End Using
    End Function

    <Fact>
    Public Sub StartLoadsTheSettingsThatExitSaves()
        ' Saved holds one value per line, the layout Form1 is expected to load at start.
        File.WriteAllText("passjene.ini", Saved)
        Using f As New Form1
            f.Show()
            Assert.Equal("LUKE PERRY", Field(f, "TextBox3").Text)
            Assert.Equal("12", Field(f, "TextBox2").Text)
            Assert.True(Field(f, "CheckBox1").Checked)
            Assert.False(Field(f, "CheckBox2").Checked)
            Assert.True(Field(f, "CheckBox3").Checked)
            Assert.Contains("JENNIE GARTH", f.Label6.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordButtonMakesLengthCharactersOfTheTickedClasses()
        Assert.Matches("^[A-Za-z]{12}$", Password("taro", "LUKE PERRY", 12, True, True, False))
    End Sub

    <Fact>
    Public Sub SaveButtonAppendsAnEntryInShiftJis()
        Dim sjis As Encoding = Encoding.GetEncoding("Shift-JIS")
        ' Each click appends this block followed by the password and CRLF; two clicks must yield
        ' both blocks in order in taro.txt, named after the user ID.
        Dim entry As String = vbCrLf & "SITE :例のサイト" & vbCrLf & vbCrLf & "  USER ID: taro" & vbCrLf &
                              vbCrLf & "PASSSWORD: "
        Using f As New Form1
            f.Show()
            Field(f, "TextBox1").Text = "taro"
            Field(f, "TextBox4").Text = "例のサイト"
            Field(f, "TextBox5").Text = "Ab1"
            Field(f, "Button2").PerformClick()
            Field(f, "TextBox5").Text = "Cd2"
            Field(f, "Button2").PerformClick()
        End Using
        Assert.Equal(sjis.GetBytes(entry & "Ab1" & vbCrLf & entry & "Cd2" & vbCrLf), File.ReadAllBytes("taro.txt"))
    End Sub

    <Fact>
    Public Sub SaveButtonTellsWhenTheFileCannotBeMade()
        Dim messages As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            ' A modal message would block PerformClick, so this WinForms timer, still ticking
            ' inside the modal loop, counts and closes every form other than Form1.
            AddHandler timer.Tick, Sub()
                                       For Each message As Form In Application.OpenForms.OfType(Of Form)().Where(Function(w) Not TypeOf w Is Form1).ToArray()
                                           messages += 1
                                           message.Close()
                                       Next
                                   End Sub
            timer.Start()
            Using f As New Form1
                f.Show()
                ' The slash puts the file name inside a folder that does not exist, so creating it
                ' fails and exactly one message must appear.
                Field(f, "TextBox1").Text = "a/b"
                Field(f, "Button2").PerformClick()
            End Using
        End Using
        Assert.Equal(1, messages)
    End Sub

    <Fact>
    Public Sub ExitButtonSavesTheSettingsAndEnds()
        ' Comma-separated values on one line; after exit the file must be rewritten as Saved, one
        ' value per line.
        File.WriteAllText("passjene.ini", """LUKE PERRY"",12,""True"",""False"",""True""" & vbCrLf)
        ' Exit ends the whole process, so the program runs separately under mono in the test
        ' folder instead of in the test host.
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {
                .UseShellExecute = False, .WorkingDirectory = folder})
            ' Up to 60 rounds, each clicking any visible window captioned 終了する。 and waiting half a
            ' second for the process to end.
            For tries As Integer = 1 To 60
                For Each button In Windows().Where(Function(w) Run("getwindowname " & w).Trim() = "終了する。")
                    Run("mousemove --window " & button & " 5 5 click 1")
                Next
                If program.WaitForExit(500) Then Exit For
            Next
            Dim ended As Boolean = program.HasExited
            If Not ended Then program.Kill()
            Assert.True(ended)
        End Using
        Assert.Equal(Saved, File.ReadAllText("passjene.ini"))
    End Sub

    Private Shared Function Windows() As String()
        ' xdotool prints one window id per line; the name pattern . matches every window with a
        ' non-empty name.
        Return Run("search --onlyvisible --name .").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Function Run(arguments As String) As String
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {
                .UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before waiting, since a full pipe would otherwise block
            ' both xdotool and the wait.
            Dim output As String = xdotool.StandardOutput.ReadToEnd()
            xdotool.WaitForExit()
            Return output
        End Using
    End Function

    <Fact>
    Public Sub OfferIsShownBeforeTheFirstStartOnly()
        File.Delete("ESTART.ini")
        Dim offers As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim offer As Form = Application.OpenForms.OfType(Of EStart)().FirstOrDefault()
                                       If offer Is Nothing OrElse Not offer.Visible Then Return
                                       offers += 1
                                       ' Pressing the offer's button writes the marker and closes
                                       ' the dialog, letting the first start continue.
                                       Field(offer, "Button1").PerformClick()
                                   End Sub
            timer.Start()
            Using f As New Form1
                f.Show()
            End Using
            ' The offer must have appeared exactly once by the time the first form is shown and
            ' disposed, and must have left the marker behind.
            Assert.Equal(1, offers)
            Assert.Equal(Marker, File.ReadAllText("ESTART.ini"))
            Using f As New Form1
                f.Show()
            End Using
            Assert.Equal(1, offers)
        End Using
    End Sub

    <Theory>
    <InlineData(True, False, False, "^[A-Z]{16}$")>
    <InlineData(False, True, False, "^[a-z]{16}$")>
    <InlineData(False, False, True, "^[0-9]{16}$")>
    Public Sub EachClassAloneGivesOnlyItsCharacters(upper As Boolean, lower As Boolean, digits As Boolean, pattern As String)
        Assert.Matches(pattern, Password("Taro Yamada", "JENNIE GARTH", 16, upper, lower, digits))
    End Sub

    <Fact>
    Public Sub DigitsWithLettersStandAtCharactersOneAndFive()
        ' With all three classes ticked, characters one and five are digits while the rest may be
        ' of any class.
        Assert.Matches("^[0-9][A-Za-z0-9]{3}[0-9][A-Za-z0-9]{7}$",
                       Password("Taro Yamada", "SHANNEN DOHERTY", 12, True, True, True))
    End Sub

    <Fact>
    Public Sub LongPasswordsWrapPastTheUserIdAndTheMask()
        ' Exact strings pin the generator for lengths beyond the user ID and mask; any change to
        ' the algorithm breaks these.
        Assert.Equal("abcbcab", Password("abc", "zz", 7, False, True, False))
        Assert.Equal("lnnln", Password("m", "ac", 5, False, True, False))
    End Sub

    <Fact>
    Public Sub EmptyUserIdAndMaskWorkAsTest()
        ' An empty user ID and a blank mask must give the same password as TEST and TEST, and the
        ' mask box is refilled with TEST.
        Using f As Form1 = Press("", " ", 8, True, False, True)
            Assert.Equal(Password("TEST", "TEST", 8, True, False, True), Field(f, "TextBox5").Text)
            Assert.Equal("TEST", Field(f, "TextBox3").Text)
        End Using
    End Sub

    <Fact>
    Public Sub NoClassTickedGivesNoPassword()
        ' With no class ticked the password box stays empty, whatever the user ID.
        Assert.Equal("", Password(" taro ", "LUKE PERRY", 8, False, False, False))
    End Sub
End Class
