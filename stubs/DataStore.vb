''' <summary>
''' Stand-in for the mail server's administration assembly: keeps its records in tab-separated
''' text files, one file per class and one record a line, in the folder that MAILADMIN_DATA names
''' or else in the data folder beside this assembly.
''' </summary>
Friend Module DataStore

    Private Function TablePath(ByVal Table As String) As String
        Dim strFolder As String = Environment.GetEnvironmentVariable("MAILADMIN_DATA")

        If Len(strFolder) = 0 Then
            strFolder = Path.Combine(Path.GetDirectoryName(GetType(DataStore).Assembly.Location), "data")
        End If
        Return Path.Combine(strFolder, Table & ".txt")
    End Function

    ''' <summary>
    ''' Returns the values of the first record after the one at Index whose values match Criteria,
    ''' and moves Index to it; Nothing when none is left. An empty text, Nothing or -1 matches any value.
    ''' </summary>
    Public Function FindRecord(ByVal Table As String, ByVal Criteria() As Object, ByRef Index As Integer) As String()
        Dim strLines() As String = File.ReadAllLines(TablePath(Table))
        Dim intLine, intValue As Integer

        For intLine = Index + 1 To strLines.Length - 1
            Dim strValues() As String = Split(strLines(intLine), vbTab)

            If strValues.Length = Criteria.Length Then
                For intValue = 0 To Criteria.Length - 1
                    Dim strCriterion As String = CStr(Criteria(intValue))

                    If Len(strCriterion) > 0 And strCriterion <> "-1" And strCriterion <> strValues(intValue) Then Exit For
                Next
                If intValue = Criteria.Length Then
                    Index = intLine
                    Return strValues
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces, in place, the first record that the first KeyCount of Values find; returns 1,
    ''' or 0 when there is no such record.
    ''' </summary>
    Public Function SaveRecord(ByVal Table As String, ByVal Values() As Object, ByVal KeyCount As Integer) As Integer
        Dim objCriteria(Values.Length - 1) As Object
        Dim intIndex As Integer = -1

        Array.Copy(Values, objCriteria, KeyCount)
        If FindRecord(Table, objCriteria, intIndex) Is Nothing Then Return 0

        Dim strLines() As String = File.ReadAllLines(TablePath(Table))

        strLines(intIndex) = Join(Array.ConvertAll(Values, Function(objValue) CStr(objValue)), vbTab)
        File.WriteAllLines(TablePath(Table), strLines)
        Return 1
    End Function

End Module
