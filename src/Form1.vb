Imports System.IO
Imports System.Text

Public Class Form1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reads the first field of ESTART.ini and returns "Install" after showing the EStart dialog
    ''' modally when that field differs from the expected text, or "Not" when it matches. The caller
    ''' in Form1_Load ignores the return value.
    ''' </summary>
    Private Function ESTARTF() As String
        Dim rStr As String = ""
        Dim FileNumber As Integer = FreeFile()
        Dim S1 As String = ""

        ' On any I/O error the handler closes the file and Resume Next continues at the statement
        ' after the one that failed, so the function still reaches its comparison and Return.
        On Error GoTo L0

        FileOpen(FileNumber, "ESTART.ini", OpenMode.Input)

        Input(FileNumber, S1)

        If S1 <> "E START アプリ" Then
            Dim eSt As New EStart
            eSt.ShowDialog()
            rStr = "Install"
        Else
            rStr = "Not"
        End If

        FileClose(FileNumber)

        Return rStr

L0:
        FileClose(FileNumber)
        Resume Next
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim str As String = TextBox1.Text
        Dim mask As String

        ' A password is generated only when at least one character class is ticked. Otherwise the
        ' output box is cleared.
        If (CheckBox1.Checked Or CheckBox2.Checked Or CheckBox3.Checked) Then
            mask = TextBox3.Text
            MakePASSWARD(str, mask, Val(TextBox2.Text))
            ' The mask is passed ByRef, so the box shows it trimmed, or "TEST" if it was blank.
            TextBox3.Text = mask
        Else
            str = ""
        End If

        TextBox5.Text = str

    End Sub

    ''' <summary>
    ''' Builds maxLen characters. Each output character is the source character shifted by how far
    ''' the matching mask character's code lies from the mask's average code. If maxLen is zero or
    ''' less, str becomes empty.
    ''' </summary>
    Private Sub MakePASSWARD(ByRef str As String, ByRef mask As String, ByVal maxLen As Integer)
        Dim i As Integer
        Dim mval As Integer
        Dim sval As Integer
        Dim cval As Integer
        Dim j As Integer
        Dim sstr As String
        Dim mstr As String
        Dim rstr As String = ""

        str = Trim(str)
        mask = Trim(mask)

        If str = "" Then str = "TEST"
        If mask = "" Then mask = "TEST"

        sstr = ""
        mstr = ""

        mval = 0

        For i = 1 To Len(mask)
            mstr = Mid(mask, i, 1)
            mval = mval + Asc(mstr)
        Next

        ' Assigning to an Integer rounds half to even. For example, mask "AB" gives (65+66)/2 =
        ' 65.5, stored as 66.
        mval = mval / Len(mask)

        For i = 1 To maxLen
            ' Past the end of a string the index wraps to i Mod Len + 1. With a length of 4, i=5
            ' reads character 2 and i=8 reads character 1.
            sval = Asc(Mid(mask, IIf(i > Len(mask), i Mod Len(mask) + 1, i), 1)) - mval
            sstr = Mid(str, IIf(i > Len(str), i Mod Len(str) + 1, i), 1)
            cval = Asc(sstr) + sval
            If CheckBox1.Checked Or CheckBox2.Checked Or CheckBox3.Checked Then
                j = cval
                Dim cval0 As Integer = 0
                ' The loop walks j downward, remapping any character outside the allowed classes
                ' into another ASCII range until one is accepted. For example, j='/' (47) becomes
                ' '{' (123) and then 122 'z'. A rejected 'A' (65) becomes ':' (58) and then 57
                ' '9'.
                Do
                    ' When digits are enabled, letters are rejected at positions 1 and 5, so those
                    ' positions always end up as digits.
                    If (j >= Asc("0") And j <= Asc("9") And CheckBox3.Checked) Or
                        (j >= Asc("A") And j <= Asc("Z") And CheckBox1.Checked And Not (CheckBox3.Checked = True And (i = 1 Or i = 5))) Or
                        (j >= Asc("a") And j <= Asc("z") And CheckBox2.Checked And Not (CheckBox3.Checked = True And (i = 1 Or i = 5))) Then
                        cval0 = j
                    Else
                        If j <= Asc("/") Then
                            j = Asc("{") - (Asc("/") - j)
                        ElseIf j >= Asc("0") And j <= Asc("9") Then
                            j = Asc("{") - (Asc("9") - j)
                        ElseIf j >= Asc(":") And j <= Asc("@") Then
                            j = Asc(":") - (j - Asc(":"))
                        ElseIf j >= Asc("A") And j <= Asc("Z") Then
                            j = Asc(":") - (j - Asc("A"))
                        ElseIf j >= Asc("[") And j <= Asc("`") Then
                            j = Asc("[") - (j - Asc("["))
                        ElseIf j >= Asc("a") And j <= Asc("z") Then
                            j = Asc("[") - (j - Asc("a"))
                        ElseIf j >= Asc("{") Then
                            j = Asc("0") - (Asc("z") - j)
                        End If
                    End If
                    ' The decrement also runs on the accepting pass, but by then cval0 already
                    ' holds the accepted value.
                    j = j - 1
                Loop Until (cval0 <> 0)
                cval = cval0
            End If
            rstr = rstr & Chr(cval)
        Next

        str = rstr

    End Sub

    ''' <summary>
    ''' Restores the saved settings from passjene.ini. If the file is missing or shorter than
    ''' expected, the error handler closes it and leaves the values read so far, with the rest at
    ''' their designer defaults.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim FileNumber As Integer
        Dim R1 As String

        On Error GoTo L0
        FileNumber = FreeFile()

        R1 = ""
        ESTARTF()

        Label6.Text = "マスクの例：" & vbCrLf &
            "JENNIE GARTH" & vbCrLf &
            "SHANNEN DOHERTY" & vbCrLf &
            "IAN ZIERING" & vbCrLf &
            "LUKE PERRY" & vbCrLf &
            "平成　＆　令和" & vbCrLf &
            "琵琶湖"

        ' The read order (mask, length, then the three flags) must match the write order in
        ' Button3_Click.
        FileOpen(FileNumber, "passjene.ini", OpenMode.Input)

        Input(FileNumber, TextBox3.Text)

        Input(FileNumber, TextBox2.Text)

        Input(FileNumber, R1)
        If R1 = "True" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        Input(FileNumber, R1)
        If R1 = "True" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        Input(FileNumber, R1)
        If R1 = "True" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        FileClose(FileNumber)
        Exit Sub
L0:

        FileClose(FileNumber)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FileStr As String
        Dim writer As StreamWriter
        Dim sjis As Encoding

        On Error GoTo L0

        ' Appends to a text file in the current directory named after the user ID, encoded as
        ' Shift-JIS.
        FileStr = "./" & TextBox1.Text & ".txt"
        sjis = System.Text.Encoding.GetEncoding("Shift-JIS")
        writer = New StreamWriter(FileStr, True, sjis)

        writer.Write("" & vbCrLf)
        writer.Write("SITE :" & TextBox4.Text & vbCrLf)
        writer.Write("" & vbCrLf)
        writer.Write("  USER ID: " & TextBox1.Text & vbCrLf)
        writer.Write("" & vbCrLf)
        writer.Write("PASSSWORD: " & TextBox5.Text & vbCrLf)

        writer.Close()
        Exit Sub
' Shows the target path and the error text in a warning box.
L0:
        If writer IsNot Nothing Then writer.Close()
        MsgBox(FileStr & " を作成できませんでした。" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim FileNumber As Integer
        Dim R1 As String

        On Error GoTo L0
        FileNumber = FreeFile()

        ' WriteLine stores each value as a quoted, comma-delimited field, which Input reads back
        ' in Form1_Load.
        FileOpen(FileNumber, "passjene.ini", OpenMode.Output)

        WriteLine(FileNumber, TextBox3.Text)

        WriteLine(FileNumber, Val(TextBox2.Text))

        If CheckBox1.Checked Then
            R1 = "True"
        Else
            R1 = "False"
        End If
        WriteLine(FileNumber, R1)

        If CheckBox2.Checked Then
            R1 = "True"
        Else
            R1 = "False"
        End If
        WriteLine(FileNumber, R1)

        If CheckBox3.Checked Then
            R1 = "True"
        Else
            R1 = "False"
        End If
        WriteLine(FileNumber, R1)

        FileClose(FileNumber)

        End
        Exit Sub
L0:

        FileClose(FileNumber)
        End
    End Sub
End Class
