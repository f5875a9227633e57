' Drives the Add Criteria dialog as an xUnit fixture. xUnit builds one instance per test, so the
' licence is saved before each test and m_szMessage starts empty. OpenDialog sets the edition and
' shows a fresh form in m_frm, which Find, Click and ChooseRegion then work through by control
' name. The timer copies each message box's text into m_szMessage for the asserts. The tick only
' sets that text, so a test that opens a second form clears it itself.
Imports System.Reflection

''' <summary>
''' Opens the real Add Criteria dialog as the program does and drives it through its controls.
''' Each test that raises the licence sets it back in Dispose; a message box is closed by a timer
''' that keeps its text.
''' </summary>
Public Class frmPostcodeAreaTests
    Implements IDisposable

    ''' <summary>
    ''' These are read when the instance is built, before any test changes the licence, so Dispose
    ''' can restore both values. The edition-gate test also registers the licence.
    ''' </summary>
    Private ReadOnly m_eSavedEdition As modGlobal.EApplicationEdition = modGlobal.m_oLicense.m_eAppEdition
    Private ReadOnly m_eSavedMode As modGlobal.ELicenseMode = modGlobal.m_oLicense.m_eLicenseMode
    ''' <summary>
    ''' A Windows Forms timer ticks only while messages are pumped, by DoEvents or a message box's
    ''' modal loop, so it can close a box that would otherwise block the test thread.
    ''' </summary>
    Private WithEvents m_tmrMessage As New Timer With {.Interval = 50, .Enabled = True}
    Private m_szMessage As String = String.Empty
    Private m_frm As YelloUK1.frmPostcodeArea

    ''' <summary>
    ''' The edition is set before the form is built because the form's gating reads it. Show is
    ''' non-modal, so the test keeps control after the form opens.
    ''' </summary>
    Private Function OpenDialog(ByVal eEdition As modGlobal.EApplicationEdition) As YelloUK1.frmPostcodeArea
        modGlobal.m_oLicense.m_eAppEdition = eEdition
        m_frm = New YelloUK1.frmPostcodeArea
        m_frm.Show()
        Application.DoEvents()
        Return m_frm
    End Function

    ''' <summary>
    ''' Searches nested containers too and takes the first match. A name with no match throws,
    ''' failing the test.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal szName As String) As T
        Return CType(m_frm.Controls.Find(szName, True)(0), T)
    End Function

    ''' <summary>
    ''' DoEvents after the click lets queued messages be handled before the asserts run.
    ''' </summary>
    Private Sub Click(ByVal szButton As String)
        Find(Of Button)(szButton).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub ChooseRegion(ByVal szRegion As String, ByVal szButton As String)
        Find(Of ComboBox)("cboLocation").SelectedItem = szRegion
        Click(szButton)
    End Sub

    ''' <summary>
    ''' Treats the first open form that is not the dialog as the message box. Reads its private
    ''' msgbox_text field by reflection, then closes that form.
    ''' </summary>
    Private Sub m_tmrMessage_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_tmrMessage.Tick
        For Each frmOpen As Form In Application.OpenForms
            If Not TypeOf frmOpen Is YelloUK1.frmPostcodeArea Then
                m_szMessage = frmOpen.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frmOpen)
                frmOpen.Close()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops the timer first, then restores both licence fields so the next test sees the starting
    ''' state.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_tmrMessage.Dispose()
        If m_frm IsNot Nothing Then m_frm.Dispose()
        modGlobal.m_oLicense.m_eAppEdition = m_eSavedEdition
        modGlobal.m_oLicense.m_eLicenseMode = m_eSavedMode
    End Sub

    <Fact>
    Public Sub OpeningFillsTheLists()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Dim cboLocation = Find(Of ComboBox)("cboLocation")
        ' Eleven regions, with Region 0 shown first and the select button disabled for it. Region
        ' 2 enables it in the region test.
        Assert.Equal(11, cboLocation.Items.Count)
        Assert.Equal("Region 0", cboLocation.Text)
        Assert.False(Find(Of Button)("cmdSelectLocation").Enabled)
        Dim szAreas = Find(Of CheckedListBox)("chklstPostcodeArea").Items.Cast(Of String)().ToList()
        Assert.Equal(121, szAreas.Count)
        ' The comparison is against an ordinal sort, so the areas must be in character-code order.
        Assert.Equal(szAreas.OrderBy(Function(sz) sz, StringComparer.Ordinal), szAreas)
        Dim cboCountry = Find(Of ComboBox)("cboCountry")
        Assert.Equal(4, cboCountry.Items.Count)
        Assert.Equal("Country 1", cboCountry.Text)
        Dim chklstCounty = Find(Of CheckedListBox)("chklstCounty")
        Assert.Equal(51, chklstCounty.Items.Count)
        Assert.Equal("County 051", chklstCounty.Items(50))
        Dim lblHelpMsg = Find(Of Label)("lblHelpMsg")
        Assert.Equal(Color.Blue, lblHelpMsg.ForeColor)
        Assert.StartsWith("Enter keywords", lblHelpMsg.Text)
        Assert.Equal(String.Empty, m_szMessage)
    End Sub

    <Fact>
    Public Sub EditionGateDisablesInputsAtStandardAndBelow()
        ' The program's own start: lowest edition, free trial.
        OpenDialog(modGlobal.m_oLicense.m_eAppEdition)
        ' At Trial the tabs, keywords and Ok are disabled, and the opening message names the Trial
        ' edition.
        Assert.False(Find(Of TabControl)("tabLocation").Enabled)
        Assert.False(Find(Of TextBox)("txtKeywords").Enabled)
        Assert.False(Find(Of Button)("cmdAdd").Enabled)
        Assert.Equal("Unable to view more information in Trial edition." & vbCrLf & _
            "Purchase is required to access this feature.", m_szMessage)
        ' Disposed before reopening because OpenDialog replaces m_frm, and Dispose frees only the
        ' last form.
        m_frm.Dispose()

        m_szMessage = String.Empty
        modGlobal.m_oLicense.m_eLicenseMode = modGlobal.ELicenseMode.Registered
        OpenDialog(modGlobal.EApplicationEdition.Standard)
        Assert.False(Find(Of Button)("cmdAdd").Enabled)
        Assert.StartsWith("Unable to perform search for selected location(s) in Standard edition.", m_szMessage)
        m_frm.Dispose()

        m_szMessage = String.Empty
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Assert.True(Find(Of TabControl)("tabLocation").Enabled)
        Assert.True(Find(Of TextBox)("txtKeywords").Enabled)
        Assert.True(Find(Of Button)("cmdAdd").Enabled)
        Assert.Equal(String.Empty, m_szMessage)
    End Sub

    <Fact>
    Public Sub RegionPresetsTickAndUntickTheirAreas()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Dim chklstPostcodeArea = Find(Of CheckedListBox)("chklstPostcodeArea")
        ChooseRegion("Region 2", "cmdSelectLocation")
        Assert.True(Find(Of Button)("cmdSelectLocation").Enabled)
        ChooseRegion("Region 3", "cmdSelectLocation")
        ' Region 2's eight areas plus Region 3's seven make 15. Unticking Region 3 returns to 8,
        ' so the two regions share no area.
        Assert.Equal(15, chklstPostcodeArea.CheckedItems.Count)
        ChooseRegion("Region 3", "cmdUnselectLocation")
        Assert.Equal(8, chklstPostcodeArea.CheckedItems.Count)
        Assert.Contains("Postcode Area 062", chklstPostcodeArea.CheckedItems.Cast(Of String)())
        Assert.DoesNotContain("Postcode Area 024", chklstPostcodeArea.CheckedItems.Cast(Of String)())
        ChooseRegion("Region 1", "cmdSelectLocation")
        ' Region 1 lists every area, so it ticks all 121.
        Assert.Equal(121, chklstPostcodeArea.CheckedItems.Count)
        Click("cmdUnselectAllRegion")
        Assert.Equal(0, chklstPostcodeArea.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub ChoosingACountryListsItsCounties()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Find(Of TabControl)("tabLocation").SelectedIndex = 1
        Dim chklstCounty = Find(Of CheckedListBox)("chklstCounty")
        chklstCounty.SetItemChecked(0, True)
        ' Changing country replaces the list with that country's counties and drops the earlier
        ' tick.
        Find(Of ComboBox)("cboCountry").SelectedItem = "Country 2"
        Assert.Equal({"County 052", "County 053", "County 054", "County 055", "County 056", "County 057", "County 058", "County 059"}, _
            chklstCounty.Items.Cast(Of String)())
        Assert.Equal(0, chklstCounty.CheckedItems.Count)
        chklstCounty.SetItemChecked(1, True)
        chklstCounty.SetItemChecked(2, True)
        Click("cmdUnselectAllCounty")
        Assert.Equal(0, chklstCounty.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub OkStoresKeywordsAndCallerReadsTheTicks()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Find(Of TextBox)("txtKeywords").Text = "cafe,bar"
        Dim chklstPostcodeArea = Find(Of CheckedListBox)("chklstPostcodeArea")
        ' Indexes 0 and 120 are the first and last of the 121 areas, giving AREA001 and AREA121.
        chklstPostcodeArea.SetItemChecked(0, True)
        chklstPostcodeArea.SetItemChecked(120, True)
        Find(Of CheckedListBox)("chklstCounty").SetItemChecked(1, True)
        ' Ok hides the form without disposing it, so the caller can still read the ticks.
        Click("cmdAdd")
        Assert.Equal("cafe,bar", m_frm.m_szKeywords)
        Assert.False(m_frm.Visible)

        Dim dicArea As New Dictionary(Of String, String)
        m_frm.SelectedPostcodeArea(dicArea)
        Assert.Equal(New Dictionary(Of String, String) From {{"Postcode Area 001", "AREA001"}, {"Postcode Area 121", "AREA121"}}, dicArea)
        Dim dicCounty As New Dictionary(Of String, String)
        m_frm.SelectedCounty(dicCounty)
        Assert.Equal(New Dictionary(Of String, String) From {{"County 002", "COUNTY002"}}, dicCounty)

        ' Country 2 held 052 to 059, so Country 3 starts at County 060 and index 9 is 069. The
        ' result follows the ticks at call time, not at Ok.
        Find(Of ComboBox)("cboCountry").SelectedItem = "Country 3"
        Find(Of CheckedListBox)("chklstCounty").SetItemChecked(9, True)
        dicCounty.Clear()
        m_frm.SelectedCounty(dicCounty)
        Assert.Equal(New Dictionary(Of String, String) From {{"County 069", "COUNTY069"}}, dicCounty)
    End Sub

    <Fact>
    Public Sub OkRefusesBadInputAndKeepsTheDialogOpen()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Dim txtKeywords = Find(Of TextBox)("txtKeywords")
        txtKeywords.Text = "cafe"
        ' With nothing ticked, even valid keywords are refused.
        Click("cmdAdd")
        Assert.Equal(String.Empty, m_frm.m_szKeywords)
        Assert.True(m_frm.Visible)

        Find(Of CheckedListBox)("chklstPostcodeArea").SetItemChecked(3, True)
        For Each szKeywords As String In {"   ", "cafe bar", "cafe-bar"}
            m_szMessage = String.Empty
            txtKeywords.Text = szKeywords
            Click("cmdAdd")
            Assert.Equal(String.Empty, m_frm.m_szKeywords)
            Assert.True(m_frm.Visible)
            ' Blank text is refused without the special-character warning, while a space or hyphen
            ' brings it. So the warning is expected exactly when the trimmed text is non-empty.
            Assert.Equal(szKeywords.Trim <> String.Empty, m_szMessage.Contains("Special characters are not allowed."))
        Next

        ' Ticks on the hidden Postcode Area tab don't count for the County tab.
        txtKeywords.Text = "50%,bar_x"
        Find(Of TabControl)("tabLocation").SelectedIndex = 1
        Click("cmdAdd")
        Assert.Equal(String.Empty, m_frm.m_szKeywords)
        Assert.True(m_frm.Visible)

        Find(Of CheckedListBox)("chklstCounty").SetItemChecked(0, True)
        Click("cmdAdd")
        ' Comma, percent and underscore pass the check, and one tick on the shown County tab
        ' suffices.
        Assert.Equal("50%,bar_x", m_frm.m_szKeywords)
    End Sub

    <Fact>
    Public Sub CancelEmptiesKeywordsAndKeepsTicks()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        Find(Of TextBox)("txtKeywords").Text = "cafe"
        Find(Of CheckedListBox)("chklstPostcodeArea").SetItemChecked(5, True)
        Click("cmdAdd")
        Assert.Equal("cafe", m_frm.m_szKeywords)
        m_frm.Show()
        Click("cmdCancel")
        Assert.Equal(String.Empty, m_frm.m_szKeywords)
        Assert.False(m_frm.Visible)
        Dim dicArea As New Dictionary(Of String, String)
        m_frm.SelectedPostcodeArea(dicArea)
        ' Cancel empties the keywords, which is how Main tells Cancel from Ok, but keeps the tick
        ' at index 5.
        Assert.Equal({"Postcode Area 006"}, dicArea.Keys)
    End Sub

    <Fact>
    Public Sub RegionCodeListsJoinAreaCodes()
        OpenDialog(modGlobal.EApplicationEdition.Professional)
        ' Each region maps to its area codes joined by %. Region 1's order isn't asserted, so they
        ' are sorted before comparing.
        Dim szRegion1 = m_frm.m_dicPostcodeArea("Region 1").Split("%"c)
        Assert.Equal(121, szRegion1.Length)
        Assert.Equal(Enumerable.Range(1, 121).Select(Function(i) "AREA" & i.ToString("000")), szRegion1.OrderBy(Function(sz) sz))
        Assert.Equal("AREA062%AREA063%AREA064%AREA065%AREA066%AREA067%AREA068%AREA069", m_frm.m_dicPostcodeArea("Region 2"))
    End Sub
End Class
