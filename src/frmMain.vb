''' <summary>
''' Collects input file paths in a list box, then turns each one into a standard MIDI file in the
''' chosen output folder. btnGo_Click walks the list in order, derives each output path, and calls
''' convertMids for each file, advancing the progress bar after every file. convertMids places the
''' input bytes, unchanged, as the body of a single MTrk chunk. That chunk follows a fixed MThd
''' header and a text meta event, and ends with an end-of-track event.
''' </summary>
Public Class frmMain

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        With OpenFileDialog1

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim i As Integer
                Dim j As Integer

                ' FileNames holds every selected path when the dialog allows several, so the loop
                ' adds each one up to the last index UBound returns.
                j = UBound(.FileNames)

                For i = 0 To j
                    lstFiles.Items.Add(.FileNames(i))
                Next
            End If
        End With

    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        lstFiles.Items.Remove(lstFiles.SelectedItem)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        lstFiles.Items.Clear()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        MessageBox.Show("Instructions: " & vbCrLf & _
                        "1. Extract any MIDS quad using Pencil (SNDS.3CN)" & vbCrLf & _
                        "2. Add files with Add button" & vbCrLf & _
                        "3. Choose the output directory with ... button" & vbCrLf & _
                        "4. Hit the Go button to convert to MIDI" & vbCrLf & _
                        "5. Play!" & vbCrLf & vbCrLf & _
                        "v0.2 - Created by Sam Author, 2007" & vbCrLf & _
                        "http://converter.example/", "Help / About")
    End Sub

    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click
        With FolderBrowserDialog1
            .ShowDialog()
            txtOutput.Text = .SelectedPath
        End With
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Dim i As Integer
        Dim j As Integer

        j = lstFiles.Items.Count

        If j > 0 Then
            If txtOutput.Text <> "" Then
                ' The maximum equals the file count, so Value reaches Maximum exactly when the
                ' last file is converted.
                prgProgress.Maximum = j
                prgProgress.Value = 0

                For i = 0 To (j - 1)
                    Dim MIDSFile As String
                    Dim MIDIFile As String

                    MIDSFile = lstFiles.Items(i)
                    MIDIFile = System.IO.Path.GetFileName(MIDSFile)
                    ' Dropping the final character turns a name such as song.mids into song.mid; a
                    ' name without that extension simply loses its last letter.
                    MIDIFile = MIDIFile.Substring(0, MIDIFile.Length - 1)
                    MIDIFile = txtOutput.Text & "\" & MIDIFile

                    convertMids(MIDSFile, MIDIFile)

                    prgProgress.Value = i + 1
                Next
            Else
                MessageBox.Show("Please choose a directory to output files to.", "Program error")
            End If

        Else
            MessageBox.Show("Please add one or more files to process.", "Program error")
        End If
    End Sub

    ' converts a mids file to a midi
    Private Sub convertMids(ByVal strInputFilename As String, ByVal strOutputFilename As String)
        Dim MIDIHeader As String = "MThd" & vbNullChar & vbNullChar & vbNullChar & Chr(6) & vbNullChar & vbNullChar & vbNullChar & Chr(1) & Chr(2) & vbNullChar
        Dim MTrkHeader As String = "MTrk"
        Dim strConverted As String = "Converted by 3DMM MIDI Converter v0.2"
        ' The one-character prefix is the text length. The text must stay ASCII and under 128
        ' characters so that each character is written as one byte and the computed track length
        ' stays correct.
        Dim MIDIMeta As String = Chr(strConverted.Length) & strConverted
        Dim fileInput As System.IO.FileInfo
        Dim intLength As Integer
        Dim writer As System.IO.BinaryWriter
        Dim stream As System.IO.FileStream

        Dim bytResult() As Byte

        fileInput = My.Computer.FileSystem.GetFileInfo(strInputFilename)
        intLength = fileInput.Length

        ' The track length counts the 3 bytes 00 FF 01, the meta text with its length byte (38),
        ' the raw input and the 4 terminator bytes, so a 1000-byte input gives 3 + 38 + 1000 + 4 =
        ' 1045.
        intLength = 3 + MIDIMeta.Length + intLength + 4
        ' BinaryWriter writes integers little-endian, so swapping here on a little-endian machine
        ' makes the four length bytes come out big-endian, as MIDI requires.
        intLength = System.Net.IPAddress.NetworkToHostOrder(intLength)

        stream = New System.IO.FileStream(strOutputFilename, System.IO.FileMode.Create)
        writer = New System.IO.BinaryWriter(stream)

        Try
            ' write the MIDI header
            writer.Write(MIDIHeader.ToCharArray)
            ' write the MIDI track header
            writer.Write(MTrkHeader.ToCharArray)
            ' write the MIDI track length
            writer.Write(intLength)
            ' write the meta event
            writer.Write(CByte(0))
            writer.Write(CByte(255))
            writer.Write(CByte(1))
            ' write the MIDI text length and content
            writer.Write(MIDIMeta.ToCharArray)

            ' The input bytes are copied verbatim as track events, so their count must match the
            ' length measured before writing.
            bytResult = My.Computer.FileSystem.ReadAllBytes(strInputFilename)
            writer.Write(bytResult)

            ' we need to write in the MIDI track terminator
            writer.Write(CByte(0))
            writer.Write(CByte(255))
            writer.Write(CByte(47))
            writer.Write(CByte(0))
        Finally
            stream.Close()
            writer.Close()
        End Try
    End Sub

End Class
