''' <summary>The rules in Module1 that business rules, follow-up jobs and imports rest on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' The last argument picks the comparison: Equals is case-sensitive, LessThan and MoreThan
    ''' compare as numbers ("9" against "10" would fail as text), and the length checks take the
    ''' second value as a count, so "abc" has 3 characters, under 4.
    ''' </summary>
    <Fact>
    Public Sub RuleMatchMethods()
        Assert.True(RuleMatch("x", "y", "Always"))
        Assert.True(RuleMatch("Meter", "Meter", "Equals"))
        Assert.False(RuleMatch("Meter", "meter", "Equals"))
        Assert.True(RuleMatch("Old meter", "met", "Contains"))
        Assert.True(RuleMatch("Meter", "Me", "StartsWith"))
        Assert.True(RuleMatch("Meter", "er", "EndsWith"))
        Assert.True(RuleMatch("a", "b", "NotEquals"))
        Assert.True(RuleMatch("9", "10", "LessThan"))
        Assert.False(RuleMatch("10", "9", "LessThan"))
        Assert.True(RuleMatch("10", "9", "MoreThan"))
        Assert.True(RuleMatch("abc", "4", "ShorterThan"))
        Assert.True(RuleMatch("abcde", "4", "LongerThan"))
        ' An unknown method name gives False even for equal values.
        Assert.False(RuleMatch("x", "x", "NoSuchMethod"))
    End Sub

    <Fact>
    Public Sub GetInfoValFindsTheHeaderID()
        ' Each entry is ID=value ended by "|"; only the first "=" splits, so ID 1 gives "a=b".
        Dim Info As String = "3=red|12=42|1=a=b|"
        Assert.Equal("42", GetInfoVal(Info, 12))
        Assert.Equal("a=b", GetInfoVal(Info, 1))
        ' ID 2 finds nothing although "12=42" holds "2=", so the whole ID must match; a missing ID
        ' gives the empty string.
        Assert.Equal("", GetInfoVal(Info, 2))
    End Sub

    <Fact>
    Public Sub ParseFormulaComparisons()
        Dim T As New DataTable
        T.Columns.Add("A") : T.Columns.Add("B") : T.Columns.Add("C") : T.Columns.Add("D")
        Dim DR As DataRow = T.Rows.Add("Meter", "5", "Broken seal", "2")
        ' Clauses are tried left to right and the first true one's result wins; "=" ignores case
        ' here, since column 0 holds "Meter".
        Assert.Equal("Equal", ParseFormula("0=meter;Equal|1>1;More", DR))
        Assert.Equal("More", ParseFormula("0=pipe;Equal|1>1;More", DR))
        Assert.Equal("Less", ParseFormula("1>9;More|1<9;Less", DR))
        ' "~" is a contains test that also ignores case.
        Assert.Equal("Has", ParseFormula("2~SEAL;Has", DR))
        ' A column without an operator means the column is more than 0.
        Assert.Equal("Positive", ParseFormula("3;Positive", DR))
        ' A last clause without ";" is the fallback; with no fallback and no match the result is
        ' empty.
        Assert.Equal("Otherwise", ParseFormula("1>9;More|Otherwise", DR))
        Assert.Equal("", ParseFormula("1>9;More", DR))
    End Sub

    <Fact>
    Public Sub TransferFieldsLeaveOutTheJobsOwnState()
        ' Every one of these job fields must be refused, while an ordinary field such as Street
        ' passes.
        For Each Name As String In {"JobNo", "JobTypeID", "AssignedTo", "JobStatus", "DoneBy", "CompleteDate", "NextJobNo", "PrevJobNo", "JobInfo"}
            Assert.False(IsTransferField(Name), Name)
        Next
        Assert.True(IsTransferField("Street"))
    End Sub

    <Fact>
    Public Sub BoxAndLabelListsRemoveTheNewest()
        Ui.Run(Sub()
                   Dim Host As New Panel
                   Dim Boxes As New TextBoxArray(Host)
                   Boxes.AddNewBox("1", 0, 0)
                   Dim Newest As TextBox = Boxes.AddNewBox("2", 0, 50)
                   ' Remove takes the newest box off both the list and the host panel, leaving the
                   ' box tagged "1".
                   Boxes.Remove()
                   Assert.Equal(1, Boxes.Count)
                   Assert.Equal("1", Boxes(0).Tag)
                   Assert.False(Host.Controls.Contains(Newest))
                   Assert.Equal(1, Host.Controls.Count)
                   Dim Split As New SplitContainer
                   Dim Labels As New LabelList(Split.Panel1)
                   Labels.AddNewLabel("a", 0, 0, "1")
                   Labels.AddNewLabel("b", 0, 20, "2")
                   Labels.Remove()
                   Assert.Equal("a", Labels(0).Text)
                   Assert.Equal(1, Split.Panel1.Controls.Count)
                   ' The second of these calls runs on an empty list and must not throw.
                   Labels.Remove()
                   Labels.Remove()
                   Assert.Equal(0, Labels.Count)
               End Sub)
    End Sub
End Class
