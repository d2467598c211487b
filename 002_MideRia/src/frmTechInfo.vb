' Shows an editable plain-text help file and lets the user swap four image files, all kept in one
' folder whose path is fetched once on load and reused by every read, save and copy. Load checks
' that folder, fills the text box, then turns Save and Undo off; any edit turns them back on
' through the TextChanged handler, and Save or Undo write or reload the same file. Four picker
' buttons share one open-file dialog to fill path boxes, which the change-image button checks and
' then copies over fixed names in the folder.
Imports System.IO

Public Class frmTechInfo
    ''' <summary>
    ''' Set only in Load, so OpenFile, SaveFile and the image copies depend on Load having run
    ''' first.
    ''' </summary>
    Private rbshelpdeskpath As String

    Private Sub frmTechInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With errors resumed, a failed file load falls through silently, and Save and Undo are
        ' still turned off below.
        On Error Resume Next
        rbshelpdeskpath = frmUtility.AppendBS(frmUtility.setdbpath)

        If Not System.IO.Directory.Exists(rbshelpdeskpath) Then

            MsgBox("Fatal Error: Missing file(s) encountered.")
            Close()

        Else

            OpenFile()
            ' Loading the file fires rtbTechInfo_TextChanged, so Save and Undo are turned off after it;
            ' only the next edit enables them again.
            btnSave.Enabled = False
            btnUndoChanges.Enabled = False
        End If
    End Sub

    Private Sub OpenFile()
        ' Replaces the whole box with the file read as plain text, which raises TextChanged, so
        ' callers must set the buttons afterwards if they want them off.
        rtbTechInfo.LoadFile(rbshelpdeskpath & "\helpdesk.txt", RichTextBoxStreamType.PlainText)
    End Sub

    Private Sub SaveFile()
        ' Overwrites the file with the box's text as plain text, dropping any formatting.
        rtbTechInfo.SaveFile(rbshelpdeskpath & "\helpdesk.txt", RichTextBoxStreamType.PlainText)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Close()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error Resume Next
        SaveFile()
        ' A failed save says so and leaves Save and Undo on, with the edits still in the box.
        If Err.Number <> 0 Then
            MsgBox("Changes could not be saved: " & Err.Description, MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        ' Save is turned off before the message box, so it is already off while the box is shown.
        btnSave.Enabled = False
        MsgBox("Changes saved successfully.", , "Information")
        btnUndoChanges.Enabled = False
        rtbTechInfo.Focus() ' Mono leaves the focus on the disabled Save button
    End Sub

    Private Sub btnUndoChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndoChanges.Click
        On Error Resume Next
        ' Reloading discards unsaved edits, but because loading raises TextChanged, Save and Undo
        ' stay on afterwards.
        OpenFile()
    End Sub

    Private Sub btnLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogo.Click
        On Error Resume Next

        ' OpenFileDlg is shared by all four picker buttons, so each one resets Filter and FileName
        ' before showing it; on Cancel the path box keeps its old text.
        With OpenFileDlg
            .Filter = "Bitmap files (*.bmp)|*.bmp"
            .FileName = "logo.bmp"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtLogo.Text = OpenFileDlg.FileName
            End If
        End With
    End Sub

    Private Sub btnBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackground.Click
        On Error Resume Next

        With OpenFileDlg
            .Filter = "Bitmap files (*.bmp)|*.bmp"
            .FileName = "background.bmp"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtBackground.Text = OpenFileDlg.FileName
            End If
        End With
    End Sub

    Private Sub btnIcon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIcon1.Click
        On Error Resume Next

        With OpenFileDlg
            .Filter = "Icon files (*.ico)|*.ico"
            .FileName = "icon1.ico"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtIcon1.Text = OpenFileDlg.FileName
            End If
        End With
    End Sub

    Private Sub btnIcon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIcon2.Click
        On Error Resume Next

        With OpenFileDlg
            .Filter = "Icon files (*.ico)|*.ico"
            .FileName = "icon2.ico"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtIcon2.Text = OpenFileDlg.FileName
            End If
        End With
    End Sub

    Private Sub btnChangeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeImage.Click
        Dim F As FileInfo

        Try
            ' Checks run in the order logo, background, icon 1, icon 2. A wrong extension ends the
            ' method before any copy, while a missing file only shows a notice and the checks go
            ' on. The extension test is case-insensitive, so C:\img\Logo.BMP passes as .bmp, and
            ' an empty path box counts as missing.
            If System.IO.File.Exists(txtLogo.Text) Then

                F = New FileInfo(txtLogo.Text)

                If LCase(F.Extension) <> ".bmp" Then
                    MessageBox.Show("Invalid File Format for Logo, only Bitmap(.bmp) filetype allowed.")
                    Exit Sub
                End If
            Else
                MessageBox.Show("Logo Image file does not exist.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            If System.IO.File.Exists(txtBackground.Text) Then

                F = New FileInfo(txtBackground.Text)

                If LCase(F.Extension) <> ".bmp" Then
                    MessageBox.Show("Invalid File Format for Background Image, only Bitmap(.bmp) filetype allowed.")
                    Exit Sub
                End If
            Else
                MessageBox.Show("Background Image file does not exist.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            If System.IO.File.Exists(txtIcon1.Text) Then

                F = New FileInfo(txtIcon1.Text)

                If LCase(F.Extension) <> ".ico" Then
                    MessageBox.Show("Invalid File Format for Custom Icon 1, only Icon(.ico) filetype allowed.")
                    Exit Sub
                End If
            Else
                MessageBox.Show("Custom Icon 1 does not exist.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            If System.IO.File.Exists(txtIcon2.Text) Then

                F = New FileInfo(txtIcon2.Text)

                If LCase(F.Extension) <> ".ico" Then
                    MessageBox.Show("Invalid File Format for Custom Icon 2, only Icon(.ico) filetype allowed.")
                    Exit Sub
                End If
            Else
                MessageBox.Show("Custom Icon 2 does not exist", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Copies overwrite in this order; if one throws, the Catch shows the error and the earlier
            ' files stay replaced.
            System.IO.File.Copy(txtLogo.Text, rbshelpdeskpath & "\logo.bmp", True)
            ' For example, with a valid logo and a missing background file, the notice is shown
            ' and the logo is copied; then this copy throws, the Catch reports it, and the old
            ' background stays.
            System.IO.File.Copy(txtBackground.Text, rbshelpdeskpath & "\background.bmp", True)
            System.IO.File.Copy(txtIcon1.Text, rbshelpdeskpath & "\icon1.ico", True)
            System.IO.File.Copy(txtIcon2.Text, rbshelpdeskpath & "\icon2.ico", True)

            ' Reached only when all four copies succeed.
            MessageBox.Show("Images replaced successfully.", "Change Images", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Change Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub rtbTechInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbTechInfo.TextChanged
        ' Any change to the box, including the one raised by loading the file, turns Save and Undo
        ' on.
        btnSave.Enabled = True
        btnUndoChanges.Enabled = True
    End Sub

End Class
