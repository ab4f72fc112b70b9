' A Windows form that lets the user pick a .DZP archive and a target folder, checks both, and
' unpacks the archive into that folder with SharpZipLib. Button1_Click validates the two text
' boxes and then calls ExtractArchive. ExtractArchive streams each entry to disk, passing every
' entry name through ResolveEntryPath so that only entries landing inside the target folder are
' written. Form1_Load can prefill the archive path from a single command-line argument, and
' LblStatus reports progress and errors throughout.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip


Public Class Form1

    ''' <summary>
    ''' Win32 Sleep blocks the calling thread for the given number of milliseconds.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Sub btnDZPfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDZPfile.Click
        If OpenFile.ShowDialog() = DialogResult.OK Then
            tbDZPFile.Text = OpenFile.FileName
        End If
    End Sub

    Private Sub btnDZPfile_mousehover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDZPfile.MouseHover
        toolTip.SetToolTip(btnDZPfile, "Click here to choose the DZP file to be de-compressed")
    End Sub
    Private Sub btnFolder_mousehover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.MouseHover
        toolTip.SetToolTip(btnFolder, "Click here to choose the folder into which the files wil be expanded")
    End Sub
    Private Sub Button1_mousehover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseHover
        toolTip.SetToolTip(Button1, "Click here to process the decompression of the file selected into the location selected")
    End Sub
    Private Sub Button2_mousehover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseHover
        toolTip.SetToolTip(Button2, "Click here to close this tool")
    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        If OpenFolder.ShowDialog = DialogResult.OK Then
            tbTargetFolder.Text = OpenFolder.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Reads the archive in sequence: GetNextEntry moves to the next entry, and Read then returns
    ''' that entry's decompressed bytes until it returns 0. Directory entries only create folders.
    ''' File entries are written in chunks of up to 4096 bytes, and FileMode.Create overwrites any
    ''' existing file. Exceptions reach the caller after the Finally block closes the streams.
    ''' </summary>
    Public Sub ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String)
        'Create a ZipInputStream instance from a FileStream object.
        Dim s As New ZipInputStream(New FileStream(zipFilename, FileMode.Open, FileAccess.Read))
        Dim fs As FileStream
        Dim zipEntry As ZipEntry = s.GetNextEntry
        Dim data As Byte()

        Try
            ' Creates the extraction root first; this does nothing if the folder already exists.
            System.IO.Directory.CreateDirectory(ExtractDir)

            While Not zipEntry Is Nothing
                Dim entryPath As String = ResolveEntryPath(ExtractDir, zipEntry.Name)
                If entryPath Is Nothing Then
                    'Entry lies outside the extraction folder; it is not written
                ElseIf (zipEntry.IsDirectory()) Then
                    System.IO.Directory.CreateDirectory(entryPath)
                Else
                    ' An entry can name a file in a subfolder that has no directory entry of its
                    ' own, so its parent folder is created here.
                    Dim entryDir As String = System.IO.Path.GetDirectoryName(entryPath)
                    If Not (System.IO.Directory.Exists(entryDir)) Then
                        System.IO.Directory.CreateDirectory(entryDir)
                    End If
                    fs = New FileStream(entryPath, FileMode.Create, FileAccess.Write)
                    data = New Byte(4096) {}
                    'Have to reset password with each new entry
                    s.Password = "<ARCHIVE_PASSWORD>"
                    Dim bytesRead As Integer = s.Read(data, 0, 4096)
                    While bytesRead > 0
                        fs.Write(data, 0, bytesRead)
                        bytesRead = s.Read(data, 0, 4096)
                    End While
                    fs.Close()
                End If
                ' Returns Nothing after the last entry, which ends the loop.
                zipEntry = s.GetNextEntry
            End While
        Finally
            If Not s Is Nothing Then
                s.Close()
            End If
            If Not fs Is Nothing Then
                fs.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the full path of an entry under baseDir, or Nothing when the normalised path leaves
    ''' it. The trailing separator makes the prefix test match whole folder names. With root
    ''' C:\out\, the entry sub\x.txt gives C:\out\sub\x.txt and is accepted. The entry
    ''' ..\outer\x.txt gives C:\outer\x.txt, which does not start with C:\out\, so it yields
    ''' Nothing.
    ''' </summary>
    Private Function ResolveEntryPath(ByVal baseDir As String, ByVal entryName As String) As String
        Dim root As String = System.IO.Path.GetFullPath(baseDir)
        If Not root.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            root = root + System.IO.Path.DirectorySeparatorChar
        End If
        Dim target As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(root, entryName))
        ' The test ignores case. The second condition accepts an entry that resolves to the root
        ' itself, such as "." or "sub\..".
        If target.StartsWith(root, StringComparison.OrdinalIgnoreCase) OrElse _
            String.Equals(target, root.TrimEnd(System.IO.Path.DirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
            Return target
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Collects every failed check into one message so the user sees them all together. The
    ''' extension check runs only when the file exists. Any exception from extraction is caught and
    ''' its full text is shown in the status label.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim strErrors As String = ""

            If System.IO.File.Exists(tbDZPFile.Text) = False Then
                strErrors = "You haven't selected a valid DZP file to decompress" + vbCrLf
            Else
                ' ToUpper lets .dzp or .Dzp pass as well.
                If System.IO.Path.GetExtension(tbDZPFile.Text).ToUpper <> ".DZP" Then strErrors = strErrors + "The file you have selected to decompress (" + tbDZPFile.Text + ") is not a DZP file" + vbCrLf
            End If

            If System.IO.Directory.Exists(tbTargetFolder.Text) = False Then
                strErrors = strErrors + "Target directory selected (" + tbTargetFolder.Text + ") does not exist" + vbCrLf
            End If

            If strErrors = "" Then
                Me.LblStatus.Text = "Decompressing file " + tbDZPFile.Text + " into folder " + tbTargetFolder.Text
                ' Paint the status now, because the sleep and the extraction then block the UI
                ' thread until they finish; DoEvents sends the painting on to the display.
                Me.Refresh()
                Application.DoEvents()
                ' Pauses for two seconds on the UI thread, so the form does not respond during
                ' this time.
                Sleep(2000)
                ExtractArchive(tbDZPFile.Text, tbTargetFolder.Text)
                Me.LblStatus.Text = "File " + tbDZPFile.Text + " decompressed into folder " + tbTargetFolder.Text
            Else
                Me.LblStatus.Text = "Error Occured : " + strErrors
                MsgBox(strErrors, , "Error decompressing file")
            End If
        Catch exc As Exception
            Me.LblStatus.Text = "Error Occured : " + exc.ToString
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sArgs() As String

        sArgs = System.Environment.GetCommandLineArgs
        ' Index 0 holds the program path, so a length of 2 means exactly one argument, which is
        ' taken as the archive path.
        If sArgs.GetLength(0) = 2 Then
            tbDZPFile.Text = sArgs(1)
            LblStatus.Text = "Passed parameters : " & tbDZPFile.Text
        End If
        Label1.Text = "This utility allows you to unpack a downloaded DataSpace Consult On-Line package to a directory for uploading into DataSpace." + vbCrLf + vbCrLf + "Once expanded, tools within DataSpace should be used to upload the documents directly into DataSpace."
        Label2.Text = "Choose the location of file to uncompress"
        Label3.Text = "Choose the location for files to be expanded to"
        ' The version shown comes from the executing assembly's metadata.
        LblVersion.Text = "Version " & _
            System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString

    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, without the form's normal closing sequence.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub
End Class
