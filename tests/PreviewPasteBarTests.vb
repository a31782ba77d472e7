<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds and shows a real form, and the assembly attribute makes the tests run one at a
''' time.
''' </summary>
Public Class PreviewPasteBarTests
    ''' <summary>
    ''' A fixed timestamp lets the expected label text be computed: the long date, " - ", then the
    ''' short time.
    ''' </summary>
    Private ReadOnly copied As New Date(2026, 3, 4, 15, 6, 0)

    ''' <summary>Shows the preview of the entry as the program does, and returns it.</summary>
    Private Function Preview(ByVal entry As DATA) As PreviewPasteBar
        ' Show raises Load, so the background colour and control visibility are already set when
        ' the assertions run.
        Dim form As New PreviewPasteBar
        form.Data = entry
        form.Show()
        Return form
    End Function

    Private Function Entry(ByVal type As DATA.DataType, ByVal data As Object) As DATA
        Dim result As New DATA
        result.DateTime = copied
        result.Type = type
        result.Data = data
        Return result
    End Function

    ''' <summary>
    ''' The search includes nested controls and takes the first match; a name with no match throws
    ''' when the empty array is indexed.
    ''' </summary>
    Private Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub TextEntryShowsDateAndTextOnWhiteWithoutGlass()
        Using form As PreviewPasteBar = Preview(Entry(DATA.DataType.Text, "some words"))
            Assert.Equal(copied.ToLongDateString & " - " & copied.ToShortTimeString, Find(form, "Label1").Text)
            Assert.Equal("some words", Find(form, "RichTextBox1").Text)
            Assert.False(Find(form, "PictureBox1").Visible)
            ' No glass off Windows Vista/7/8: Load takes the white branch.
            Assert.Equal(Color.White, form.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub ImageEntryShowsTheImage()
        ' Assert.Same checks that the picture box holds the very Bitmap that was passed in, not a
        ' copy.
        Using picture As New Bitmap(8, 8), form As PreviewPasteBar = Preview(Entry(DATA.DataType.Image, picture))
            Assert.Same(picture, CType(Find(form, "PictureBox1"), PictureBox).Image)
            Assert.False(Find(form, "RichTextBox1").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub FileEntryListsFileNamesWithoutFolders()
        ' The paths need not exist. The expected text is each file name followed by a newline, the
        ' last one included.
        Dim paths As New Specialized.StringCollection
        paths.Add(IO.Path.Combine(IO.Path.GetTempPath(), "one", "a.txt"))
        paths.Add(IO.Path.Combine(IO.Path.GetTempPath(), "two", "b.png"))
        Using form As PreviewPasteBar = Preview(Entry(DATA.DataType.File, paths))
            Assert.Equal("a.txt" & Environment.NewLine & "b.png" & Environment.NewLine, Find(form, "RichTextBox1").Text)
            Assert.False(Find(form, "PictureBox1").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub NoEntryKeepsDesignTextAndBothControls()
        ' With Nothing as the entry, nothing is replaced: the label keeps its designer text and
        ' both controls stay visible.
        Using form As PreviewPasteBar = Preview(Nothing)
            Assert.Equal("ClipboardZanager 2", Find(form, "Label1").Text)
            Assert.True(Find(form, "RichTextBox1").Visible)
            Assert.True(Find(form, "PictureBox1").Visible)
        End Using
    End Sub
End Class
