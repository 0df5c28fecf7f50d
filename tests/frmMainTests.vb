' Drives frmMain as a user does: the form shown, its buttons clicked, its dialogs answered.
Public Class frmMainTests
    Implements IDisposable

    Private ReadOnly frm As New frmMain
    ''' <summary>
    ''' Each test instance gets its own fresh random folder under the temp path, and Dispose deletes
    ''' it recursively along with every file written there.
    ''' </summary>
    Private ReadOnly dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Answer's tick handler sets this, so a test can read it once PerformClick has returned.
    ''' </summary>
    Private caption As String
    ''' <summary>
    ''' Only the newest ticker is kept here, and it stays Nothing in tests that never call Answer.
    ''' </summary>
    Private timer As Timer

    Public Sub New()
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If timer IsNot Nothing Then timer.Dispose()
        frm.Close()
        IO.Directory.Delete(dir, True)
    End Sub

    ' The next dialog that opens has its caption noted, is filled in by fill and is closed with its button.
    Private Sub Answer(ByVal button As String, Optional ByVal fill As Action(Of Form) = Nothing)
        ' A Windows Forms timer ticks through the message loop, which a modal dialog keeps
        ' running, so the handler can answer the dialog while PerformClick is still blocked.
        Dim ticker As New Timer With {.Interval = 100}
        timer = ticker
        AddHandler ticker.Tick, Sub()
                                   ' Any open form other than frm counts as the dialog, and a tick
                                   ' that finds none just waits another 100 ms.
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot frm)
                                   If dialog Is Nothing Then Return
                                   ' Stopping first means this handler answers exactly one dialog.
                                   ticker.Stop()
                                   caption = dialog.Text
                                   If fill IsNot Nothing Then fill(dialog)
                                   Find(Of Button)(dialog, button).PerformClick()
                               End Sub
        ticker.Start()
    End Sub

    ''' <summary>
    ''' Searches depth-first, testing each child before its descendants, and returns the first
    ''' control of type T whose Text matches exactly, or Nothing.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal text As String) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso child.Text = text Then Return child
            Dim found = Find(Of T)(child, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Function WriteMids(ByVal name As String, ByVal data() As Byte) As String
        Dim path = IO.Path.Combine(dir, name)
        IO.File.WriteAllBytes(path, data)
        Return path
    End Function

    <Fact>
    Public Sub StartMakesTheFormWithItsResources()
        Assert.Equal(New Drawing.Size(415, 38), frm.pbxTitle.Image.Size)
        Assert.NotNull(frm.Icon)
    End Sub

    <Fact>
    Public Sub AddPutsTheChosenFilesInTheList()
        Dim files = {WriteMids("a.mids", {1}), WriteMids("b.mids", {2})}
        ' The empty-text combo box is taken as the file name box, and it is filled with each full
        ' path quoted and separated by spaces, as in "…\a.mids" "…\b.mids", to choose both files
        ' at once.
        Answer("Open", Sub(dialog) Find(Of ComboBox)(dialog, "").Text = """" & String.Join(""" """, files) & """")
        frm.btnAdd.PerformClick()
        Assert.Equal(files, frm.lstFiles.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub DelRemovesTheSelectedFileOnly()
        frm.lstFiles.Items.AddRange({"a.mids", "b.mids", "c.mids"})
        frm.lstFiles.SelectedIndex = 1
        frm.btnDel.PerformClick()
        Assert.Equal({"a.mids", "c.mids"}, frm.lstFiles.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheList()
        frm.lstFiles.Items.AddRange({"a.mids", "b.mids"})
        frm.btnClear.PerformClick()
        Assert.Empty(frm.lstFiles.Items)
    End Sub

    <Fact>
    Public Sub HelpShowsTheInstructions()
        Answer("OK")
        frm.btnHelp.PerformClick()
        Assert.Equal("Help / About", caption)
    End Sub

    <Fact>
    Public Sub OutputTakesTheChosenFolder()
        ' SelectedPath is set before the dialog opens, so clicking OK returns dir.
        frm.FolderBrowserDialog1.SelectedPath = dir
        Answer("OK")
        frm.btnOutput.PerformClick()
        Assert.Equal(dir, frm.txtOutput.Text)
    End Sub

    <Fact>
    Public Sub GoConvertsEveryFileAndFillsTheProgressBar()
        Dim names = {"a", "b"}
        ' The second input has 1000 zero bytes, so its track length (4+37+1000+4 = 1045) needs
        ' both length bytes, 4 and 21.
        Dim inputs = {New Byte() {&H90, &H3C, &H40}, New Byte(999) {}}
        frm.lstFiles.Items.AddRange({WriteMids("a.mids", inputs(0)), WriteMids("b.mids", inputs(1))})
        ' A separate out folder keeps the .mid results apart from the .mids inputs.
        frm.txtOutput.Text = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "out")).FullName
        frm.btnGo.PerformClick()

        Dim meta = Text.Encoding.ASCII.GetBytes("Converted by 3DMM MIDI Converter v0.2")
        For i = 0 To 1
            ' This counts the meta prefix bytes 0,255,1,len, the 37-byte text, the input, and the
            ' end-of-track bytes, so the length for a is 48.
            Dim length = 3 + 1 + meta.Length + inputs(i).Length + 4
            ' The header is MThd with length 6, format 0, one track and division 0x0200, and only
            ' the low two bytes of the big-endian track length vary.
            Dim expected = Text.Encoding.ASCII.GetBytes("MThd").Concat(New Byte() {0, 0, 0, 6, 0, 0, 0, 1, 2, 0}) _
                .Concat(Text.Encoding.ASCII.GetBytes("MTrk")).Concat(New Byte() {0, 0, CByte(length >> 8), CByte(length And 255)}) _
                .Concat(New Byte() {0, 255, 1, CByte(meta.Length)}).Concat(meta).Concat(inputs(i)).Concat(New Byte() {0, 255, 47, 0})
            Assert.Equal(expected, IO.File.ReadAllBytes(IO.Path.Combine(frm.txtOutput.Text, names(i) & ".mid")))
        Next
        ' Maximum equals the file count, and Value reaching it shows that each file was counted.
        Assert.Equal(2, frm.prgProgress.Maximum)
        Assert.Equal(2, frm.prgProgress.Value)
    End Sub

    <Fact>
    Public Sub GoSaysWhatIsMissingAndWritesNothing()
        ' First case: an output folder is set but the list is empty.
        frm.txtOutput.Text = dir
        Answer("OK")
        frm.btnGo.PerformClick()
        Assert.Equal("Program error", caption)

        ' Clearing the caption stops the first dialog's caption from passing the second check.
        caption = Nothing
        frm.lstFiles.Items.Add(WriteMids("a.mids", {1}))
        frm.txtOutput.Text = ""
        Answer("OK")
        frm.btnGo.PerformClick()
        Assert.Equal("Program error", caption)
        Assert.Empty(IO.Directory.GetFiles(dir, "*.mid"))
        ' Where Go would put it with an empty output box: "" & "\" & "a.mid".
        Assert.False(IO.File.Exists("\a.mid"))
    End Sub
End Class
