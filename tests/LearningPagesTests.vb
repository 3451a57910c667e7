Imports System.Text.RegularExpressions

''' <summary>The learning filter pages (~/SpamFilter/goodkeylist, badkeylist, vergleich, training) on
''' the running site, from the seed Training folder. Tests that change it put its files back.</summary>
<Collection("Site")>
Public Class LearningPagesTests

    Private Shared ReadOnly Training As String = Site.ServiceFolder & "Training/"
    Private Shared ReadOnly Files As String() = {"good.keywordlist", "bad.keywordlist", "VisendoMCSTraining.xml"}

    ' Runs a test that changes the Training folder and puts its files back afterwards.
    Private Shared Sub Restoring(ByVal test As Action)
        Dim saved As New Dictionary(Of String, Byte())
        For Each f As String In Files
            saved(f) = File.ReadAllBytes(Training & f)
        Next
        Try
            test()
        Finally
            For Each f As String In Files
                File.WriteAllBytes(Training & f, saved(f))
            Next
        End Try
    End Sub

    ' Puts a mail into the Training folder and its entry into the training list, as the service does.
    Private Shared Function AddMail(ByVal name As String, ByVal body As String) As String
        Dim mail As String = Training & name
        File.WriteAllText(mail, "From: Test <test@example.org>" & vbLf & "Subject: Test" & vbLf & vbLf & body & vbLf)
        Dim doc As New XmlDocument
        doc.Load(Training & "VisendoMCSTraining.xml")
        Dim entry As XmlElement = doc.CreateElement("Message")
        For Each a As String() In {({"filename", mail}), ({"sender", "Test"}), ({"mail", "test@example.org"}),
                                   ({"subject", "Test"}), ({"date", "2024-01-11"}), ({"time", "08:00:00"}), ({"size", "60"})}
            entry.SetAttribute(a(0), a(1))
        Next
        doc.DocumentElement.AppendChild(entry)
        doc.Save(Training & "VisendoMCSTraining.xml")
        Return mail
    End Function

    ' Opens the training page, ticks the row of the mail and presses the button.
    Private Shared Function Press(ByVal mail As String, ByVal button As String) As Site
        Dim browser As New Site
        browser.Open("/SpamFilter/training.aspx")
        Dim row As String = Regex.Match(browser.Html, "<tr[^>]*>((?!</tr>).)*" & Regex.Escape(mail) & ".*?</tr>", RegexOptions.Singleline).Value
        Dim check As String = Regex.Match(row, "name=""([^""]*\$Check)""").Groups(1).Value
        Assert.NotEqual("", check)
        browser.Post(New Dictionary(Of String, String) From {{check, "on"}}, "ctl00$ContentPlaceHolder1$" & button)
        Return browser
    End Function

    ' goodkeylist.aspx and badkeylist.aspx: each list with its probabilities (share of both lists)
    ' and the number of keywords.
    <Fact>
    Public Sub KeylistsShowWordsWithTotals()
        Dim browser As New Site
        browser.Open("/SpamFilter/goodkeylist.aspx")
        Assert.Contains("1 angebot 20 1", browser.Text)
        Assert.Contains("4 meeting 100 3", browser.Text)
        Assert.Contains(">4</span>", browser.Html)
        browser.Open("/SpamFilter/badkeylist.aspx")
        Assert.Contains("1 angebot 80 4", browser.Text)
        Assert.Contains("4 viagra 100 5", browser.Text)
        Assert.Contains("2 gebühr ", browser.Text)
        Assert.Contains(">4</span>", browser.Html)
    End Sub

    ' vergleich.aspx: the words in both lists; removing them from the good list (umlauts too)
    ' leaves them in the bad list.
    <Fact>
    Public Sub CompareRemovesSharedWordsFromGoodList()
        Restoring(Sub()
                      Dim browser As New Site
                      browser.Open("/SpamFilter/vergleich.aspx")
                      Assert.Contains("angebot 1 4 20 80", browser.Text)
                      Assert.Contains("gebühr 1 2 33,33 66,67", browser.Text)
                      browser.Post(Nothing, "ctl00$ContentPlaceHolder1$btnDeleteWhite")
                      Assert.Equal("bericht" & vbTab & "2" & vbLf & "meeting" & vbTab & "3", File.ReadAllText(Training & "good.keywordlist").Trim())
                      Assert.Contains("gebühr" & vbTab & "2", File.ReadAllText(Training & "bad.keywordlist"))
                      browser.Open("/SpamFilter/vergleich.aspx")
                      Assert.Contains("0 gleiche Einträge", browser.Text)
                  End Sub)
    End Sub

    ' training.aspx "kein Spam": the mail's words are counted in the good list, the mail and its
    ' entry are deleted.
    <Fact>
    Public Sub TrainingLearnsMailAsGood()
        Restoring(Sub()
                      Dim mail As String = AddMail("good-test.eml", "Angebot Quartalsbericht")
                      Press(mail, "btnNoSpam")
                      Assert.False(File.Exists(mail))
                      Dim browser As New Site
                      Assert.DoesNotContain(mail, browser.Open("/SpamFilter/training.aspx"))
                      browser.Open("/SpamFilter/goodkeylist.aspx")
                      Assert.Contains("angebot 33,33 2", browser.Text)
                      Assert.Contains("quartalsbericht 100 1", browser.Text)
                  End Sub)
    End Sub

    ' training.aspx "Spam": the mail's words are counted in the bad list.
    <Fact>
    Public Sub TrainingLearnsMailAsBad()
        Restoring(Sub()
                      Dim mail As String = AddMail("bad-test.eml", "Gewinn Gewinn Angebot")
                      Press(mail, "btnSpam")
                      Assert.False(File.Exists(mail))
                      Dim browser As New Site
                      browser.Open("/SpamFilter/badkeylist.aspx")
                      Assert.Contains("gewinn 100 5", browser.Text)
                      Assert.Contains("angebot 83,33 5", browser.Text)
                  End Sub)
    End Sub

    ' training.aspx Whitelist and Blacklist: the mail leaves the training folder and its list,
    ' the other mails stay listed.
    <Theory>
    <InlineData("btnWhite")>
    <InlineData("btnBlack")>
    Public Sub TrainingListsSenderAndTakesMailOut(ByVal button As String)
        Restoring(Sub()
                      Dim mail As String = AddMail(button & "-test.eml", "Hallo")
                      Press(mail, button)
                      Assert.False(File.Exists(mail))
                      Dim browser As New Site
                      browser.Open("/SpamFilter/training.aspx")
                      Assert.DoesNotContain(mail, browser.Html)
                      Assert.Contains("Training/0001.eml Rechnung rechnung@example.org Ihre Rechnung", browser.Text)
                      Assert.Contains("Training/0003.eml", browser.Text)
                  End Sub)
    End Sub

    ' training.aspx "öffnen": the ticked mail is sent to the browser as text; a ticked row whose
    ' file is gone is passed over.
    <Fact>
    Public Sub TrainingOpenShowsTheTickedMail()
        Dim browser As New Site
        browser.Open("/SpamFilter/training.aspx")
        Dim checks As MatchCollection = Regex.Matches(browser.Html, "name=""([^""]*\$Check)""")
        browser.Post(New Dictionary(Of String, String) From {{checks(0).Groups(1).Value, "on"}}, "", "ctl00$ContentPlaceHolder1$btnOpen")
        Assert.Equal(File.ReadAllText(Training & "0001.eml"), browser.Html)
        browser.Open("/SpamFilter/training.aspx")
        File.Move(Training & "0001.eml", Training & "0001.eml.moved")
        Try
            browser.Post(New Dictionary(Of String, String) From {{checks(0).Groups(1).Value, "on"}, {checks(1).Groups(1).Value, "on"}}, "", "ctl00$ContentPlaceHolder1$btnOpen")
            Assert.Equal(File.ReadAllText(Training & "0002.eml"), browser.Html)
        Finally
            File.Move(Training & "0001.eml.moved", Training & "0001.eml")
        End Try
    End Sub
End Class
