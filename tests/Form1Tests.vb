Imports ICSharpCode.SharpZipLib.Zip

' Form1 as the program runs it: created, shown, and driven through its buttons.
Public Class Form1Tests

    ''' <summary>
    ''' Creates and shows a Form1, then pumps pending window messages so its Load handler has run
    ''' before a test reads the controls; callers dispose the form.
    ''' </summary>
    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function NewFolder() As String
        ' GetRandomFileName gives a fresh name under the temp path, so each test gets its own
        ' folder and earlier runs cannot interfere.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Writes a package of (name, content) pairs.
    Private Shared Function WriteDzp(ByVal folder As String, ByVal ParamArray entries() As String) As String
        ' The name inside the given folder is fixed, so calling this twice with one folder
        ' overwrites the first package.
        Dim dzp As String = Path.Combine(folder, "package.dzp")
        Using zip As New ZipOutputStream(File.Create(dzp))
            ' Entries alternate between name and content, so i walks the names and i + 1 is the
            ' matching content; an odd count would index past the end.
            For i As Integer = 0 To entries.Length - 1 Step 2
                zip.PutNextEntry(New ZipEntry(entries(i)))
                Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(entries(i + 1))
                zip.Write(data, 0, data.Length)
            Next
        End Using
        Return dzp
    End Function

    <Fact>
    Public Sub Load_FillsTheTextsAndVersion()
        Using form As Form1 = ShowForm()
            Assert.StartsWith("This utility allows you to unpack a downloaded ", form.Label1.Text)
            Assert.Equal("Choose the location of file to uncompress", form.Label2.Text)
            Assert.Equal("Choose the location for files to be expanded to", form.Label3.Text)
            ' The expected text is built from the assembly's own version, so the test holds for
            ' whatever version is built.
            Assert.Equal("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), form.LblVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Decompress_ExtractsEveryEntryIntoTheChosenFolder()
        Dim folder As String = NewFolder()
        ' "sub/b.txt" checks that a folder named in an entry is created under the target.
        Dim dzp As String = WriteDzp(folder, "a.txt", "first", "sub/b.txt", "second")
        Dim target As String = Path.Combine(folder, "out")
        Directory.CreateDirectory(target)
        ' An older, longer file of the same name is replaced whole.
        File.WriteAllText(Path.Combine(target, "a.txt"), "an older and longer file")
        Using form As Form1 = ShowForm()
            form.tbDZPFile.Text = dzp
            form.tbTargetFolder.Text = target
            ' PerformClick runs the click handler synchronously, so the status and the files are
            ' final when it returns.
            form.Button1.PerformClick()
            Assert.Equal("File " & dzp & " decompressed into folder " & target, form.LblStatus.Text)
        End Using
        Assert.Equal("first", File.ReadAllText(Path.Combine(target, "a.txt")))
        Assert.Equal("second", File.ReadAllText(Path.Combine(target, "sub", "b.txt")))
    End Sub

    <Fact>
    Public Sub Decompress_ShowsEveryProblemAtOnce()
        ' Two problem cases are driven here: first no package with a missing target, then a wrong
        ' extension with the same missing target.
        Dim folder As String = NewFolder()
        Dim notDzp As String = Path.Combine(folder, "package.zip")
        ' The file exists but ends in .zip, so only its extension is at fault.
        File.WriteAllText(notDzp, "")
        ' This folder is never created, so the target-folder check fails on both clicks.
        Dim missing As String = Path.Combine(folder, "missing")
        Using form As Form1 = ShowForm()
            ' MsgBox is modal: a timer on the same thread closes the message box and keeps its title.
            Dim title As String = Nothing
            ' A WinForms timer ticks on the UI thread, so it fires inside the modal loop while
            ' PerformClick is still blocked.
            Dim closer As New Timer() With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            ' The form under test is skipped, and the first other
                                            ' open window is taken as the message box.
                                            If box IsNot form Then
                                                title = box.Text
                                                box.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            closer.Start()

            form.tbTargetFolder.Text = missing
            form.Button1.PerformClick()
            ' The status has one prefix, then each problem on its own line ending in vbCrLf, with
            ' the package problem before the target problem.
            Assert.Equal("Error Occured : You haven't selected a valid DZP file to decompress" & vbCrLf &
                         "Target directory selected (" & missing & ") does not exist" & vbCrLf, form.LblStatus.Text)
            ' The timer set title before it closed the box, and closing the box is what let
            ' PerformClick return.
            Assert.Equal("Error decompressing file", title)

            form.tbDZPFile.Text = notDzp
            form.Button1.PerformClick()
            Assert.Equal("Error Occured : The file you have selected to decompress (" & notDzp & ") is not a DZP file" & vbCrLf &
                         "Target directory selected (" & missing & ") does not exist" & vbCrLf, form.LblStatus.Text)
            closer.Stop()
        End Using
    End Sub

    <Fact>
    Public Sub ExtractArchive_WritesNothingOutsideTheFolder()
        Dim folder As String = NewFolder()
        ' "../x.txt" names a file in the parent of the target, which is folder itself, next to a
        ' normal entry.
        Dim dzp As String = WriteDzp(folder, "../x.txt", "outside", "a.txt", "inside")
        Dim target As String = Path.Combine(folder, "out")
        ' The form is never shown; ExtractArchive is called directly, and the target folder is not
        ' created beforehand.
        Using form As New Form1()
            form.ExtractArchive(dzp, target)
        End Using
        ' The escaping entry must be absent, while the normal entry is still extracted.
        Assert.False(File.Exists(Path.Combine(folder, "x.txt")))
        Assert.Equal("inside", File.ReadAllText(Path.Combine(target, "a.txt")))
    End Sub
End Class
