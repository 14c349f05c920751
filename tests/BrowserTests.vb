Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

''' <summary>
''' The page in headless Chromium (Debian's chromium and chromedriver), used through its visible
''' controls and its client script.
''' </summary>
Public Class BrowserTests

    ''' <summary>
    ''' Each call starts a new headless Chromium through the chromedriver in /usr/bin, with its
    ''' profile directory under the temp path named by Key("chromium"); the driver is disposed by
    ''' the Using blocks in the tests.
    ''' </summary>
    Private Shared Function StartBrowser() As ChromeDriver
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        ' The fixed 1400 by 1000 window gives every run the same layout for the Displayed checks
        ' and clicks below.
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--window-size=1400,1000", "--user-data-dir=" & IO.Path.Combine(IO.Path.GetTempPath(), Key("chromium")))
        Dim service = ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        service.HideCommandPromptWindow = True
        Return New ChromeDriver(service, options)
    End Function

    ''' <summary>
    ''' Polls the condition for up to 20 seconds; stale, missing and invalid-operation exceptions
    ''' count as "not yet", so a condition may throw until the page catches up (LINQ First throws
    ''' InvalidOperationException when nothing matches), and a timeout fails the test.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal browser As IWebDriver, ByVal condition As Func(Of IWebDriver, Boolean))
        Dim wait As New WebDriverWait(browser, TimeSpan.FromSeconds(20))
        wait.IgnoreExceptionTypes(GetType(StaleElementReferenceException), GetType(NoSuchElementException), GetType(InvalidOperationException))
        wait.Until(condition)
    End Sub

    ''' <summary>
    ''' textContent is read instead of Text because Text returns only visible text, and the message
    ''' may be found before divMessage is shown.
    ''' </summary>
    Private Shared Function Message(ByVal browser As IWebDriver) As String
        Return browser.FindElement(By.Id("divMessage")).GetAttribute("textContent")
    End Function

    ''' <summary>Opens the page through the sign-in stand-in, for the hospital.</summary>
    Private Shared Sub SignIn(ByVal browser As IWebDriver, Optional ByVal hoCode As String = "HO1")
        browser.Navigate().GoToUrl(PageClient.BaseUrl & PageClient.PagePath)
        browser.FindElement(By.Id("UserCode")).SendKeys("U7")
        browser.FindElement(By.Id("HoCode")).Clear()
        browser.FindElement(By.Id("HoCode")).SendKeys(hoCode)
        browser.FindElement(By.Id("OutletCode")).SendKeys("OU1")
        browser.FindElement(By.Id("SignInButton")).Click()
        WaitFor(browser, Function(b) b.FindElements(By.Id("txtpatientId")).Count = 1)
    End Sub

    ''' <summary>Types text in a look-up box and picks the name from the list it shows.</summary>
    Private Shared Sub Pick(ByVal browser As IWebDriver, ByVal box As IWebElement, ByVal text As String, ByVal name As String)
        ' The click sits inside the condition, so it is retried until a displayed autocomplete
        ' item whose text equals name exactly exists; until then First throws and WaitFor keeps
        ' polling.
        box.SendKeys(text)
        WaitFor(browser, Function(b)
                             b.FindElements(By.CssSelector("ul.ui-autocomplete li")).First(Function(li) li.Displayed AndAlso li.Text = name).Click()
                             Return True
                         End Function)
    End Sub

    <Fact>
    Public Sub SearchAddPickDateSaveAndDeleteInTheBrowser()
        Dim ptNo = Patient("rosa varghese", "F", Date.Today.AddYears(-45))
        Admission(ptNo, "HO1", Doctor("Dr Nair"))
        Using browser = StartBrowser()
            SignIn(browser)
            ' The number is typed in lower case and the patient stored as "rosa varghese" must
            ' show as "Rosa Varghese", so both the search and the name display are checked against
            ' case.
            browser.FindElement(By.Id("txtpatientId")).SendKeys(ptNo.ToLower() & Keys.Enter)
            WaitFor(browser, Function(b) b.FindElement(By.Id("Div_Patient_Name")).Text.StartsWith("Rosa Varghese"))

            ' With free text on, Enter in the name box adds the row from txtSurgeryText without a
            ' coded pick from the look-up.
            browser.FindElement(By.Id("chkFreeText")).Click()
            browser.FindElement(By.Id("txtSurgeryText")).SendKeys("Appendectomy")
            browser.FindElement(By.Id("RptAddSurgery_TxtSurgeryName")).SendKeys("Appendectomy" & Keys.Enter)
            WaitFor(browser, Function(b) b.FindElement(By.Id("tblSurgeryDetails")).Text.Contains("Appendectomy"))

            ' The picker's cells exist before they are usable, so the test waits for an enabled
            ' displayed date cell before clicking today's.
            browser.FindElement(By.Id("txtSurDate")).Click()
            WaitFor(browser, Function(b) b.FindElements(By.CssSelector(".xdsoft_datetimepicker .xdsoft_date:not(.xdsoft_disabled)")).Any(Function(d) d.Displayed))
            browser.FindElements(By.CssSelector(".xdsoft_datetimepicker .xdsoft_date.xdsoft_today")).First(Function(d) d.Displayed).Click()
            ' The last displayed time cell is picked, and the click is retried until the time list
            ' has rendered after the date click.
            WaitFor(browser, Function(b)
                                 b.FindElements(By.CssSelector(".xdsoft_datetimepicker .xdsoft_time")).Last(Function(t) t.Displayed).Click()
                                 Return True
                             End Function)
            Dim picked = browser.FindElement(By.Id("txtSurDate")).GetAttribute("value")
            Assert.Matches("^" & Date.Today.ToString("dd/MM/yyyy") & " \d\d:\d\d [AP]M$", picked)

            browser.FindElement(By.Id("btnTempSave")).Click()
            WaitFor(browser, Function(b) Message(b).Contains("Surgery request saved successfully"))
            ' The stored surgery_date, written with the invariant culture as dd/MM/yyyy hh:mm tt,
            ' must equal the box text, so the date, 12-hour time and AM/PM survive the save
            ' unchanged.
            Dim saved = CDate(Sql("SELECT surgery_date FROM surgery_request WHERE pt_no = @p0", ptNo))
            Assert.Equal(picked, saved.ToString("dd/MM/yyyy hh:mm tt", Globalization.CultureInfo.InvariantCulture))

            ' Searching the same patient again shows the saved request in divEarlierRequests; that
            ' dialog is closed by its title-bar button before btnView is used.
            browser.FindElement(By.Id("txtpatientId")).SendKeys(ptNo & Keys.Enter)
            WaitFor(browser, Function(b) b.FindElement(By.Id("Div_Patient_Name")).Text.StartsWith("Rosa Varghese"))
            WaitFor(browser, Function(b) b.FindElement(By.Id("divEarlierRequests")).Text.Contains("Appendectomy"))
            browser.FindElement(By.CssSelector(".ui-dialog-titlebar-close")).Click()
            browser.FindElement(By.Id("btnView")).Click()
            ' Exactly one delete button is expected because this patient has only the request
            ' saved above.
            WaitFor(browser, Function(b) b.FindElements(By.CssSelector("input[id*='ImgbtnDel']")).Count = 1)
            browser.FindElement(By.CssSelector("input[id*='ImgbtnDel']")).Click()
            WaitFor(browser, Function(b) b.FindElement(By.Id("btConfirmYes")).Displayed)
            Assert.StartsWith("Are you sure to Delete Surgery Request No:", browser.FindElement(By.Id("divConfirmText")).Text)
            browser.FindElement(By.Id("btConfirmYes")).Click()
            WaitFor(browser, Function(b) Message(b).Contains("Surgery request deleted successfully"))
            ' Counting the row with removed = 1 shows the delete marks the request instead of
            ' dropping it.
            Assert.Equal(1L, CLng(Sql("SELECT count(*) FROM surgery_request WHERE pt_no = @p0 AND removed = 1", ptNo)))
        End Using
    End Sub

    <Fact>
    Public Sub PicksASurgeryASurgeonAndAnEquipmentFromTheLookUps()
        Dim ptNo = Patient("mary thomas", "F", Date.Today.AddYears(-50))
        Admission(ptNo, "HO1", Doctor("Dr Nair"))
        ' Substring(7) later drops the first seven characters ("Hernia " of a name beginning
        ' "Hernia repair "), so the typed text is a later part of the name, which the look-up's
        ' contains-search still finds; Substring(3) and Substring(6) do the same for "Dr " and
        ' "Scope ".
        Dim code = Key("S"), surgery = Key("Hernia repair "), surgeon = Key("Dr Pick "), equipment = Key("Scope ")
        ' The duration of 75 is what the pick must copy into the row's duration box.
        Sql("INSERT INTO surgery (sr_code, src_desc, srn_duration) VALUES (@p0, @p1, 75)", code, surgery)
        Doctor(surgeon)
        Sql("INSERT INTO equipment VALUES (@p0, @p1)", Key("E"), equipment)
        Using browser = StartBrowser()
            SignIn(browser)
            browser.FindElement(By.Id("txtpatientId")).SendKeys(ptNo & Keys.Enter)
            WaitFor(browser, Function(b) b.FindElement(By.Id("Div_Patient_Name")).Text.StartsWith("Mary Thomas"))

            Pick(browser, browser.FindElement(By.Id("RptAddSurgery_TxtSurgeryName")), surgery.Substring(7), surgery)
            ' Picking only fills the box; Enter adds the row, which then has one duration box.
            browser.FindElement(By.Id("RptAddSurgery_TxtSurgeryName")).SendKeys(Keys.Enter)
            WaitFor(browser, Function(b) b.FindElements(By.CssSelector("input[id*='txtSurDuration']")).Count = 1)
            Assert.Equal("75", browser.FindElement(By.CssSelector("input[id*='txtSurDuration']")).GetAttribute("value"))
            Assert.Equal(code, browser.FindElement(By.CssSelector("input[id*='hidSurNameCode']")).GetAttribute("value"))

            Dim details = Function(b As IWebDriver) b.FindElement(By.CssSelector(".divOtherDet")).GetAttribute("textContent")
            ' The other-details section is clicked before each of the two picks.
            browser.FindElement(By.CssSelector(".divOtherSurgery")).Click()
            Pick(browser, browser.FindElement(By.CssSelector("input[id*='txtDSurName']")), surgeon.Substring(3), surgeon)
            browser.FindElement(By.CssSelector("input[id*='btnaddSurgens']")).Click()
            WaitFor(browser, Function(b) details(b).Contains(surgeon))
            browser.FindElement(By.CssSelector(".divOtherSurgery")).Click()
            ' No add button is clicked for equipment; the wait on the details shows that choosing
            ' it from the list adds it.
            Pick(browser, browser.FindElement(By.CssSelector("input[id*='txtEquipment']")), equipment.Substring(6), equipment)
            WaitFor(browser, Function(b) details(b).Contains(equipment))
            ' Adding the equipment must leave the surgeon added before it in the details.
            Assert.Contains(surgeon, details(browser))
        End Using
    End Sub

    <Fact>
    Public Sub RegistersANewPatientFromTheNewButton()
        Using browser = StartBrowser()
            SignIn(browser, Hospital("Y", "N", "N", "Y", "Y", "N", "N"))
            ' The page's handle is kept so the test can return to it after the New button opens a
            ' second window.
            Dim page = browser.CurrentWindowHandle
            browser.FindElement(By.Id("divNewPatient")).Click()
            WaitFor(browser, Function(b) b.WindowHandles.Count = 2)
            browser.SwitchTo().Window(browser.WindowHandles.First(Function(h) h <> page))
            browser.FindElement(By.Id("Name")).SendKeys("anna joseph")
            browser.FindElement(By.CssSelector("#Sex option[value='F']")).Click()
            Dim dob = Date.Today.AddYears(-46)
            CType(browser, IJavaScriptExecutor).ExecuteScript("document.getElementById('Dob').value = arguments[0];", dob.ToString("yyyy-MM-dd"))
            browser.FindElement(By.Id("RegisterButton")).Click()
            ' A valid registration calls funPatientpopclose on the opener with the new number and
            ' closes itself, leaving one window.
            WaitFor(browser, Function(b) b.WindowHandles.Count = 1)
            browser.SwitchTo().Window(page)
            WaitFor(browser, Function(b) b.FindElement(By.Id("Div_Patient_Name")).Text.StartsWith("Anna Joseph"))
            ' "Female / 46Y" comes from sex F and a birth date 46 years before today.
            Assert.Contains("Female / 46Y", browser.FindElement(By.Id("Div_Patient_Name")).Text)
            Dim ptNo = browser.FindElement(By.Id("txtpatientId")).GetAttribute("value")
            ' The number is read back from the page's box, and the name is stored as typed, in
            ' lower case.
            Assert.Equal("anna joseph", Sql("SELECT ptc_ptname FROM patient WHERE pt_no = @p0 AND ptc_sex = 'F' AND ptd_dob = @p1", ptNo, dob))
        End Using
    End Sub
End Class
