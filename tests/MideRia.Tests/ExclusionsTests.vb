' Exclusions and auto-select file types of a backup set.
Public Class ExclusionsTests
    ''' <summary>
    ''' Exclusions of every kind share the BackupSet table, one row per entry under FilePath
    ''' 'WILDCARDS', and are sorted by FileName. That is why expected lists run in byte order: '%'
    ''' (virtual folders) before '*', then '?' (folders), then '~'.
    ''' </summary>
    Private Shared Function Wildcards(ByVal setId As Integer) As List(Of String)
        Return Install.Catalog("SELECT FileName FROM BackupSet WHERE FilePath = 'WILDCARDS' AND SetNameID = " & setId & " ORDER BY FileName")
    End Function

    <Fact>
    Public Sub WildcardFilesFoldersAndVirtualFoldersSaveAsRowsAndDefaults()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.txtWildcardFilename)
            ' Set 1 of a fresh layout starts with these file and folder exclusions, so the later
            ' row lists can be read as changes from them.
            Assert.Equal({"~*;*.bak", "?Temp?"}, {f.txtWildcardFilename.Text, f.txtWildcardFolders.Text})

            ' Files: *.bak goes, *.tmp comes; made default, replacing the ini's "~*".
            Ui.Click(f, "btnWildFileEdit")
            Ui.Run(Sub() f.txtWildcardFilename.Text = "~*;*.tmp")
            ' Answers are taken in order by the prompts the update raises: the first Yes goes to
            ' Make Default?, the second to Replace?.
            Ui.Answers = New Queue(Of String)({"Yes", "Yes"})
            Ui.Click(f, "btnWildFileUpdate")
            ' Each entry is a message box's caption and text joined by '|'. With both answers Yes
            ' the update ends with the success box, so there are three entries.
            Assert.Equal({"Make Default?|Do want to add these exclusions as defaults, so they get added" & vbNewLine & "to New Backup sets created on the Client?", "Replace?|Wildcard File Exclusions already exist. Do you wish to replace them?", "Update|Updated successfully."}, Ui.Messages)

            ' Folders: not made default.
            Ui.Click(f, "btnWildFolderEdit")
            Ui.Run(Sub() f.txtWildcardFolders.Text = "?Temp?;?Cache?")
            Ui.Answers = New Queue(Of String)({"No"})
            Ui.Click(f, "btnWildFolderUpdate")
            ' Answering No to Make Default? leaves this update with exactly one message box.
            Assert.Equal(1, Ui.Messages.Count)

            ' Virtual folders: Windows ticked, Cookies unticked; made default as one flag per item.
            Ui.Run(Sub()
                       f.VirtualExclusionsList.SetItemChecked(0, True)
                       f.VirtualExclusionsList.SetItemChecked(4, False)
                   End Sub)
            Ui.Answers = New Queue(Of String)({"Yes"})
            Ui.Click(f, "btnVirtualUpdate")
            ' Last() is used because the Make Default? prompt comes before the result box.
            Assert.Equal("Update|Updated successfully.", Ui.Messages.Last())

            ' *.bak and %Cookies% are gone and *.tmp, ?Cache? and %Windows% are new. This shows
            ' that each update rewrites only its own kind of rows in the shared table.
            Assert.Equal({"%Temporary Internet Files%", "%Windows%", "*.tmp", "?Cache?", "?Temp?", "~*"}, Wildcards(1))
            Dim ini = File.ReadAllText(Path.Combine(Install.Dist, "rbackup.ini"))
            Assert.Contains("WildcardFiles=~*;*.tmp", ini)
            ' The folder default was declined, so no WildcardFolders key is written to the ini.
            Assert.DoesNotContain("WildcardFolders", ini)
            ' There is one flag per list item, in list order. Ticking index 0 sets the first
            ' character and unticking index 4 clears the fifth, which gives 1010000 here.
            Assert.Contains("VirtualFolders=1010000", ini)

            ' A default that cannot be written is not reported as updated.
            MideRia.frmUtility.gRBackupINI = Path.Combine(Install.Home, "missing", "rbackup.ini")
            Ui.Run(Sub() f.VirtualExclusionsList.SetItemChecked(4, True))
            Ui.Answers = New Queue(Of String)({"Yes"})
            Ui.Click(f, "btnVirtualUpdate")
            Assert.Equal("Update|The defaults were not changed.", Ui.Messages.Last())
        Finally
            ' The form is disposed through Ui.Run, the same way every other action on it is run.
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyFileListDeletesOnlyTheFileWildcards()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.txtWildcardFilename)
            Ui.Click(f, "btnWildFileEdit")
            Ui.Run(Sub() f.txtWildcardFilename.Text = "")
            Ui.Click(f, "btnWildFileUpdate")
            ' An empty list raises no prompt at all, not even Make Default?.
            Assert.Equal(New String() {}, Ui.Messages)
            ' Only ~* and *.bak, the file rows, are removed. The folder row and the virtual-folder
            ' rows of set 1 remain.
            Assert.Equal({"%Cookies%", "%Temporary Internet Files%", "?Temp?"}, Wildcards(1))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub FileListEntriesAreTrimmedAndOnlyFileWildcardsAdded()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.txtWildcardFilename)
            Ui.Click(f, "btnWildFileEdit")
            ' The entry " *.log" has a leading space, "notes.txt" has no wildcard, and the list
            ' ends with an empty entry after the last ';'.
            Ui.Run(Sub() f.txtWildcardFilename.Text = "~*; *.log;notes.txt;")
            Ui.Answers = New Queue(Of String)({"No"})
            Ui.Click(f, "btnWildFileUpdate")
            ' *.log is stored trimmed. notes.txt and the empty entry add no row.
            Assert.Equal({"%Cookies%", "%Temporary Internet Files%", "*.log", "?Temp?", "~*"}, Wildcards(1))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub AFileEntryTypedTwiceUpdatesAgain()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.txtWildcardFilename)
            ' Both rounds type *.log twice. The second round differs from the first only by
            ' dropping *.bak.
            For Each typed In {"~*;*.bak;*.log;*.log", "~*;*.log;*.log"}
                Ui.Click(f, "btnWildFileEdit")
                Ui.Run(Sub() f.txtWildcardFilename.Text = typed)
                Ui.Answers = New Queue(Of String)({"No"})
                Ui.Click(f, "btnWildFileUpdate")
                ' In each round the only box is the Make Default? prompt, answered No.
                Assert.StartsWith("Make Default?|", Ui.Messages.Single())
            Next
            ' There are two *.log rows and no *.bak. The second round replaced the first round's
            ' rows, so there are not four, and duplicates are kept as typed.
            Assert.Equal({"%Cookies%", "%Temporary Internet Files%", "*.log", "*.log", "?Temp?", "~*"}, Wildcards(1))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub AutoSelectListsFillMoveAddAndSave()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Dim prog = Path.Combine(Install.Home, "program")
        Try
            ' The extension lists are filled by a background thread, so the test waits for it
            ' before reading the list boxes.
            f.thrLoadExtensions.Join()
            Sets.Show(f.lstListAll)
            Assert.Equal(9, f.lstListAll.Items.Count)
            ' Each list item is the extension and the type name, separated by a tab.
            Assert.Equal({".doc" & vbTab & "Word Document", ".dot" & vbTab & "Word Document", ".xls" & vbTab & "Excel Worksheet"}, f.lstInclude.Items.Cast(Of String)())
            Assert.Equal({".tmp" & vbTab & "Temporary File"}, f.lstExclude.Items.Cast(Of String)())

            ' Include .pdf, exclude .pst; .doc is refused, being in the include list already.
            Dim pick = Sub(ext As String) f.lstListAll.SetSelected(f.lstListAll.FindString(ext), True)
            Ui.Run(Sub() pick(".pdf"))
            Ui.Click(f, "btnInclude")
            Ui.Run(Sub()
                       pick(".pst")
                       ' .doc is already in the include list, so excluding it is refused. .pst,
                       ' selected with it, is still excluded, as the saved rows show.
                       pick(".doc")
                   End Sub)
            Ui.Click(f, "btnExclude")
            Assert.Equal({"AutoSelect|The Selection "".doc" & vbTab & "Word Document"" is already a part of the Include/Exclude List."}, Ui.Messages)

            ' Add and Add Exclude append to FileExt.ini and to the lists.
            Ui.Run(Sub()
                       f.txtName.Text = "Log File"
                       ' The extension is typed without its dot. It is still stored as ".log", as
                       ' the FileExt.ini check below shows.
                       f.txtExtension.Text = "log"
                   End Sub)
            Ui.Click(f, "btnAdd")
            Ui.Run(Sub()
                       f.txtName.Text = "Backup File"
                       f.txtExtension.Text = ".bak"
                   End Sub)
            Ui.Click(f, "btnAddExclude")
            Assert.EndsWith(".log" & vbTab & "Log File" & vbCrLf & ".bak" & vbTab & "Backup File" & vbCrLf, File.ReadAllText(Path.Combine(prog, "FileExt.ini")))
            ' The 9 loaded entries plus the two added ones make 11.
            Assert.Equal(11, f.lstListAll.Items.Count)

            Sets.Show(f.btnSaveSet)
            Ui.Click(f, "btnSaveSet")
            Assert.Equal({"Save Set|Preferences Saved."}, Ui.Messages)
            ' Status 1 rows are the excluded types and Status 2 rows the included ones. Extensions
            ' of one type name share a row, separated by a space, as in ".doc .dot".
            Assert.Equal({"1|Backup File|.bak", "1|Outlook Data File|.pst", "1|Temporary File|.tmp", "2|Excel Worksheet|.xls", "2|Log File|.log", "2|PDF Document|.pdf", "2|Word Document|.doc .dot"},
                         Install.Catalog("SELECT Status || '|' || FileName || '|' || FileExt FROM BackupSet WHERE SetNameID = 1 AND FilePath = 'USER_TYPE' ORDER BY 1"))
            ' The include file holds the type name, a tab, then the extensions, one type per line.
            Assert.Equal({"Word Document" & vbTab & ".doc .dot", "Log File" & vbTab & ".log", "PDF Document" & vbTab & ".pdf", "Excel Worksheet" & vbTab & ".xls"}, File.ReadAllLines(Path.Combine(prog, "FileExtInclude.ini")))
            Assert.Equal({"Backup File" & vbTab & ".bak", "Outlook Data File" & vbTab & ".pst", "Temporary File" & vbTab & ".tmp"}, File.ReadAllLines(Path.Combine(prog, "FileExtExclude.ini")))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub
End Class
