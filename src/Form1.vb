''' <summary>
''' A window that lists the file paths of the Outlook data stores open in the user's MAPI profile
''' and can export that list to a text file. On load it checks that Outlook can be started through
''' COM, then readdir fills ListBox1. readdir asks GetPSTPath to decode each store's StoreID into a
''' path. The Refresh button reruns readdir, and the export button passes the current ListBox1
''' contents to SaveFile.
''' </summary>
Public Class Form1
    Dim w As System.IO.StreamWriter
    Dim r As System.IO.StreamReader

    Sub readdir()
        ListBox1.Items.Clear()
        'open outlook

        Dim ns, f
        ' Outlook is started through late-bound COM, and each top-level folder of its MAPI
        ' namespace stands for one open store.
        With CreateObject("Outlook.application")
            ns = .GetNamespace("MAPI")
        End With


        For Each f In ns.Folders
            ' GetPSTPath runs twice per store, once to test the result and once to add it; stores
            ' that yield no path are skipped.
            If GetPSTPath(f.StoreID) <> "" Then
                ListBox1.Items.Add(GetPSTPath(f.StoreID))
            End If
        Next

        ToolStripStatusLabel1.Text = ListBox1.Items.Count & " items"

        ' Export is enabled only when there is at least one path to write.
        If ListBox1.Items.Count = 0 Then
            cmdFile.Enabled = False
        Else
            cmdFile.Enabled = True
        End If


    End Sub

    ' Tests to ensure that the specified path contains a valid extension.
    Function FileExtensionValidated(ByVal FileName)
        If (System.IO.Path.GetExtension(FileName) = ".pst") Then
            FileExtensionValidated = True
        Else
            FileExtensionValidated = False
        End If

    End Function

    Function GetPSTPath(ByVal input)
        Dim Retpath As String = "", t As String
        ' StoreID is read as hex pairs, and "00" pairs are dropped, so "433A5C00" decodes to
        ' "C:\".
        For i As Integer = 1 To Len(input) Step 2
            t = Mid(input, i, 2)
            If t <> "00" Then
                Retpath = Retpath & ChrW(CInt("&H" & t))
            End If
        Next

        ' A drive path starts one character before ":\" and a network path starts at "\\"; if
        ' neither appears, no value is assigned, and readdir's <> "" test skips that store.
        If InStr(Retpath, ":\") > 0 Then
            GetPSTPath = Mid(Retpath, InStr(Retpath, ":\") - 1)
        ElseIf InStr(Retpath, "\\") > 0 Then
            GetPSTPath = Mid(Retpath, InStr(Retpath, "\\"))
        End If
    End Function
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objApp
        Try
            ' The Outlook object is created only to prove Outlook is available; if creation fails,
            ' the whole application ends.
            objApp = CreateObject("Outlook.Application")
        Catch
            MsgBox("Microsoft Outlook is not installed on this computer!", MsgBoxStyle.Information, "Outlook Installed")
            End
        End Try
        readdir()

    End Sub
    Private Sub SaveFile()
        ' Displays a SaveFileDialog to the user.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "Text file .txt|*.txt"
        SaveFileDialog1.Title = "Save .PST dump file"

        SaveFileDialog1.ShowDialog()
        ' FileName was cleared before the dialog opened, so an empty name here means the user
        ' cancelled.
        If SaveFileDialog1.FileName <> "" Then
            'write file

            'Define file stream
            Dim fs As System.IO.FileStream = SaveFileDialog1.OpenFile()
            w = New System.IO.StreamWriter(fs)

            w.WriteLine("'==============================================")
            w.WriteLine("'")
            w.WriteLine("' Created with Sollavan PST Lite Version 1.0.0")
            w.WriteLine("'")
            w.WriteLine("' Visit us at www.sollavan.example")
            w.WriteLine("'")
            w.WriteLine("'==============================================")
            w.WriteLine("")
            ' One path goes on each line, between the header and the count footer.
            For f As Integer = 0 To ListBox1.Items.Count - 1
                w.WriteLine(ListBox1.Items(f))
            Next
            w.WriteLine("")
            w.WriteLine("' " & ListBox1.Items.Count & " items")

            ' Closing the writer flushes its buffered text before the stream is closed.
            w.Close()
            fs.Close()
            MsgBox("Successfully exported data to text file.", MsgBoxStyle.Information, "Complete")
        End If


    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        End
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Call SaveFile()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Call readdir()
    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click
        System.Diagnostics.Process.Start("www.sollavan.example")
    End Sub
End Class
