' Lets the user pick a Word print template from the "template\" subfolder of the image data path
' and stores the full path in BELLATIA_WordPrint.Vorlagenfile. On load, the folder is created and
' filled from the application's own template folder if it is missing. Its file names are then
' listed in sorted order, with the first one preselected. The next button writes the folder plus
' the selected name, or an empty string when nothing is selected, and closes the form.
Imports System.IO
Public Class frmWordFileAuswahl

    Private Sub frmWordFileAuswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Sprache_lesen("WordPrint_ btn_next") : btn_next.Text = _BELLATIA_Sprache.Text
        CheckTemplateFolder()
        ' Cleared first, so closing the form any other way leaves no template chosen.
        BELLATIA_WordPrint.Vorlagenfile = ""
        lbl_Folder.Text = _BELLATIA_Main_Config.Datenpfad_bilder & "template\"
        lbfile.Sorted = True
        lbfile.Items.Clear()
        ' The path ends in a backslash, so .Directory resolves to the template folder itself.
        Dim DTI_file As FileInfo = New FileInfo(_BELLATIA_Main_Config.Datenpfad_bilder & "template\")
        Dim fi As FileInfo
        For Each fi In DTI_file.Directory.GetFiles()
            lbfile.Items.Add(fi.Name)
        Next fi
        If lbfile.Items.Count > 0 Then
            lbfile.SelectedIndex = 0
            lbfile.Text = lbfile.Items(0)
        End If

    End Sub

    Sub CheckTemplateFolder()

        Dim DTI_file As FileInfo = New FileInfo(_BELLATIA_Main_Config.Datenpfad_bilder & "template" & "\")

        ' Seeding runs only when the folder is newly created; an existing but empty folder is not
        ' refilled.
        If Not (DTI_file.Directory.Exists) Then
            DTI_file.Directory.Create()
            Dim DTI_file_Copy As FileInfo = New FileInfo(System.Windows.Forms.Application.StartupPath & "\template\")
            Dim fi As FileInfo
            If DTI_file_Copy.Directory.Exists Then
                For Each fi In DTI_file_Copy.Directory.GetFiles()
                    fi.CopyTo(_BELLATIA_Main_Config.Datenpfad_bilder & "template\" & fi.Name)
                Next fi
            End If
        End If

    End Sub

    Private Sub LB_File_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        On Error Resume Next
        If lbfile.SelectedItems.Count > 0 Then
            ' lbl_Folder.Text already ends with a backslash, so appending the file name gives a
            ' complete path.
            BELLATIA_WordPrint.Vorlagenfile = lbl_Folder.Text + lbfile.Text
        Else
            BELLATIA_WordPrint.Vorlagenfile = ""
        End If
        Me.Close()
    End Sub
End Class
