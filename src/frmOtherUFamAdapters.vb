''' <summary>
''' Lists the adapter makers named in the UniFamily device lists. Column 7 of each book*.csv
''' row holds the adapter, with the maker's code in brackets in front, as "(ETI)M123".
''' </summary>
Public Class frmOtherUFamAdapters

    Private Sub frmOtherUFamAdapters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Counts rows per maker code across all four lists; the sorted keys make the list box come
        ' out in key order, and a maker named in several files gets one line with the summed
        ' count.
        Dim Makers As New SortedDictionary(Of String, Integer)
        Dim strFiles As String = ""
        lstAdapters.Items.Clear()
        For Each strFilename As String In New String() {"book2900.csv", "book3900.csv", "bookUniSite.csv", "bookAutoSite.csv"}
            ' Names are relative, so they are looked up in the current directory; a missing file
            ' is skipped and left out of strFiles, which feeds lblSource.
            If Not My.Computer.FileSystem.FileExists(strFilename) Then Continue For
            strFiles &= strFilename & " "
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilename)
                MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()
                currentRow = MyReader.ReadFields() 'skip the header line
                Do While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A line the parser cannot split is dropped and reading goes on with the
                        ' next.
                        Continue Do
                    End Try
                    ' The adapter is field index 7, so a row needs at least eight fields.
                    If currentRow.Length < 8 Then Continue Do
                    Dim strAdapter As String = Trim(currentRow(7))
                    Dim intClose As Integer = InStr(strAdapter, ")")
                    ' The ")" must be at position 3 or later so the code has at least one
                    ' character: "(ETI)M123" gives intClose 5 and Mid(…, 2, 3) = "ETI", while
                    ' "()M1" or a value without ")" is skipped.
                    If Strings.Left(strAdapter, 1) <> "(" Or intClose < 3 Then Continue Do
                    Dim strMaker As String = Mid(strAdapter, 2, intClose - 2)
                    If Makers.ContainsKey(strMaker) Then
                        Makers(strMaker) += 1
                    Else
                        Makers.Add(strMaker, 1)
                    End If
                Loop
            End Using
        Next
        For Each kv As KeyValuePair(Of String, Integer) In Makers
            ' PadRight(12) lines up the counts for codes shorter than 12 characters.
            lstAdapters.Items.Add(kv.Key.PadRight(12) & kv.Value & " devices")
        Next
        If strFiles = "" Then
            lblSource.Text = "No UniFamily device list (book*.csv) found."
        Else
            lblSource.Text = "From: " & strFiles
        End If
        ' The placeholder also appears when files were found but no row named a maker.
        If lstAdapters.Items.Count = 0 Then lstAdapters.Items.Add("No adapter makers named.")
    End Sub

End Class
