''' <summary>
''' Shows the preview of one clipboard entry built from the command line:
''' text "some words" | image path/to/picture.png | files /full/path/one /full/path/two ...
''' With no arguments the form shows no entry.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Dim form As New PreviewPasteBar
        If args.Length > 0 Then
            Dim entry As New DATA
            entry.DateTime = Date.Now
            Select Case args(0)
                Case "text"
                    entry.Type = DATA.DataType.Text
                    entry.Data = args(1)
                Case "image"
                    entry.Type = DATA.DataType.Image
                    entry.Data = Image.FromFile(args(1))
                Case "files"
                    Dim paths As New Specialized.StringCollection
                    For i As Integer = 1 To args.Length - 1
                        paths.Add(args(i))
                    Next
                    entry.Type = DATA.DataType.File
                    entry.Data = paths
            End Select
            form.Data = entry
        End If
        Application.Run(form)
    End Sub
End Module
