''' <summary>
''' Fills a grid from the Wa table at load, then drives a Chrome session through the messaging web
''' client, one grid row per contact. GetLogin creates the shared ChromeDrv and blocks until the
''' logged-in marker shows or two minutes pass, so it must run before either sending routine.
''' Column 0 gives the number to search, column 1 the text and hidden column 3 the file path.
''' </summary>
Public Class Form1
    Dim ChromeDrv As OpenQA.Selenium.Chrome.ChromeDriver
    Public IsDemoMode As Boolean
    Public DelayStart As Integer
    Public DelayEnd As Integer
    ''' <summary>
    ''' Returns milliseconds: Rnd is below 1, so the random part spans 0 to EndDelay-1 whole
    ''' seconds; startDelay 2, EndDelay 5 and Rnd 0.5 give (2+2)*1000 = 4000.
    ''' </summary>
    Function GetDelay(ByVal startDelay As Integer, ByVal EndDelay As Integer) As Long
        Randomize()
        GetDelay = (startDelay + Int(Rnd() * EndDelay)) * 1000
    End Function
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Grid
            .ColumnCount = 4
            .Columns.Item(0).HeaderText = "Mobile No."
            .Columns.Item(0).Width = 120
            .Columns.Item(1).HeaderText = "Message"
            .Columns.Item(1).Width = 555
            .Columns.Item(2).HeaderText = "Exits"
            ' Columns 2 and 3 are hidden; GridLoad stores the attachment path in column 3.
            .Columns.Item(2).Width = .Columns.Item(2).MinimumWidth
            .Columns.Item(2).Visible = False
            .Columns.Item(3).HeaderText = ""
            .Columns.Item(3).Width = .Columns.Item(3).MinimumWidth
            .Columns.Item(3).Visible = False
       
        End With
        Call GridLoad()

    End Sub


    Private Sub GridLoad()
        Dim rec As DAO.Recordset, RowIndex As Integer
        ' cnDao is opened by Module1; rows arrive in T1 order, and clearing the grid first keeps a
        ' reload from duplicating them.
        rec = cnDao.OpenRecordset("Select * From Wa Order By T1")
        Grid.Rows.Clear()

        While rec.EOF = False
            With Grid
                RowIndex = .Rows.Add(rec.Fields.Item("waNumber").Value)
                .Rows(RowIndex).Cells(1).Value = rec.Fields.Item("msg").Value
                .Rows(RowIndex).Cells(3).Value = rec.Fields.Item("m1").Value & ""
       
            End With

            rec.MoveNext()
        End While
        rec.Close()
    End Sub
    Private Function GetSendingMsg()
        ' A row that throws is marked with the error and the loop goes on with the next row; the
        ' grid's new-row line ends it.
        For I As Integer = 0 To Grid.RowCount - 1
            If Grid.Rows(I).IsNewRow Then Exit For
            Try
                Grid.Rows(I).ErrorText = ""
                ChromeDrv.FindElement(OpenQA.Selenium.By.XPath("//*[@id='side']/div[1]/div/label/div/div[2]")).SendKeys(Grid.Rows(I).Cells(0).Value)

                ' Enter in the search field opens the matching chat before the compose box is
                ' looked up.
                ChromeDrv.FindElementByClassName("_2_1wd").SendKeys(OpenQA.Selenium.Keys.Enter)

                ChromeDrv.FindElement(OpenQA.Selenium.By.XPath("//*[@id='main']/footer/div[1]/div[2]/div/div[2]")).SendKeys(Grid.Rows(I).Cells(1).Value)

                ChromeDrv.FindElementByClassName("_1E0Oz").Click()
            Catch ex As Exception
                Grid.Rows(I).ErrorText = ex.Message
            End Try
        Next
    End Function
    Private Function GetSendingMsgWithAttachment()
        For I As Integer = 0 To Grid.RowCount - 1
            If Grid.Rows(I).IsNewRow Then Exit For
            Try
                Grid.Rows(I).ErrorText = ""
                ChromeDrv.FindElement(OpenQA.Selenium.By.XPath("//*[@id='side']/div[1]/div/label/div/div[2]")).SendKeys(Grid.Rows(I).Cells(0).Value)

                ChromeDrv.FindElementByClassName("_2_1wd").SendKeys(OpenQA.Selenium.Keys.Enter)

                ChromeDrv.FindElement(OpenQA.Selenium.By.CssSelector("span[data-icon='clip']")).Click()
                ' Sending the path to the file input attaches the file without opening a dialog.
                ChromeDrv.FindElement(OpenQA.Selenium.By.CssSelector("input[type='file']")).SendKeys(Grid.Rows(I).Cells(3).Value)

                ' A fixed 3.5 s wait, then 10 ms polling for up to a minute until the send icon
                ' shows; the 2 s pause below spaces out contacts.
                System.Threading.Thread.Sleep(3500)
                Dim SendUntil As Date = Now.AddMinutes(1)
                Do
                    System.Threading.Thread.Sleep(10)
                Loop Until IsSendBtnActivate() = True Or Now > SendUntil

                If IsSendBtnActivate() = True Then
                    ChromeDrv.FindElement(OpenQA.Selenium.By.CssSelector("span[data-icon='send']")).Click()
                Else
                    Grid.Rows(I).ErrorText = "The send icon did not show."
                End If
                System.Threading.Thread.Sleep(2000)
            Catch ex As Exception
                Grid.Rows(I).ErrorText = ex.Message
            End Try
        Next
    End Function

    Private Sub cmdSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSMS.Click
        ' Everything here runs on the UI thread, so the form stays unresponsive until sending
        ' ends.
        Call GetLogin()
        If IsLoggedIn() = True Then
            If optText.Checked = True Then
                GetSendingMsg()
            Else
                GetSendingMsgWithAttachment()
            End If
        End If
    End Sub
    Function GetLogin()
        Dim chromeService As OpenQA.Selenium.Chrome.ChromeDriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService()
        chromeService.HideCommandPromptWindow = True
        Dim chromeOptions As New OpenQA.Selenium.Chrome.ChromeOptions()
        If ChromeDrv IsNot Nothing Then ChromeDrv.Quit()
        ChromeDrv = New OpenQA.Selenium.Chrome.ChromeDriver(chromeService, chromeOptions)
        Try
            ChromeDrv.Navigate().GoToUrl(My.Settings.WebClientUrl)
        Catch

        End Try
        System.Threading.Thread.Sleep(1200)
        ' Polls until the user logs in, for up to two minutes, because IsLoggedIn returns False
        ' while the marker is absent.
        Dim LoginUntil As Date = Now.AddMinutes(2)
        Do
            System.Threading.Thread.Sleep(10)
        Loop Until IsLoggedIn() = True Or Now > LoginUntil
    End Function

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If ChromeDrv IsNot Nothing Then ChromeDrv.Quit()
    End Sub


    Private Function IsLoggedIn() As Boolean
        Try
            ' A missing element throws, and the catch turns that into False so callers can poll.
            Return ChromeDrv.FindElement(OpenQA.Selenium.By.ClassName("G8bNp")).Displayed
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function IsSendBtnActivate() As Boolean
        Try
            Return ChromeDrv.FindElement(OpenQA.Selenium.By.CssSelector("span[data-icon='send']")).Displayed
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
