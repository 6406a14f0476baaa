' Builds a CSV from map web pages. For each of ten regions whose checkbox is ticked, Button2
' downloads a fixed page, turns its EUC-JP text into Shift_JIS and appends it to a temp file next
' to the chosen output. It then reads that file back, collapses duplicate lines and keeps only
' lines holding the marker-call text. Each kept line is split on commas into two fields plus the
' user's comment. Button1 resets the checkboxes, status labels and comment, Button3 ends the
' program, and the About item opens Form2.
Imports Microsoft.VisualBasic.FileIO
Imports System.Net
Imports System.IO
Imports System.Text

Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The two arrays pair by index, so index n holds the label and checkbox for region n + 1.
        Dim Label() As Label = {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10}
        Dim CB() As CheckBox = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10}

        Dim Reader As System.IO.StreamReader
        Dim i As Integer
        ' The upper bound of -1 gives an empty array, which grows one slot per line read back.
        Dim CSVDATA(-1) As String
        ' Lines are kept only if they contain this text.
        Dim Word As String = "myGmapAddMarker(mygmap_map"
        Dim Str1, Str2, Str3 As String
        Str1 = ""
        Str2 = ""
        Str3 = ""
        Dim Comment As String = ""

        Dim bWriter As StreamWriter

        SaveFileDialog1.Filter = _
        "csv (*.csv)|*.csv|All files (*.*)|*.*"

        SaveFileDialog1.FileName = ""

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Creates or empties the chosen output file before any download starts.
            bWriter = New StreamWriter(SaveFileDialog1.FileName, False, _
                System.Text.Encoding.GetEncoding("Shift_Jis"))
            bWriter.Close()

            ' The buttons stay disabled until either the error path or the success path enables
            ' them again.
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False

            Dim Region As Integer = 1
            Dim bWriter2 As StreamWriter
            ' The temp path is the chosen name with "tmp" appended, so "poi.csv" becomes
            ' "poi.csvtmp".
            bWriter2 = New StreamWriter(SaveFileDialog1.FileName & "tmp", False, _
                System.Text.Encoding.GetEncoding("Shift_Jis"))
            ' The bound of 10 gives eleven slots, and slot 0 is left unused.
            Dim RegionUrl(10) As String

            RegionUrl(1) = "http://poi-maps.example/modules/mygmap/?lat=142.5&lng=43.5&z=10"
            RegionUrl(2) = "http://poi-maps.example/modules/mygmap/?lat=140.7&lng=39.5&z=10"
            RegionUrl(3) = "http://poi-maps.example/modules/mygmap/?lat=139.5&lng=35.6&z=9"
            RegionUrl(4) = "http://poi-maps.example/modules/mygmap/?lat=136.9&lng=36.5&z=9"
            RegionUrl(5) = "http://poi-maps.example/modules/mygmap/?lat=137.3&lng=35.4&z=9"
            RegionUrl(6) = "http://poi-maps.example/modules/mygmap/?lat=135.4&lng=34.5&z=9"
            RegionUrl(7) = "http://poi-maps.example/modules/mygmap/?lat=132.6&lng=34.9&z=9"
            RegionUrl(8) = "http://poi-maps.example/modules/mygmap/?lat=133.4&lng=33.6&z=9"
            RegionUrl(9) = "http://poi-maps.example/modules/mygmap/?lat=129.9&lng=32.2&z=10"
            RegionUrl(10) = "http://poi-maps.example/modules/mygmap/?lat=128.6&lng=27.3&z=10"

            Dim eucjp As Encoding = Encoding.GetEncoding("EUC-JP")
            Dim sjis As Encoding = Encoding.GetEncoding(932)

            ' A failed download or read closes and deletes the temp file, shows the error and
            ' enables the buttons again.
            Try
                While Region <= 10
                    ' Region runs from 1 to 10. It indexes RegionUrl directly and the zero-based
                    ' control arrays at Region - 1.
                    If CB(Region - 1).Checked = True Then
                        Label(Region - 1).Text = "取得中"
                        ' The download blocks the UI thread, so the status label is repainted
                        ' before it starts.
                        Application.DoEvents()
                        Using wc As New System.Net.WebClient()
                            Using stream2 As System.IO.Stream = wc.OpenRead(RegionUrl(Region))

                                Using sr2 As New System.IO.StreamReader(stream2, eucjp)
                                    Dim page As String = sr2.ReadToEnd()
                                    ' The page is already a .NET string here. Round-tripping it
                                    ' through Shift_JIS bytes leaves only characters that encoding
                                    ' can hold.
                                    bWriter2.WriteLine(sjis.GetString(Encoding.Convert(eucjp, sjis, eucjp.GetBytes(page))))
                                End Using
                            End Using
                        End Using
                        Label(Region - 1).Text = "取得済み"
                    End If

                    Region = Region + 1
                End While
            Catch ex As Exception
                bWriter2.Close()
                System.IO.File.Delete(SaveFileDialog1.FileName & "tmp")
                MessageBox.Show(ex.Message)
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Exit Sub
            End Try
            ' The temp file is closed before it is read back.
            bWriter2.Close()

            ' The temp file is read back in the Shift_JIS it was written in.
            Reader = New System.IO.StreamReader(SaveFileDialog1.FileName & "tmp", System.Text.Encoding.GetEncoding("Shift_Jis"))
            Dim bWriter3 As StreamWriter = New StreamWriter(SaveFileDialog1.FileName, False, _
                    System.Text.Encoding.GetEncoding("Shift_Jis"))
            i = 0

            ' Reads until Peek reports end of file, growing the array by one for each line.
            While Reader.Peek() > -1
                ReDim Preserve CSVDATA(i)

                CSVDATA(i) = Reader.ReadLine

                i = i + 1
            End While
            Reader.Close()

            ' If the temp file had no lines, the length is 0 and the loops below do not run.
            i = CSVDATA.Length

            Dim j As Integer
            Dim k As Integer
            Dim cnt As Integer
            Dim c As String

            ' Every match of c, including the line itself, is blanked. For lines A, B, A, pass 0
            ' handles A once and blanks both copies, so pass 2 sees "" and writes nothing.
            For j = 0 To i - 1

                c = CSVDATA(j)
                cnt = 0
                For k = 0 To i - 1

                    If String.Compare(c, CSVDATA(k)) = 0 Then
                        cnt += 1
                        CSVDATA(k) = ""
                    End If

                Next
                ' VB's And evaluates all three operands. HasString also runs on empty lines, which
                ' is harmless because searching "" for Word returns false.
                If cnt > 0 And c <> String.Empty And HasString(c, Word) Then
                    Dim Fields() As String

                    ' Split does not honour quotes, so a comma inside a quoted value shifts the
                    ' later fields.
                    Fields = Split(c, ",")
                    ' Field 1 is written first and field 2 second. For a line "p,a,b,c" the output
                    ' is "a,b,<comment>". The line needs at least four comma-separated fields, or
                    ' Fields(3) is out of range.
                    Str1 = Fields(2)
                    Str2 = Fields(1)
                    Str3 = Fields(3)
                    Comment = TextBox1.Text
                    ' With no comment entered, the third column is written as two double-quote
                    ' characters, an empty quoted CSV field.
                    If TextBox1.Text = "" Then
                        Comment = """"""
                    End If

                    bWriter3.WriteLine(Str2 & "," & Str1 & "," & Comment)

                End If

                k = 0

            Next

            bWriter3.Close()

            ' The temp file is deleted only after the output is fully written.
            System.IO.File.Delete(SaveFileDialog1.FileName & "tmp")
            MessageBox.Show("POIを作成しました。")
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the normal form-closing sequence.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        End
    End Sub


    ''' <summary>
    ''' Uses String.IndexOf(String), which compares using the current culture. A Nothing target
    ''' throws.
    ''' </summary>
    Public Shared Function HasString(ByVal target As String, ByVal word As String) As Boolean
        '検索する単語が""のない場合は検索を行わない（目的による）
        If word = "" Then Return False
        '検索
        If target.IndexOf(word) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Restores every checkbox, status label and the comment box to their starting state.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Label() As Label = {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10}
        Dim L As Integer
        Dim CB() As CheckBox = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10}

        For L = 0 To 9

            CB(L).Checked = False
            Label(L).Text = "未取得"

        Next L

        TextBox1.Text = ""
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows Form2's default instance modally, with this form as its owner.
        Form2.ShowDialog(Me)
    End Sub
End Class
