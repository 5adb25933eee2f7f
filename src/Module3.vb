''' <summary>
''' Loads a figure file into one string and handles the file list and the save prompt around it.
''' ReadFigureData runs Closer and ClearScreen, joins all fields of all lines and strips spaces; a
''' non-empty result sets the shared SaveCheck, which SaveData checks before prompting. GetFileNames
''' and SaveData list the .txt files in MyFolder_Val whose names start with Z- or z-, splitting each
''' path with Devide_FileName. The other functions are string helpers for prefixes, ':'-separated
''' name lists and repeated '[' segments.
''' </summary>
Module Module3
    Public SaveCheck As Boolean = True 'データが初期データかどうか

    Function ReadFigureData(ByVal FileName As String) As String
        '/////////////////////////////////////////////////////
        Call Closer() '描画をとめる
        Call ClearScreen() '描画画面を白にする
        '///////////////////////////////////////////////////////////------
        Dim BuffL, NameL As String

        BuffL = ""
        Dim currentRow As String()
        Dim currentField As String

        Using Reader As New FileIO.TextFieldParser(FileName)

            'デリミタ設定
            '//////////////////////////////////////////////////////////
            Reader.TextFieldType = FileIO.FieldType.Delimited
            ' The delimiter is character codes 16 and 19, which a figure file never holds.
            Reader.SetDelimiters(Chr(16) & Chr(19))

            'デリミタ位置で区切り、 currentRow にフィールド値を格納
            While Not Reader.EndOfData
                Try
                    currentRow = Reader.ReadFields()
                    '該当行のフィールドをすべて出力
                    For Each currentField In currentRow
                        ' Fields are joined with no separator, so every line break is dropped
                        ' from the returned text.
                        BuffL = BuffL & currentField
                    Next
                Catch ex As _
                    FileIO.MalformedLineException
                    ' TextFieldParser moves past a malformed line, so the loop goes on and that
                    ' line adds nothing to BuffL.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using

        ' A file holding only spaces and line breaks comes back empty and leaves SaveCheck as it
        ' was.
        NameL = EraseSpace(BuffL)
        If NameL <> "" Then SaveCheck = True '図形が描かれていれば初期データではない

        ReadFigureData = NameL
    End Function


    Public Sub GetFileNames()
        Dim FilesL, FileNameL As String
        FilesL = ""
        Dialog1.ListBox1.Items.Clear() 'ファイル名をリストボックスに移す

        Form.ActiveForm.Text = "下のファイルの中から 問題を選んでください"

        ' GetFiles is evaluated once before the loop, so rewriting MyFolder_Val inside it does not
        ' change which files are listed.
        For Each FilesL In My.Computer.FileSystem.GetFiles((MyFolder_Val))
            If Right(FilesL, 4) = ".txt" Then
                ' MyFolder_Val is passed ByRef, so each call overwrites it with the folder part of
                ' that path, trailing separator included.
                FileNameL = Devide_FileName(FilesL, MyFolder_Val)
                If Left(FileNameL, 2) = "Z-" Or Left(FileNameL, 2) = "z-" Then
                    Dialog1.ListBox1.Items.Add(FileNameL)
                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Finds the last directory separator ("\" on Windows, "/" under Mono). "C:\a\Z-1.txt" gives
    ''' folder "C:\a\" and name "Z-1.txt"; with no separator the folder is empty and the whole
    ''' string is the name.
    ''' </summary>
    Function Devide_FileName(ByVal FileName As String, ByRef FolderName As String) As String
        Dim Co1, Co2 As Integer
        Dim NameL As String

        'フォルダ名とファイル名を分離
        Co1 = 0
        ' Co2 keeps the last separator found, and each search restarts one past it; for
        ' "C:\a\Z-1.txt" the hits are 3, then 5, then 0, leaving Co2 = 5.
        Do
            Co2 = Co1
            Co1 = Co1 + 1
            Co1 = InStr(Co1, FileName, IO.Path.DirectorySeparatorChar)
        Loop While Co1 <> 0
        FolderName = Left(FileName, Co2) 'フォルダ名
        NameL = Right(FileName, Len(FileName) - Co2) 'ファイル名
        Devide_FileName = NameL

    End Function


    Function SaveData() As Boolean
        Dim myAns As MsgBoxResult 'データを保存するか否か

        Dim ListFiles As String
        ListFiles = ""
        SaveData = False

        ' With SaveCheck True no prompt appears and the result is False; Cancel also returns False
        ' with nothing done.
        If SaveCheck = False Then
            myAns = MsgBox(" 現在の図形を保存しますか ?", MsgBoxStyle.YesNoCancel, "データの保存")
            If myAns = MsgBoxResult.Cancel Then
            ElseIf myAns = MsgBoxResult.Yes Then
                ' Show returns at once, so True only means Dialog2 was opened and filled, not that
                ' anything has been saved.
                Dialog2.Show()
                Dialog2.Left = DlogLeft
                Dialog2.Top = DlogTop
                '---------------------------------------------------- 
                Dim FileNameL As String = "" '読み込み先のファイル名
                Dialog2.ListBox1.Items.Clear() 'ファイル名を受ける窓をクリア
                Dialog2.Text = " [保存]　保存するファイル名を設定してください。"

                ' ファイル名をリストボックスに移す
                For Each FileNameL In My.Computer.FileSystem.GetFiles((MyFolder_Val))
                    If Right(FileNameL, 4) = ".txt" Then
                        Dim ListFileL As String
                        ListFileL = Devide_FileName(FileNameL, MyFolder_Val)
                        ListFiles = ListFiles & ":" & ListFileL
                        If Left(ListFileL, 2) = "Z-" Or Left(ListFileL, 2) = "z-" Then
                            Dialog2.ListBox1.Items.Add(ListFileL)
                        End If
                    End If
                Next

                Dialog2.TextBox1.Text = ".txt"
                SaveData = True
            ElseIf myAns = MsgBoxResult.No Then
                ' No closes Form1 with an OK result and returns False.
                Form1.DialogResult = DialogResult.OK
                Form1.Close()
            End If
        End If

    End Function

    Function MakeDataName(ByVal DataFileName As String) As String
        Dim NameL As String

        ' Drops the two-character prefix and keeps the extension; Right needs a non-negative
        ' length, so the name must have at least two characters.
        NameL = Right(DataFileName, Len(DataFileName) - 2) '"Z-230.txt"
        MakeDataName = NameL

    End Function

    Function SameNameIn(ByVal FileNames As String, ByVal FileName As String) As Boolean
        Dim i As Integer

        SameNameIn = False
        ' Compares the ':'-separated entries from the end with FileName & ".txt", cutting off each
        ' non-match: ":a.txt:b.txt" with "a" fails on "b.txt", shrinks to ":a.txt", then matches.
        ' Text before the first ':' is never compared.
        i = InStrRev(FileNames, ":")

        While i <> 0
            If Right(FileNames, Len(FileNames) - i) = FileName & ".txt" Then
                SameNameIn = True
                Exit Function
            Else
                FileNames = Left(FileNames, i - 1)
            End If
            i = InStrRev(FileNames, ":")
        End While
    End Function

    Function CutDuplications(ByVal Data As String) As String

        Dim CodeL, Swap, Moji1, Moji2 As String
        Dim Ka, Ka2, Ka3, KaE As Integer

        CutDuplications = ""

        While Data <> ""
            ' Segments are taken from the last '[' backward: CodeL runs from '[' to the first '(',
            ' and Swap from there to the end. Moji2 moves Swap's first group behind the rest, so
            ' "(1)(2)" becomes "(2)(1)"; Swap needs a second '('.
            Ka = InStrRev(Data, "[")
            ' Text before the first '[' is left out of the result.
            If Ka = 0 Then Exit While
            Ka2 = InStr(Ka, Data, "(")
            CodeL = Mid(Data, Ka, Ka2 - Ka)
            Swap = Right(Data, Len(Data) - Ka2 + 1)
            Ka3 = InStr(2, Swap, "(") - 1
            Moji2 = Right(Swap, Len(Swap) - Ka3) & Left(Swap, Ka3)

            Data = Left(Data, Ka - 1)

            '////////////////////////////////////////////////////

            KaE = Len(Data)
            Ka = InStrRev(Data, "[")

            ' An earlier segment is cut when its '(' part equals Swap or Moji2, whatever its code,
            ' so only the last of a repeated pair in either order survives:
            ' "[A(1)(2)[B(3)(4)[C(2)(1)" becomes "[B(3)(4)[C(2)(1)".
            While Ka <> 0
                Ka2 = InStr(Ka, Data, "(")
                Moji1 = Mid(Data, Ka2, KaE - Ka2 + 1)

                If Swap = Moji1 Then
                    Data = Left(Data, Ka - 1) & Right(Data, Len(Data) - KaE)
                ElseIf Moji2 = Moji1 Then
                    Data = Left(Data, Ka - 1) & Right(Data, Len(Data) - KaE)
                End If


                If Ka = 1 Then Exit While
                KaE = Ka - 1
                Ka = InStrRev(Data, "[", KaE)
            End While
            '/////////////////////////////////////////////////
            CutDuplications = CodeL & Swap & CutDuplications
        End While

    End Function

    Function EraseSpace(ByVal Data As String) As String
        Dim i As Integer
        ' Scanning from the end means a deletion never shifts a position still to be checked; "a b
        ' c" becomes "abc".
        For i = Len(Data) To 1 Step -1
            If Mid(Data, i, 1) = " " Then
                Data = Left(Data, i - 1) & Right(Data, Len(Data) - i)
            End If
        Next i
        EraseSpace = Data
    End Function

End Module
