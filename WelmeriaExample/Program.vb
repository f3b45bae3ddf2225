''' <summary>
''' Calls each public job of PelneMex.Welmeria from a verb and its arguments and prints what the
''' call returns. Lists are given as one argument with items separated by "|".
''' </summary>
Module Program

    ''' <summary>
    ''' Windows Forms windows and common dialogs that the called jobs may open need a
    ''' single-threaded apartment on the main thread.
    ''' </summary>
    <STAThread()>
    Function Main(ByVal Args As String()) As Integer
        ' With no verb, the usage text is printed and the exit code is 1. Any run that gets past
        ' this returns 0, even for an unknown verb, because the verb's result is only printed.
        If Args.Length = 0 Then
            Console.WriteLine("Verbs: error code hide suppress message | copy location destination overwrite | copyfile location name destination overwrite | copyfolder location name destination overwrite" & vbNewLine &
                              "  archive items name destination type split level | extract archive path [blind] | sfx items name destination level | updatearchive items name location level" & vbNewLine &
                              "  keygen id | keycheck key id | crypt key scrambler | decrypt key scrambler" & vbNewLine &
                              "  size bytes abbreviate | list folder | estimate items suppress | foldersize folder | newdrives old new | datestring justdate daybeforemonth | explorer location | ie url" & vbNewLine &
                              "  checkupdates suppress registrykey | getupdateconfig urlroot version suppress application website | showprogress application current new fileurl destination uninstaller process ispatch suppress version website" & vbNewLine &
                              "  install installer uninstaller process ispatch suppress application")
            Return 1
        End If
        ' The verb is lowered with the invariant culture, so "COPY" and "copy" pick the same job.
        ' The whole array goes to Run, so A(1) is the first argument after the verb. A missing
        ' argument throws IndexOutOfRangeException, which nothing here catches.
        Dim Result As Object = Run(Args(0).ToLowerInvariant(), Args)
        ' A list result prints one item per line. Any other result prints through ToString, and
        ' Nothing prints as "(Nothing)".
        If TypeOf Result Is ArrayList Then
            For Each Item As Object In CType(Result, ArrayList)
                Console.WriteLine(Item)
            Next
        Else
            Console.WriteLine(If(Result Is Nothing, "(Nothing)", Result.ToString()))
        End If
        ' Windows the call opened, such as the download progress, stay open until they close.
        Do While Application.OpenForms.Count > 0
            ' DoEvents runs pending window messages so the open forms can react and close. The
            ' short sleep keeps the wait from spinning the processor.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return 0
    End Function

    Private Function Items(ByVal Text As String) As ArrayList
        ' Empty items are kept. "a||b" gives three items with an empty middle one, and an empty
        ' argument gives a list holding one empty string.
        Return New ArrayList(Text.Split("|"c))
    End Function

    Private Function Run(ByVal Verb As String, ByVal A As String()) As Object
        Select Case Verb
            Case "error"
                ' Enum.Parse takes the code by member name or by number, matching case. The fifth
                ' argument becomes the message of a new Exception passed in as the cause.
                Return XceptionHandler.Show(CType([Enum].Parse(GetType(XceptionHandler.XceptionCodes), A(1)), XceptionHandler.XceptionCodes),
                                            My.Application.Info.ProductName, CBool(A(2)), CBool(A(3)), New Exception(A(4)))
            Case "copy"
                Return CopyEngine.Func_CopyEngineInterface(A(1), A(2), CBool(A(3)))
            Case "copyfile"
                Return CopyEngine.Func_CopyFile(A(1), A(2), A(3), CBool(A(4)))
            Case "copyfolder"
                Return CopyEngine.Func_CopyFolder(A(1), A(2), A(3), CBool(A(4)))
            Case "archive"
                Return SevenZipInterface.Func_CreateArchive(Items(A(1)), A(2), A(3), A(4), A(5), CInt(A(6)))
            Case "extract"
                ' The third argument is optional. AndAlso skips CBool when it is absent, so
                ' "extract file path" passes False.
                Return SevenZipInterface.Func_ExtractArchive(A(1), A(2), A.Length > 3 AndAlso CBool(A(3)))
            Case "sfx"
                Return SevenZipInterface.Func_CreateSFXArchive(Items(A(1)), A(2), A(3), CInt(A(4)))
            Case "updatearchive"
                Return SevenZipInterface.Func_UpdateArchive(Items(A(1)), A(2), A(3), CInt(A(4)))
            Case "keygen"
                ' Key_Generate gives Nothing for most of its random draws, so it is called until it
                ' gives a key.
                Dim Key As String = Nothing
                Do While Key Is Nothing
                    Key = KeyManagement.Key_Generate(A(1))
                Loop
                Return Key
            Case "keycheck"
                Return KeyManagement.Key_Validate(A(1), A(2))
            Case "crypt"
                Return KeyManagement.Key_Crypt(A(1), A(2))
            Case "decrypt"
                Return KeyManagement.Key_Decrypt(A(1), A(2))
            Case "size"
                ' CLng takes the byte count as a 64-bit number, so sizes past 2 GB parse. CBool
                ' accepts "True", "False" or a number, with 0 meaning False.
                Return Utilities.Func_ParseSizeFromBytes(CLng(A(1)), CBool(A(2)))
            Case "list"
                Return Utilities.Func_GetFileDirList(A(1))
            Case "estimate"
                Return Utilities.Func_EstimateUncompressedBackupSize(Items(A(1)), CBool(A(2)))
            Case "foldersize"
                Return Utilities.Func_GetFolderSize(A(1))
            Case "newdrives"
                Return Utilities.Func_Drive_DetermineNewDrives(Items(A(1)), Items(A(2)))
            Case "datestring"
                Return Utilities.Func_FileSafeDateString(CBool(A(1)), CBool(A(2)))
            Case "explorer"
                Return Utilities.Func_OpenInExplorer(A(1))
            Case "ie"
                Return Utilities.Func_OpenInIE(A(1))
            Case "checkupdates"
                Return UpdateCore.Func_CheckForUpdates(CBool(A(1)), A(2))
            Case "getupdateconfig"
                Return UpdateCore.Func_GetUpdateConfig(A(1), CInt(A(2)), CBool(A(3)), A(4), A(5))
            Case "showprogress"
                ' The arguments are taken by position: A(8) and A(9) as Booleans, A(10) as the
                ' integer version, and the rest as text.
                Return UpdateDownloadProgress.ShowProgress(A(1), A(2), A(3), A(4), A(5), A(6), A(7), CBool(A(8)), CBool(A(9)), CInt(A(10)), A(11))
            Case "install"
                Return UpdateCore.Func_InstallNewVersion(A(1), A(2), A(3), CBool(A(4)), CBool(A(5)), A(6))
            Case Else
                ' An unknown verb is not an error. The text is printed and Main still returns 0.
                Return "Unknown verb: " & Verb
        End Select
    End Function

End Module
