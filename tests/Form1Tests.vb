''' <summary>
''' Form1's jobs as the program joins them: Module1 opens the WaDb.mdb that the tests write beside
''' this executable, and the button drives Chrome into the web client stand-in, which this
''' executable's App.config points the WebClientUrl setting at.
''' </summary>
Public Class Form1Tests
    ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Sub WriteWa(ParamArray rows()() As Object)
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "WaDb.mdb"))
            cn.Open()
            Call New SqliteCommand("CREATE TABLE IF NOT EXISTS Wa (T1 INTEGER, waNumber TEXT, msg TEXT, m1 TEXT); DELETE FROM Wa", cn).ExecuteNonQuery()
            For Each row As Object() In rows
                Dim cmd As New SqliteCommand("INSERT INTO Wa (T1, waNumber, msg, m1) VALUES (@T1, @waNumber, @msg, @m1)", cn)
                cmd.Parameters.AddWithValue("@T1", row(0))
                cmd.Parameters.AddWithValue("@waNumber", row(1))
                cmd.Parameters.AddWithValue("@msg", row(2))
                cmd.Parameters.AddWithValue("@m1", row(3))
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    <Fact>
    Sub LoadFillsTheGridInT1Order()
        WriteWa({2, "222", "second", DBNull.Value}, {1, "111", "first", "/tmp/first.txt"})
        Using f As New Form1
            f.Show()
            Dim grid As DataGridView = f.Controls.Find("Grid", True)(0)
            Dim cells As New List(Of Object)
            For Each row As DataGridViewRow In grid.Rows
                If Not row.IsNewRow Then cells.AddRange({row.Cells(0).Value, row.Cells(1).Value, row.Cells(3).Value})
            Next
            Assert.Equal({"111", "first", "/tmp/first.txt", "222", "second", ""}, cells)
        End Using
    End Sub

    <Fact>
    Sub GetDelayIsWholeSecondsFromStartUpToStartPlusEndLessOne()
        Dim seen As New SortedSet(Of Long)
        Using f As New Form1
            For I As Integer = 1 To 300
                seen.Add(f.GetDelay(2, 3))
            Next
        End Using
        Assert.Equal({2000L, 3000L, 4000L}, seen)
    End Sub

    ' Starts the web client stand-in on the port in App.config, adding each line it prints to record.
    Function StartStandIn(ByVal record As List(Of String)) As Process
        Dim standIn As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Folder, "WebClient.exe") & """ 50123") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler standIn.OutputDataReceived, Sub(sender, e)
                                                   If e.Data IsNot Nothing Then SyncLock record : record.Add(e.Data) : End SyncLock
                                               End Sub
        standIn.BeginOutputReadLine()
        Return standIn
    End Function

    Sub Press(ByVal f As Form1)
        CType(f.Controls.Find("cmdSendSMS", True)(0), Button).PerformClick()
    End Sub

    Function Driver(ByVal f As Form1) As OpenQA.Selenium.Remote.RemoteWebDriver
        Return GetType(Form1).GetField("ChromeDrv", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    ' Presses the button with the given option, waits until the stand-in has recorded the given
    ' number of messages, then closes the form and stops the stand-in, and returns the record
    ' followed by "failed: " and the number of each row that the grid marks with an error.
    Function Send(ByVal opt As String, ByVal messages As Integer) As String()
        Dim record As New List(Of String)
        Dim standIn As Process = StartStandIn(record)
        Using f As New Form1
            Try
                f.Show()
                CType(f.Controls.Find(opt, True)(0), RadioButton).Checked = True
                Press(f)
                Dim until As Date = Now.AddSeconds(20)
                Do While record.Count < messages AndAlso Now < until
                    Threading.Thread.Sleep(100)
                Loop
                For Each row As DataGridViewRow In CType(f.Controls.Find("Grid", True)(0), DataGridView).Rows
                    If row.ErrorText <> "" Then SyncLock record : record.Add("failed: " & row.Cells(0).Value) : End SyncLock
                Next
            Finally
                f.Close()
                standIn.Kill()
            End Try
        End Using
        SyncLock record
            Return record.ToArray()
        End SyncLock
    End Function

    <Fact>
    Sub PressingAgainOrClosingQuitsTheEarlierBrowser()
        WriteWa()
        Dim standIn As Process = StartStandIn(New List(Of String))
        Try
            Using f As New Form1
                f.Show()
                Press(f)
                Dim first As OpenQA.Selenium.Remote.RemoteWebDriver = Driver(f)
                Press(f)
                Dim second As OpenQA.Selenium.Remote.RemoteWebDriver = Driver(f)
                f.Close()
                Assert.Null(first.SessionId)
                Assert.Null(second.SessionId)
            End Using
        Finally
            standIn.Kill()
        End Try
    End Sub

    ' No stand-in runs, so the page never loads and the logged-in marker never shows.
    <Fact>
    Sub PressingGivesUpWhenTheClientNeverSignsIn()
        WriteWa({1, "111", "Hello one", ""})
        Using f As New Form1
            f.Show()
            Dim pressing As New Threading.Thread(Sub() Press(f)) With {.IsBackground = True}
            pressing.Start()
            Assert.True(pressing.Join(TimeSpan.FromMinutes(3)))
            f.Close()
        End Using
    End Sub

    <Fact>
    Sub TextSendsEachRowsMessageToItsNumber()
        WriteWa({1, "111", "Hello one", ""}, {2, "222", DBNull.Value, ""}, {3, "333", "Hello three", ""})
        Assert.Equal({"111: Hello one", "333: Hello three", "failed: 222"}, Send("optText", 2))
    End Sub

    <Fact>
    Sub DocumentsSendsEachRowsFileToItsNumber()
        File.WriteAllText(Path.Combine(Folder, "one.txt"), "abc")
        File.WriteAllText(Path.Combine(Folder, "two.txt"), "defgh")
        WriteWa({1, "111", "", Path.Combine(Folder, "one.txt")}, {2, "222", "", Path.Combine(Folder, "none.txt")}, {3, "333", "", Path.Combine(Folder, "two.txt")})
        Assert.Equal({"111: one.txt (3 bytes)", "333: two.txt (5 bytes)", "failed: 222"}, Send("optDocuments", 2))
    End Sub
End Class
