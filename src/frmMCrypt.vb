Public Class frmMCrypt

    ' ---- Form level Declarations - The usual crap ----

    Private _DraggingFileName As String

    Dim InputString As String
    Dim FirstChar As String
    Dim EncoderString As String
    Dim OutputString As String
    Dim DecoderString As String

    Dim PassWord As String
    Dim PassWordLength As Long
    Dim PasswordCoderReturn As Long


    Dim ToEncode As Long
    Dim ToDecode As Long

    Dim EncryptionConstant As Long
    Dim EncryptionVarible As Long
    Dim EncryptionTemp As String
    Dim EncryptionTempKey As String
    Dim CalcEncryptionTempKeyMarker As Long
    Dim EncryptionTempText As String
    Dim PasswordForEncryption As String
    Dim PasswordForEncryptionLength As String
    Dim InputStringLength As Long

    Dim OutputStringLength As Long


    Dim EncryptOutputStringMaster As Long
    Dim EncryptOutputStringLoop1 As Long
    Dim EncryptOutputStringLoop2 As Long

    Dim EncryptionPosition1 As Long
    Dim EncryptionPosition2 As Long
    Dim EncryptionPositionString1 As String
    Dim EncryptionPositionString2 As String

    ' ---- Program entry point ----
    Private Sub frmMCrypt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.MinimumSize = New Size(700, 500)
        txtInputString.AllowDrop = True

        EncryptionConstant = 5
        EncryptionVarible = 3

        'Call load default input text
        SetInputToDefault()

        'lay the form out once more, now that it has been scaled to its font
        frmMCrypt_Resize(Me, EventArgs.Empty)

    End Sub


    ' ---- Dynamic Form resize ----

    Private Sub frmMCrypt_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize


        txtInputString.Top = 40
        txtInputString.Left = 10
        txtInputString.Width = Me.Width - 35 - 120
        txtInputString.Height = Int((Me.Height - 100) / 2)

        txtOutputString.Top = txtInputString.Top + txtInputString.Height + 10
        txtOutputString.Left = 10
        txtOutputString.Width = Me.Width - 35 - 120
        txtOutputString.Height = Me.Height - txtOutputString.Top - 50

        cmdClearInput.Left = txtInputString.Left + txtInputString.Width + 10
        cmdCopyInput.Left = txtInputString.Left + txtInputString.Width + 10
        cmdPasteInput.Left = txtInputString.Left + txtInputString.Width + 10

        cmdClearOutput.Left = txtInputString.Left + txtInputString.Width + 10
        cmdCopyOutput.Left = txtInputString.Left + txtInputString.Width + 10
        cmdExport.Left = txtInputString.Left + txtInputString.Width + 10
        cmdHelp.Left = txtInputString.Left + txtInputString.Width + 10
        cmdAbout.Left = txtInputString.Left + txtInputString.Width + 10
        cmdExit.Left = txtInputString.Left + txtInputString.Width + 10

        cmdClearOutput.Top = txtOutputString.Top
        cmdCopyOutput.Top = txtOutputString.Top + 29
        cmdExport.Top = cmdCopyOutput.Top + 29
        cmdExit.Top = txtOutputString.Top + txtOutputString.Height - 23
        cmdAbout.Top = cmdExit.Top - 28
        cmdHelp.Top = cmdAbout.Top - 28

        cmdCharacters.Left = cmdClearInput.Left - 53
        txtCharacters.Left = cmdCharacters.Left + 67

    End Sub

    ' ---- Begin Drag and Drop functions ----

    Private Sub txtInputString_DragDrop(sender As Object, e As DragEventArgs) Handles txtInputString.DragDrop
        ' Drop the file on the TextBox.
        txtInputString.Text = My.Computer.FileSystem.ReadAllText(_DraggingFileName)
        ' The next drag brings a file of its own.
        _DraggingFileName = String.Empty
    End Sub

    Private Sub txtInputString_DragLeave(sender As Object, e As EventArgs) Handles txtInputString.DragLeave
        ' I have left the building.
        _DraggingFileName = String.Empty
    End Sub

    Private Sub txtInputString_DragOver(sender As Object, e As DragEventArgs) Handles txtInputString.DragOver
        ' Checks if a file is being dragged onto the Textbox.
        If _DraggingFileName = String.Empty Then
            ' _DraggingFileName is an empty String. Collect the full path to the file.
            _DraggingFileName = String.Empty
            For Each itemType As String In e.Data.GetFormats()
                If itemType = "FileNameW" Then
                    Dim data As Object = e.Data.GetData(itemType)
                    If TypeOf data Is String() Then
                        _DraggingFileName = data(0)
                        If _DraggingFileName.ToLower.EndsWith(".txt") Then
                            e.Effect = DragDropEffects.Copy
                        Else
                            e.Effect = DragDropEffects.None
                            _DraggingFileName = String.Empty
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub cmdClearInput_Click(sender As Object, e As EventArgs) Handles cmdClearInput.Click

        'clear input box
        InputString = ""
        txtInputString.Text = InputString

        'Call load default input text
        SetInputToDefault()

    End Sub

    Private Sub cmdCopyInput_Click(sender As Object, e As EventArgs) Handles cmdCopyInput.Click

        'copy text to clipboard
        InputString = txtInputString.Text
        If InputString <> "" Then
            Clipboard.Clear()
            Clipboard.SetText(InputString)
        End If
    End Sub

    Private Sub cmdPasteInput_Click(sender As Object, e As EventArgs) Handles cmdPasteInput.Click

        'paste clipboard tect to input
        InputString = Clipboard.GetText()
        txtInputString.Text = InputString
    End Sub

    Private Sub cmdClearOutput_Click(sender As Object, e As EventArgs) Handles cmdClearOutput.Click

        'clear output box
        OutputString = ""
        txtOutputString.Text = OutputString

    End Sub

    Private Sub cmdCopyOutput_Click(sender As Object, e As EventArgs) Handles cmdCopyOutput.Click

        'copy text to clipboard
        OutputString = txtOutputString.Text
        If OutputString <> "" Then
            Clipboard.Clear()
            Clipboard.SetText(OutputString)
        End If
    End Sub

    Private Sub txtInputString_TextChanged(sender As Object, e As EventArgs) Handles txtInputString.TextChanged

        txtInputString.TextAlign = HorizontalAlignment.Left

        InputString = txtInputString.Text

        'input length
        InputStringLength = InputString.Length

        If InputStringLength > 0 Then
            'set first char
            FirstChar = InputString.Substring(0, 1)
        End If

        If FirstChar = "]" Then
            txtCharacters.Text = "Decoding"
        Else

            If InputStringLength <= 16000 Then
                txtCharacters.Text = InputStringLength & " / 16000 "
            Else
                txtCharacters.Text = InputStringLength & " / 16000 "
                MsgBox("Input text cannot exceed 16000 characters")
            End If
        End If

        OutputString = ""
        txtOutputString.Text = OutputString

    End Sub


    ' ---- Export to Desktop ----

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click

        'If out put string contains data
        If txtOutputString.Text <> "" Then

            ' Write text to the file.
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Desktop _
                                                & "\" & "MCrypt Export" & " - " &
                                                Date.Now.ToString("dd-MM-yyyy HH\hmm\mss\s") & ".txt",
                                                txtOutputString.Text, False)

        End If

    End Sub

    ' ---- About ----
    Private Sub cmdAbout_Click(sender As Object, e As EventArgs) Handles cmdAbout.Click
        MsgBox("www.textcipher.example")
    End Sub

    ' ---- Exit ----
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        'end program
        End
    End Sub


    ' ---- Set text in input box to default ----
    Private Sub SetInputToDefault()
        With txtInputString
            .ForeColor = Color.Gray
            .Font = New Font("Arial", 8, FontStyle.Italic)
            .Text = "Type here or drag and drop a text file"
            .TabStop = False
            .TextAlign = HorizontalAlignment.Center
        End With
    End Sub

    ' ---- Remove descriptive text from input box on focus ----
    Private Sub txtInputString_MouseHover(sender As Object, e As EventArgs) Handles txtInputString.MouseHover
        Dim tb As TextBox = DirectCast(sender, TextBox)
        With tb
            .ForeColor = Color.Black
            .Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            Select Case tb.Name
                Case "txtInputString"
                    If .Text = "Type here or drag and drop a text file" Then
                        .Clear()
                        .TextAlign = HorizontalAlignment.Left
                    End If
            End Select
        End With
    End Sub

    Private Sub txtInputString_MouseLeave(sender As Object, e As EventArgs) Handles txtInputString.MouseLeave

        Dim tb As TextBox = DirectCast(sender, TextBox)
        If tb.Text.Trim = "" Then
            Select Case tb.Name
                Case "txtInputString"
                    SetInputToDefault()
            End Select
        End If
    End Sub

    ' ---- Handle the Password Box ----
    Private Sub txtPassWord_TextChanged(sender As Object, e As EventArgs) Handles txtPassWord.TextChanged
        HandlePassword()
    End Sub

    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        HandlePassword()
    End Sub

    Private Sub HandlePassword()
        If chkShowPassword.Checked = False Then
            txtPassWord.PasswordChar = "*"
        Else
            txtPassWord.PasswordChar = ""
        End If

        'set variables
        PassWord = txtPassWord.Text

        'handle password strength
        'if password is less than 10 change text to red

        If PassWord.Length >= 10 Or txtPassWord.Text = "Password" Then
            txtPassWord.ForeColor = Color.Black
        Else
            txtPassWord.ForeColor = Color.Red

        End If
    End Sub

    ' ---- Process string ----
    Private Sub cmdProcess_Click(sender As Object, e As EventArgs) Handles cmdProcess.Click

        ' - Get Input string and length -
        InputString = txtInputString.Text
        InputStringLength = InputString.Length

        ' - Check size restrictions -
        ' [if input string is at least two characters long you can procces]
        If InputStringLength > 1 Then

            ' [check input length cannot exceed 16000]
            InputString = txtInputString.Text
            FirstChar = InputString.Substring(0, 1)
            InputStringLength = InputString.Length

            ' [if input is under 16000 characters or if input begins with "]"]
            If InputStringLength <= 16000 Or FirstChar = "]" Then

                'handle procces to either encode or decode
                MasterProcess()
            Else

                'if input is too long
                MsgBox("Input text cannot exceed 16000 characters")
            End If
        Else

            'if input is too short
            MsgBox("Input text must be at least 2 characters")
        End If
    End Sub

    ' ---- Handle master procces of string formatting - encode or decode ----
    Private Sub MasterProcess()

        PassWordLength = 0

        PassWord = txtPassWord.Text
        PassWordLength = PassWord.Length

        If PassWordLength >= 10 And txtPassWord.Text <> "Password" Then

            '...reset variables for an initial run...
            ToEncode = 0
            ToDecode = 0
            OutputString = ""
            txtOutputString.Text = OutputString


            InputString = txtInputString.Text

            If InputString <> "" Then

                'set first char
                FirstChar = InputString.Substring(0, 1)

                'check to see if first character is ]
                'if so remove it, and flag that this is a decode
                'else flag that this is an encode
                If FirstChar = "]" Then
                    ToDecode = 1
                    InputString = InputString.Remove(0, 1)
                Else
                    ToEncode = 1
                End If

                ' ---------- Encoding ----------
                'this is the encoding procedure

                If ToEncode = 1 Then
                    'loop until input string is empty
                    While InputString <> ""

                        'get the first character of the inputstring
                        FirstChar = InputString.Substring(0, 1)

                        'remove the first character from the the inputstring 
                        InputString = InputString.Remove(0, 1)

                        'get the encoded characters of the first string characters
                        StringEncoder()

                        'a character without a code cannot be encrypted
                        If EncoderString = "" And FirstChar <> vbCr Then
                            MsgBox("Input text cannot contain the character """ & FirstChar & """")
                            Exit Sub
                        End If

                        'add the encoded character strings together
                        OutputString = OutputString & EncoderString

                    End While

                    'get stringencoderswaps
                    EncodeOutputString()


                    OutputString = "]" & OutputString & EncryptionTempKey

                End If

                ' ---------- Decoding ----------
                'this is the Decoding procedure

                If ToDecode = 1 Then

                    'get stringdecodeswaps - a template key that does not point inside the string was not made here
                    Try
                        DecodeInputString()
                    Catch ex As ArgumentOutOfRangeException
                        MsgBox("Input text is not a complete encrypted text")
                        InputString = ""
                    End Try

                    'loop until input string is empty
                    While InputString.Length > 1

                        'get the first and second character of the inputstring
                        FirstChar = InputString.Substring(0, 2)

                        'remove the first and second character from the the inputstring 
                        InputString = InputString.Remove(0, 2)

                        If FirstChar <> "96" Then

                            'get the decoded characters of the string
                            StringDecoder()

                            'add the decoded character strings together

                            OutputString = OutputString & DecoderString
                        Else
                            OutputString = OutputString & Environment.NewLine
                        End If
                    End While
                End If

                '- set text of output string to output textbox -
                txtOutputString.Text = OutputString

            End If

        Else

            'if password is too short
            MsgBox("Password must be at least 10 digits long")
        End If

    End Sub

    ' ---- Handle one to one string encoding ----
    Private Sub StringEncoder()

        'a character outside the table, and the vbCr of a line break, has no code
        EncoderString = ""

        If FirstChar = "`" Then EncoderString = "01"
        If FirstChar = "~" Then EncoderString = "02"

        If FirstChar = "1" Then EncoderString = "03"
        If FirstChar = "!" Then EncoderString = "04"

        If FirstChar = "2" Then EncoderString = "05"
        If FirstChar = "@" Then EncoderString = "06"

        If FirstChar = "3" Then EncoderString = "07"
        If FirstChar = "#" Then EncoderString = "08"

        If FirstChar = "4" Then EncoderString = "09"
        If FirstChar = "$" Then EncoderString = "10"

        If FirstChar = "5" Then EncoderString = "11"
        If FirstChar = "%" Then EncoderString = "12"

        If FirstChar = "6" Then EncoderString = "13"
        If FirstChar = "^" Then EncoderString = "14"

        If FirstChar = "7" Then EncoderString = "15"
        If FirstChar = "&" Then EncoderString = "16"

        If FirstChar = "8" Then EncoderString = "17"
        If FirstChar = "*" Then EncoderString = "18"

        If FirstChar = "9" Then EncoderString = "19"
        If FirstChar = "(" Then EncoderString = "20"

        If FirstChar = "0" Then EncoderString = "21"
        If FirstChar = ")" Then EncoderString = "22"

        If FirstChar = "-" Then EncoderString = "23"
        If FirstChar = "_" Then EncoderString = "24"

        If FirstChar = "=" Then EncoderString = "25"
        If FirstChar = "+" Then EncoderString = "26"

        If FirstChar = "q" Then EncoderString = "27"
        If FirstChar = "Q" Then EncoderString = "28"

        If FirstChar = "w" Then EncoderString = "29"
        If FirstChar = "W" Then EncoderString = "30"

        If FirstChar = "e" Then EncoderString = "31"
        If FirstChar = "E" Then EncoderString = "32"

        If FirstChar = "r" Then EncoderString = "33"
        If FirstChar = "R" Then EncoderString = "34"

        If FirstChar = "t" Then EncoderString = "35"
        If FirstChar = "T" Then EncoderString = "36"

        If FirstChar = "y" Then EncoderString = "37"
        If FirstChar = "Y" Then EncoderString = "38"

        If FirstChar = "u" Then EncoderString = "39"
        If FirstChar = "U" Then EncoderString = "40"

        If FirstChar = "i" Then EncoderString = "41"
        If FirstChar = "I" Then EncoderString = "42"

        If FirstChar = "o" Then EncoderString = "43"
        If FirstChar = "O" Then EncoderString = "44"

        If FirstChar = "p" Then EncoderString = "45"
        If FirstChar = "P" Then EncoderString = "46"

        If FirstChar = "[" Then EncoderString = "47"
        If FirstChar = "{" Then EncoderString = "48"

        If FirstChar = "]" Then EncoderString = "49"
        If FirstChar = "}" Then EncoderString = "50"

        If FirstChar = "\" Then EncoderString = "51"
        If FirstChar = "|" Then EncoderString = "52"

        If FirstChar = "a" Then EncoderString = "53"
        If FirstChar = "A" Then EncoderString = "54"

        If FirstChar = "s" Then EncoderString = "55"
        If FirstChar = "S" Then EncoderString = "56"

        If FirstChar = "d" Then EncoderString = "57"
        If FirstChar = "D" Then EncoderString = "58"

        If FirstChar = "f" Then EncoderString = "59"
        If FirstChar = "F" Then EncoderString = "60"

        If FirstChar = "g" Then EncoderString = "61"
        If FirstChar = "G" Then EncoderString = "62"

        If FirstChar = "h" Then EncoderString = "63"
        If FirstChar = "H" Then EncoderString = "64"

        If FirstChar = "j" Then EncoderString = "65"
        If FirstChar = "J" Then EncoderString = "66"

        If FirstChar = "k" Then EncoderString = "67"
        If FirstChar = "K" Then EncoderString = "68"

        If FirstChar = "l" Then EncoderString = "69"
        If FirstChar = "L" Then EncoderString = "70"

        If FirstChar = ";" Then EncoderString = "71"
        If FirstChar = ":" Then EncoderString = "72"

        If FirstChar = "'" Then EncoderString = "73"
        If FirstChar = """" Then EncoderString = "74"

        If FirstChar = "z" Then EncoderString = "75"
        If FirstChar = "Z" Then EncoderString = "76"

        If FirstChar = "x" Then EncoderString = "77"
        If FirstChar = "X" Then EncoderString = "78"

        If FirstChar = "c" Then EncoderString = "79"
        If FirstChar = "C" Then EncoderString = "80"

        If FirstChar = "v" Then EncoderString = "81"
        If FirstChar = "V" Then EncoderString = "82"

        If FirstChar = "b" Then EncoderString = "83"
        If FirstChar = "B" Then EncoderString = "84"

        If FirstChar = "n" Then EncoderString = "85"
        If FirstChar = "N" Then EncoderString = "86"

        If FirstChar = "m" Then EncoderString = "87"
        If FirstChar = "M" Then EncoderString = "88"

        If FirstChar = "," Then EncoderString = "89"
        If FirstChar = "<" Then EncoderString = "90"

        If FirstChar = "." Then EncoderString = "91"
        If FirstChar = ">" Then EncoderString = "92"

        If FirstChar = "/" Then EncoderString = "93"
        If FirstChar = "?" Then EncoderString = "94"

        If FirstChar = " " Then EncoderString = "95"
        If FirstChar = vbLf Then
            EncoderString = "96"
        End If
    End Sub

    ' ---- Handle one to one string decoding ----
    Private Sub StringDecoder()

        If FirstChar = "01" Then DecoderString = "`"
        If FirstChar = "02" Then DecoderString = "~"

        If FirstChar = "03" Then DecoderString = "1"
        If FirstChar = "04" Then DecoderString = "!"

        If FirstChar = "05" Then DecoderString = "2"
        If FirstChar = "06" Then DecoderString = "@"

        If FirstChar = "07" Then DecoderString = "3"
        If FirstChar = "08" Then DecoderString = "#"

        If FirstChar = "09" Then DecoderString = "4"
        If FirstChar = "10" Then DecoderString = "$"

        If FirstChar = "11" Then DecoderString = "5"
        If FirstChar = "12" Then DecoderString = "%"

        If FirstChar = "13" Then DecoderString = "6"
        If FirstChar = "14" Then DecoderString = "^"

        If FirstChar = "15" Then DecoderString = "7"
        If FirstChar = "16" Then DecoderString = "&"

        If FirstChar = "17" Then DecoderString = "8"
        If FirstChar = "18" Then DecoderString = "*"

        If FirstChar = "19" Then DecoderString = "9"
        If FirstChar = "20" Then DecoderString = "("

        If FirstChar = "21" Then DecoderString = "0"
        If FirstChar = "22" Then DecoderString = ")"

        If FirstChar = "23" Then DecoderString = "-"
        If FirstChar = "24" Then DecoderString = "_"

        If FirstChar = "25" Then DecoderString = "="
        If FirstChar = "26" Then DecoderString = "+"

        If FirstChar = "27" Then DecoderString = "q"
        If FirstChar = "28" Then DecoderString = "Q"

        If FirstChar = "29" Then DecoderString = "w"
        If FirstChar = "30" Then DecoderString = "W"

        If FirstChar = "31" Then DecoderString = "e"
        If FirstChar = "32" Then DecoderString = "E"

        If FirstChar = "33" Then DecoderString = "r"
        If FirstChar = "34" Then DecoderString = "R"

        If FirstChar = "35" Then DecoderString = "t"
        If FirstChar = "36" Then DecoderString = "T"

        If FirstChar = "37" Then DecoderString = "y"
        If FirstChar = "38" Then DecoderString = "Y"

        If FirstChar = "39" Then DecoderString = "u"
        If FirstChar = "40" Then DecoderString = "U"

        If FirstChar = "41" Then DecoderString = "i"
        If FirstChar = "42" Then DecoderString = "I"

        If FirstChar = "43" Then DecoderString = "o"
        If FirstChar = "44" Then DecoderString = "O"

        If FirstChar = "45" Then DecoderString = "p"
        If FirstChar = "46" Then DecoderString = "P"

        If FirstChar = "47" Then DecoderString = "["
        If FirstChar = "48" Then DecoderString = "{"

        If FirstChar = "49" Then DecoderString = "]"
        If FirstChar = "50" Then DecoderString = "}"

        If FirstChar = "51" Then DecoderString = "\"
        If FirstChar = "52" Then DecoderString = "|"

        If FirstChar = "53" Then DecoderString = "a"
        If FirstChar = "54" Then DecoderString = "A"

        If FirstChar = "55" Then DecoderString = "s"
        If FirstChar = "56" Then DecoderString = "S"

        If FirstChar = "57" Then DecoderString = "d"
        If FirstChar = "58" Then DecoderString = "D"

        If FirstChar = "59" Then DecoderString = "f"
        If FirstChar = "60" Then DecoderString = "F"

        If FirstChar = "61" Then DecoderString = "g"
        If FirstChar = "62" Then DecoderString = "G"

        If FirstChar = "63" Then DecoderString = "h"
        If FirstChar = "64" Then DecoderString = "H"

        If FirstChar = "65" Then DecoderString = "j"
        If FirstChar = "66" Then DecoderString = "J"

        If FirstChar = "67" Then DecoderString = "k"
        If FirstChar = "68" Then DecoderString = "K"

        If FirstChar = "69" Then DecoderString = "l"
        If FirstChar = "70" Then DecoderString = "L"

        If FirstChar = "71" Then DecoderString = ";"
        If FirstChar = "72" Then DecoderString = ":"

        If FirstChar = "73" Then DecoderString = "'"
        If FirstChar = "74" Then DecoderString = """"

        If FirstChar = "75" Then DecoderString = "z"
        If FirstChar = "76" Then DecoderString = "Z"

        If FirstChar = "77" Then DecoderString = "x"
        If FirstChar = "78" Then DecoderString = "X"

        If FirstChar = "79" Then DecoderString = "c"
        If FirstChar = "80" Then DecoderString = "C"

        If FirstChar = "81" Then DecoderString = "v"
        If FirstChar = "82" Then DecoderString = "V"

        If FirstChar = "83" Then DecoderString = "b"
        If FirstChar = "84" Then DecoderString = "B"

        If FirstChar = "85" Then DecoderString = "n"
        If FirstChar = "86" Then DecoderString = "N"

        If FirstChar = "87" Then DecoderString = "m"
        If FirstChar = "88" Then DecoderString = "M"

        If FirstChar = "89" Then DecoderString = ","
        If FirstChar = "90" Then DecoderString = "<"

        If FirstChar = "91" Then DecoderString = "."
        If FirstChar = "92" Then DecoderString = ">"

        If FirstChar = "93" Then DecoderString = "/"
        If FirstChar = "94" Then DecoderString = "?"

        If FirstChar = "95" Then DecoderString = " "
        If FirstChar = "96" Then DecoderString = vbLf
    End Sub

    ' ---- Encrpyt Output Text String ----
    Private Sub EncodeOutputString()

        'Get the length of the total outputstring 
        'This will equal the length most put the total characters available in inputstring
        OutputStringLength = OutputString.Length

        'set a temp string that will hold the length of the inputstring as much as possible
        'Use this to set the output to random "random" numbers
        EncryptionTemp = 0

        'wrap the whole procces into three master loops
        '1 - to number of loops 
        '2 - while passwordstring does not equal ""
        '3 - remove 1 character from the password string on each master loop until password equals ""
        '4 - then wrap the whole along with a running count to count the number of loops. This equals the number of constole loops required for the algorithm to work against the password strength.
        'exit the whole when the preset number of loops have been reached.

        'count master loops until password strength is acheived
        EncryptOutputStringMaster = 1

        While EncryptOutputStringMaster <= 500

            'make a temporry string of the password and reset on each master loop
            PasswordForEncryption = PassWord

            'count string coders on every loop until the input string is empty
            While PasswordForEncryption <> ""

                'get the first character of the password string 
                'this will be encrypted into a number and then added to the stringencoded characters in the inputstring
                FirstChar = PasswordForEncryption.Substring(0, 1)

                'remove the first character of the password string
                PasswordForEncryption = PasswordForEncryption.Remove(0, 1)

                'get the number of the password string character
                PasswordCoder()

                'set Encryptionvarible to passwordcoderreturn to determin the first character
                EncryptionVarible = PasswordCoderReturn

                'add the number of the password character total to the encryption temp
                For EncryptOutputStringLoop1 = 1 To EncryptionConstant

                    'increment how often this is looped
                    EncryptionTemp = EncryptionTemp + 1

                    'enyure that the encryptiontemp does not exceed the total length of the input string 
                    If EncryptionTemp > OutputStringLength Then
                        EncryptionTemp = 1
                    End If
                Next

                'get digit position values for encrption + 
                EncryptionPosition1 = EncryptionTemp

                'repeate the same loop to calc the second encryption digit 
                For EncryptOutputStringLoop2 = 1 To EncryptionVarible

                    'increment loop count
                    EncryptionTemp = EncryptionTemp + 1

                    'enyure that the encryptiontemp does not exceed the total length of the input string 
                    If EncryptionTemp > OutputStringLength Then
                        EncryptionTemp = 1
                    End If
                Next

                'get digit position values for encrption - 
                EncryptionPosition2 = EncryptionTemp

                'Run the digit swap procces
                EncodeDigitSwap()
            End While
            'count
            EncryptOutputStringMaster = EncryptOutputStringMaster + 1
        End While

        'get the number of times the algorith has been run
        CalcEncryptionTempKey()

    End Sub

    ' ---- Calc encrypion digits per password character ----
    Private Sub PasswordCoder()

        'a character outside the table adds no digits
        PasswordCoderReturn = 0

        If FirstChar = "`" Then PasswordCoderReturn = 1
        If FirstChar = "~" Then PasswordCoderReturn = 2

        If FirstChar = "1" Then PasswordCoderReturn = 3
        If FirstChar = "!" Then PasswordCoderReturn = 4

        If FirstChar = "2" Then PasswordCoderReturn = 5
        If FirstChar = "@" Then PasswordCoderReturn = 6

        If FirstChar = "3" Then PasswordCoderReturn = 7
        If FirstChar = "#" Then PasswordCoderReturn = 8

        If FirstChar = "4" Then PasswordCoderReturn = 9
        If FirstChar = "$" Then PasswordCoderReturn = 10

        If FirstChar = "5" Then PasswordCoderReturn = 11
        If FirstChar = "%" Then PasswordCoderReturn = 12

        If FirstChar = "6" Then PasswordCoderReturn = 13
        If FirstChar = "^" Then PasswordCoderReturn = 14

        If FirstChar = "7" Then PasswordCoderReturn = 15
        If FirstChar = "&" Then PasswordCoderReturn = 16

        If FirstChar = "8" Then PasswordCoderReturn = 17
        If FirstChar = "*" Then PasswordCoderReturn = 18

        If FirstChar = "9" Then PasswordCoderReturn = 19
        If FirstChar = "(" Then PasswordCoderReturn = 20

        If FirstChar = "0" Then PasswordCoderReturn = 21
        If FirstChar = ")" Then PasswordCoderReturn = 22

        If FirstChar = "-" Then PasswordCoderReturn = 23
        If FirstChar = "_" Then PasswordCoderReturn = 24

        If FirstChar = "=" Then PasswordCoderReturn = 25
        If FirstChar = "+" Then PasswordCoderReturn = 26

        If FirstChar = "q" Then PasswordCoderReturn = 27
        If FirstChar = "Q" Then PasswordCoderReturn = 28

        If FirstChar = "w" Then PasswordCoderReturn = 29
        If FirstChar = "W" Then PasswordCoderReturn = 30

        If FirstChar = "e" Then PasswordCoderReturn = 31
        If FirstChar = "E" Then PasswordCoderReturn = 32

        If FirstChar = "r" Then PasswordCoderReturn = 33
        If FirstChar = "R" Then PasswordCoderReturn = 34

        If FirstChar = "t" Then PasswordCoderReturn = 35
        If FirstChar = "T" Then PasswordCoderReturn = 36

        If FirstChar = "y" Then PasswordCoderReturn = 37
        If FirstChar = "Y" Then PasswordCoderReturn = 38

        If FirstChar = "u" Then PasswordCoderReturn = 39
        If FirstChar = "U" Then PasswordCoderReturn = 40

        If FirstChar = "i" Then PasswordCoderReturn = 41
        If FirstChar = "I" Then PasswordCoderReturn = 42

        If FirstChar = "o" Then PasswordCoderReturn = 43
        If FirstChar = "O" Then PasswordCoderReturn = 44

        If FirstChar = "p" Then PasswordCoderReturn = 45
        If FirstChar = "P" Then PasswordCoderReturn = 46

        If FirstChar = "[" Then PasswordCoderReturn = 47
        If FirstChar = "{" Then PasswordCoderReturn = 48

        If FirstChar = "]" Then PasswordCoderReturn = 49
        If FirstChar = "}" Then PasswordCoderReturn = 50

        If FirstChar = "\" Then PasswordCoderReturn = 51
        If FirstChar = "|" Then PasswordCoderReturn = 52

        If FirstChar = "a" Then PasswordCoderReturn = 53
        If FirstChar = "A" Then PasswordCoderReturn = 54

        If FirstChar = "s" Then PasswordCoderReturn = 55
        If FirstChar = "S" Then PasswordCoderReturn = 56

        If FirstChar = "d" Then PasswordCoderReturn = 57
        If FirstChar = "D" Then PasswordCoderReturn = 58

        If FirstChar = "f" Then PasswordCoderReturn = 59
        If FirstChar = "F" Then PasswordCoderReturn = 60

        If FirstChar = "g" Then PasswordCoderReturn = 61
        If FirstChar = "G" Then PasswordCoderReturn = 62

        If FirstChar = "h" Then PasswordCoderReturn = 63
        If FirstChar = "H" Then PasswordCoderReturn = 64

        If FirstChar = "j" Then PasswordCoderReturn = 65
        If FirstChar = "J" Then PasswordCoderReturn = 66

        If FirstChar = "k" Then PasswordCoderReturn = 67
        If FirstChar = "K" Then PasswordCoderReturn = 68

        If FirstChar = "l" Then PasswordCoderReturn = 69
        If FirstChar = "L" Then PasswordCoderReturn = 70

        If FirstChar = ";" Then PasswordCoderReturn = 71
        If FirstChar = ":" Then PasswordCoderReturn = 72

        If FirstChar = "'" Then PasswordCoderReturn = 73
        If FirstChar = """" Then PasswordCoderReturn = 74

        If FirstChar = "z" Then PasswordCoderReturn = 75
        If FirstChar = "Z" Then PasswordCoderReturn = 76

        If FirstChar = "x" Then PasswordCoderReturn = 77
        If FirstChar = "X" Then PasswordCoderReturn = 78

        If FirstChar = "c" Then PasswordCoderReturn = 79
        If FirstChar = "C" Then PasswordCoderReturn = 80

        If FirstChar = "v" Then PasswordCoderReturn = 81
        If FirstChar = "V" Then PasswordCoderReturn = 82

        If FirstChar = "b" Then PasswordCoderReturn = 83
        If FirstChar = "B" Then PasswordCoderReturn = 84

        If FirstChar = "n" Then PasswordCoderReturn = 85
        If FirstChar = "N" Then PasswordCoderReturn = 86

        If FirstChar = "m" Then PasswordCoderReturn = 87
        If FirstChar = "M" Then PasswordCoderReturn = 88

        If FirstChar = "," Then PasswordCoderReturn = 89
        If FirstChar = "<" Then PasswordCoderReturn = 90

        If FirstChar = "." Then PasswordCoderReturn = 91
        If FirstChar = ">" Then PasswordCoderReturn = 92

        If FirstChar = "/" Then PasswordCoderReturn = 93
        If FirstChar = "?" Then PasswordCoderReturn = 94

        If FirstChar = " " Then PasswordCoderReturn = 95
    End Sub

    ' ---- Encrpyt Output Text String Digit Swaps ----
    Private Sub EncodeDigitSwap()

        'get the charater of the output string for epositions 1 and 2
        EncryptionPositionString1 = OutputString.Substring(EncryptionPosition1 - 1, 1)
        EncryptionPositionString2 = OutputString.Substring(EncryptionPosition2 - 1, 1)

        'remove epositions 1 and 2 from the outputstring and insert them in the opposite position
        OutputString = OutputString.Remove(EncryptionPosition1 - 1, 1).Insert(EncryptionPosition1 - 1, EncryptionPositionString2)
        OutputString = OutputString.Remove(EncryptionPosition2 - 1, 1).Insert(EncryptionPosition2 - 1, EncryptionPositionString1)
    End Sub

    ' ---- Calculate the EncryptionTempKey Value ----
    Private Sub CalcEncryptionTempKey()
        'This process is needed to machine decypher how many times the sub EncodeOutputString() is run
        'Uesr needs to decrypt key with password - this is also done through EncodeOutputString() code
        'This is not as complicated as it sounds

        'Add a marker to flag that EncryptionTempKey has been set

        CalcEncryptionTempKeyMarker = 0

        ' --Read to the note above for the explanation--
        'This is highly confusing - Below is the conditional statements used to determine the outcome value required by the portion of the code below

        'since the encryption template key is fixed length of 6 characters - since this is what is used to carry the number key into the final string
        'firstly - set the minimum potential value by compinsating the value inserted in ENcryptionTempKey with zeros

        If EncryptionTemp < 10 And CalcEncryptionTempKeyMarker = 0 Then
            EncryptionTempKey = "00000" & EncryptionTemp
            CalcEncryptionTempKeyMarker = 1
        End If

        If EncryptionTemp < 100 And CalcEncryptionTempKeyMarker = 0 Then
            EncryptionTempKey = "0000" & EncryptionTemp
            CalcEncryptionTempKeyMarker = 1
        End If

        If EncryptionTemp < 1000 And CalcEncryptionTempKeyMarker = 0 Then
            EncryptionTempKey = "000" & EncryptionTemp
            CalcEncryptionTempKeyMarker = 1
        End If

        If EncryptionTemp < 10000 And CalcEncryptionTempKeyMarker = 0 Then
            EncryptionTempKey = "00" & EncryptionTemp
            CalcEncryptionTempKeyMarker = 1
        End If

        If EncryptionTemp < 100000 And CalcEncryptionTempKeyMarker = 0 Then
            EncryptionTempKey = "0" & EncryptionTemp
            CalcEncryptionTempKeyMarker = 1
        End If

    End Sub

    ' ---- Decode Input String ----
    Private Sub DecodeInputString()

        ' ---- Get the required values from the files to do the decoding ----
        'Get the length of the input string
        InputStringLength = InputString.Length

        'Get the template key that is need to rebuild the key used to do the decoding
        EncryptionTempKey = InputString.Substring(InputStringLength - 6, 6)

        'Remove this value from the end of the string as string as the string must have a ciphered lenght
        'Once deciphered the original string legth value should match the value without this adition of 6
        InputString = InputString.Remove(InputStringLength - 6, 6)

        'Use this to number key required to *un* encrypt the string
        InputStringLength = InputString.Length
        EncryptionTemp = Val(EncryptionTempKey)
        InputStringLength = InputString.Length
        EncryptOutputStringMaster = 1

        'As per encode to get the right key it is needed to run a master loop
        'The number of master loops MUST equal the number used when it was encrypted in the first place
        'The encryption template key contains the position reached when encrypting

        'Run the master loop the required number of times to get the key - The original number of master loopes
        While EncryptOutputStringMaster <= 500

            'get a temp section copy string to work with on each loop
            PasswordForEncryption = PassWord

            'Excute the process loop for every password character - Continue until all password characters are used
            While PasswordForEncryption <> ""

                'Get the length of the password 
                PasswordForEncryptionLength = PasswordForEncryption.Length

                'Get the **last** encryptionfirstchar value
                FirstChar = PasswordForEncryption.Substring(PasswordForEncryptionLength - 1, 1)

                'remove the last character of string using the passwordforencription
                PasswordForEncryption = PasswordForEncryption.Remove(PasswordForEncryptionLength - 1, 1)

                'Run the password coder to get the coder value
                PasswordCoder()

                'Set encryptionvarible equal to the passwordcode one
                EncryptionVarible = PasswordCoderReturn

                'Set up the tmp loop start point - Position (2) - making this first can avoid running the template loop 
                EncryptionPosition2 = EncryptionTemp

                'Run the constant httng loop to form position 2 of the template
                For EncryptOutputStringLoop2 = 1 To EncryptionVarible

                    'The emplate value decreases on each loop after the first template value is removed from the finale string - new loop edge
                    EncryptionTemp = EncryptionTemp - 1

                    'Ensure that always returns a positive non zero value
                    If EncryptionTemp = 0 Then
                        EncryptionTemp = InputStringLength
                    End If

                Next
                'Set the firstposistion value of the template
                EncryptionPosition1 = EncryptionTemp

                'Run the master constant hitting loop to get the first position
                For EncryptOutputStringLoop1 = 1 To EncryptionConstant

                    'Reduce the template number by 1 before the diognals are complete and the program retruns back to the first place.
                    EncryptionTemp = EncryptionTemp - 1

                    'Ensure a positive value
                    If EncryptionTemp = 0 Then
                        EncryptionTemp = InputStringLength
                    End If

                Next

                'Swap the two positions back in place - the last swap made when encoding is the first one undone
                DecodeDigitSwap()

            End While

            EncryptOutputStringMaster = EncryptOutputStringMaster + 1
        End While
    End Sub

    ' ---- Decrypt Input Text String Digit Swaps ----
    Private Sub DecodeDigitSwap()
        'Assign the two innput string position values that require swapping the character swap back roung
        'EG - The last value assigned to the template becomes the first to be swaped - the first value of the template is the last swap

        'get the character of the output string for epositions 1 and 2
        EncryptionPositionString1 = InputString.Substring(EncryptionPosition1 - 1, 1)
        EncryptionPositionString2 = InputString.Substring(EncryptionPosition2 - 1, 1)

        'remove epositions 1 and 2 from the inputstring and insert them in the opposite position
        InputString = InputString.Remove(EncryptionPosition1 - 1, 1).Insert(EncryptionPosition1 - 1, EncryptionPositionString2)
        InputString = InputString.Remove(EncryptionPosition2 - 1, 1).Insert(EncryptionPosition2 - 1, EncryptionPositionString1)

    End Sub

    ' ---- Help ----
    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click

        If cmdHelp.Text = "Help" Then
            cmdHelp.Text = "Clear Help"

            txtOutputString.Clear()

            txtOutputString.Text &= "Welcome to the MCrypt Text Encryption Program" &
                                    "     created by Alex Sample" & "  -  " & "www.textcipher.example" & Environment.NewLine
            txtOutputString.Text &= Environment.NewLine
            txtOutputString.Text &= "The purpose of this program is to allow for the encrption and decryption of Text files." & Environment.NewLine
            txtOutputString.Text &= "Text is encrpted against a user defined Password. Only with this Password can the text be decrypted." & Environment.NewLine
            txtOutputString.Text &= Environment.NewLine

            txtOutputString.Text &= "-- Encrypting a file --" & Environment.NewLine
            txtOutputString.Text &= "Begin by typing your message into the white text window." & Environment.NewLine
            txtOutputString.Text &= "You can also copy and paste text from another file or even drag and drop a text file onto the Input window." & Environment.NewLine
            txtOutputString.Text &= "Now enter your password into the password box. The password must be at lease 10 characters long." & Environment.NewLine
            txtOutputString.Text &= "Press the -Process- button to encrypt your text. The encrypted text appears as a string of numbers in the lower window." & Environment.NewLine
            txtOutputString.Text &= "Copy the text from the Output window with the button provided and paste it into a text file or email - for example." & Environment.NewLine
            txtOutputString.Text &= "Alternately press the  -Export To Desktop- button to export the encrypted text to a date stamped text file that will be created on your desktop." & Environment.NewLine
            txtOutputString.Text &= Environment.NewLine

            txtOutputString.Text &= "-- Decrypting a file --" & Environment.NewLine
            txtOutputString.Text &= "Paste the encrypted text string into the white input window or drag and drop the encrypted text file created earlier." & Environment.NewLine
            txtOutputString.Text &= "Press the -Process- button to decrypt your text. The decrypted text appears as a string of numbers in the lower window" & Environment.NewLine
            txtOutputString.Text &= "If the incorrect password is used, the file will be decrypted as random text." & Environment.NewLine
            txtOutputString.Text &= "This decrypted text can then be copied or saved to the desktop as before." & Environment.NewLine
            txtOutputString.Text &= Environment.NewLine

            txtOutputString.Text &= "The encrypted file is ideal for storing sensitive information on your PC - such as banking details or passwords." & Environment.NewLine
            txtOutputString.Text &= "It can also be used to transfer sensitive information to friends via flash drive or email." & Environment.NewLine
            txtOutputString.Text &= "Remember to provide the recipent with your password via a seperate means and not together with the encrypted file." & Environment.NewLine
            txtOutputString.Text &= "The recipent will require the MCrypt program in order to decrypt your message." & Environment.NewLine
            txtOutputString.Text &= Environment.NewLine


            txtOutputString.Text &= "Enjoy." & Environment.NewLine

        Else
            cmdHelp.Text = "Help"
            txtOutputString.Clear()
        End If

    End Sub

End Class
