''' <summary>The list and file helpers of modControls and modFiles.</summary>
Public Class HelperTests

    <Fact>
    Public Sub ListHelpersRemoveEveryDuplicateAndSearchNumbersOnly()
        RunUi(Sub()
                  Dim oList As New ListBox
                  ' Names match regardless of case, so a.exe and A.exe count as one name, and
                  ' b.exe appears three times: 1 + 2 = 3 duplicates. The copy kept is the last
                  ' one, which gives A.exe, c.exe, b.exe.
                  oList.Items.AddRange(New Object() {"a.exe", "b.exe", "A.exe", "c.exe", "b.exe", "b.exe"})
                  AnswerNextDialog(DialogResult.OK)
                  modControls.List_RemoveDuplicateFilenames(oList)
                  Assert.Equal({"A.exe", "c.exe", "b.exe"}, oList.Items.Cast(Of String).ToArray())
                  Assert.Contains("you had 3 duplicate filenames", strAnswered)

                  Dim oView As New ListView
                  oView.Columns.Add("Name")
                  oView.Columns.Add("Allowed")
                  oView.Items.Add("a").SubItems.Add("1")
                  oView.Items.Add("b").SubItems.Add("5")
                  ' Column 1 holds the numbers, and only 1 is smaller than 2, so only row 0
                  ' matches.
                  Assert.Equal({0}, modControls.ListView_AdvancedSearch(oView, "2", 1, SearchTypes.SmallerThan))
                  For Each eType As SearchTypes In {SearchTypes.LargerThan, SearchTypes.SmallerThan, SearchTypes.LargerOrEquals, SearchTypes.SmallerOrEquals}
                      ' Text that is not a number matches no row under any of the four
                      ' comparisons.
                      Assert.Empty(modControls.ListView_AdvancedSearch(oView, "many", 1, eType))
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub FileLinesAreFoundWholeAndAReadPastTheEndClosesTheFile()
        RunUi(Sub()
                  Dim strFile As String = Path.Combine(Path.GetTempPath(), "zt_lines.txt")
                  Try
                      File.WriteAllText(strFile, "first line" & vbCrLf & "C:\a, b.exe" & vbCrLf)
                      ' A match needs the whole line, with case ignored; the start of a line
                      ' alone, as C:\a, is not found.
                      Assert.True(modFiles.Filename_findLine(strFile, "c:\A, B.exe"))
                      Assert.False(modFiles.Filename_findLine(strFile, "C:\a"))

                      Assert.ThrowsAny(Of Exception)(Function() modFiles.Filename_getLine(strFile, 3))
                      ' Reading again after the failed read shows the file was not left open.
                      Assert.Equal("C:\a, b.exe", modFiles.Filename_getLine(strFile, 2))
                  Finally
                      File.Delete(strFile)
                  End Try
              End Sub)
    End Sub

End Class
