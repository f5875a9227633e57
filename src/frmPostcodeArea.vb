Imports YelloCore

''' <summary>
''' Gathers directory-search criteria: keyword text plus either postcode areas ticked on one tab or
''' counties ticked on the other. Load fills the region presets, the area checklist and its
''' name-to-code dictionary, then the country combo, whose selection event loads the county
''' checklist while m_dicCounty supplies county codes. Preset buttons go through CheckItemsOnClick
''' to tick or untick fixed groups of areas. Ok validates and hides the form and Cancel clears
''' m_szKeywords and hides it, so the caller tells them apart by m_szKeywords and then calls
''' SelectedPostcodeArea or SelectedCounty for names with their codes. Editions at or below Standard
''' get the inputs disabled and a purchase notice.
''' </summary>
Public Class frmPostcodeArea
    ''' <summary>
    ''' Maps each postcode-area display name shown in chklstPostcodeArea to its search code, e.g.
    ''' 'Postcode Area 001' to 'AREA001'. FillLocationComboBox also adds 'Region 1' and 'Region 2'
    ''' keys holding %-joined code lists. Those keys are not checklist items, so
    ''' SelectedPostcodeArea never returns them, and callers reach them only by reading this public
    ''' field directly.
    ''' </summary>
    Public m_dicPostcodeArea As New Dictionary(Of String, String)
    ''' <summary>
    ''' Maps county display names to codes for SelectedCounty. It holds all 98 counties of every
    ''' country, while chklstCounty shows only the current country's subset, so every listed county
    ''' has a key here.
    ''' </summary>
    Public m_dicCounty As New Dictionary(Of String, String)
    Public m_dicRegion As New Dictionary(Of String, String)
    ''' <summary>
    ''' Trimmed keyword text. It is set only when Ok passes every check and is reset to empty by
    ''' Cancel. Neither button sets DialogResult, so the caller reads a non-empty value as a
    ''' confirmed dialog.
    ''' </summary>
    Public m_szKeywords As String = String.Empty

    ''' <summary>
    ''' Fills the location lists before the edition check, so disabled controls still show their
    ''' contents. Setting SelectedIndex inside the fill methods raises the combo selection events
    ''' during Load. That disables Select All for the 'Region 0' entry and loads the first country's
    ''' counties.
    ''' </summary>
    Private Sub frmPostcodeArea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FillLocationComboBox()
        Me.FillCountryComboBox()
        Me.lblHelpMsg.Visible = True
        ' Replaces the designer's red start-up text with a blue instruction, and the label stays
        ' visible in every edition.
        Me.lblHelpMsg.ForeColor = Color.Blue
        Me.lblHelpMsg.Text = "Enter keywords or/and select postcode area, then press button Ok to start searching."
        ' EApplicationEdition is compared by order, so Standard and every lower edition lose the
        ' location tab, the keyword box and Ok. That leaves Cancel as the only way out, and
        ' frmPostcodeArea_Shown explains the restriction with a message.
        If modGlobal.m_oLicense.m_eAppEdition <= modGlobal.EApplicationEdition.Standard Then
            Me.tabLocation.Enabled = False
            Me.txtKeywords.Enabled = False
            Me.cmdAdd.Enabled = False
        Else
            Me.tabLocation.Enabled = True
            Me.txtKeywords.Enabled = True
            Me.cmdAdd.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the region preset combo, the 121 postcode-area check items and m_dicPostcodeArea.
    ''' Each collection is cleared first, so a second call rebuilds rather than duplicates. Without
    ''' the Clear on m_dicPostcodeArea, the first Add of an existing key would throw
    ''' ArgumentException.
    ''' </summary>
    Private Sub FillLocationComboBox()
        Me.cboLocation.Items.Clear()
        Me.cboLocation.Items.Add("Region 0")
        Me.cboLocation.Items.Add("Region 1")
        Me.cboLocation.Items.Add("Region 2")
        Me.cboLocation.Items.Add("Region 3")
        Me.cboLocation.Items.Add("Region 4")
        Me.cboLocation.Items.Add("Region 5")
        Me.cboLocation.Items.Add("Region 6")
        Me.cboLocation.Items.Add("Region 7")
        Me.cboLocation.Items.Add("Region 8")
        Me.cboLocation.Items.Add("Region 9")
        Me.cboLocation.Items.Add("Region 10")
        ' Moving from no selection to index 0 raises cboLocation_SelectedIndexChanged. That
        ' handler disables Select All because 'Region 0' has no group in CheckItemsOnClick.
        Me.cboLocation.SelectedIndex = 0

        Me.chklstPostcodeArea.Items.Clear()
        Me.chklstPostcodeArea.Items.Add("Postcode Area 001")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 002")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 003")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 004")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 005")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 006")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 007")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 008")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 009")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 010")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 011")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 012")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 013")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 014")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 015")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 016")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 017")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 018")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 019")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 020")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 021")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 022")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 023")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 024")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 025")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 026")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 027")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 028")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 029")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 030")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 031")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 032")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 033")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 034")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 035")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 036")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 037")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 038")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 039")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 040")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 041")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 042")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 043")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 044")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 045")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 046")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 047")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 048")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 049")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 050")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 051")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 052")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 053")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 054")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 055")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 056")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 057")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 058")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 059")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 060")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 061")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 062")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 063")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 064")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 065")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 066")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 067")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 068")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 069")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 070")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 071")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 072")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 073")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 074")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 075")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 076")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 077")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 078")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 079")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 080")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 081")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 082")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 083")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 084")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 085")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 086")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 087")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 088")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 089")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 090")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 091")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 092")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 093")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 094")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 095")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 096")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 097")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 098")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 099")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 100")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 101")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 102")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 103")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 104")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 105")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 106")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 107")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 108")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 109")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 110")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 111")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 112")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 113")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 114")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 115")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 116")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 117")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 118")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 119")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 120")
        Me.chklstPostcodeArea.Items.Add("Postcode Area 121")
        ' The names are zero-padded to three digits, so the alphabetical sort matches numeric
        ' order, e.g. 'Postcode Area 099' before 'Postcode Area 100'. With Sorted on, any item
        ' added later is inserted at its sorted position instead of appended.
        Me.chklstPostcodeArea.Sorted = True

        ' Entries are added in a different order from the checklist. Lookups only need the keys,
        ' but this order feeds the enumeration that builds 'Region 1' below. Every checklist item
        ' must have a key here, or SelectedPostcodeArea throws KeyNotFoundException when that item
        ' is ticked.
        m_dicPostcodeArea.Clear()
        m_dicPostcodeArea.Add("Postcode Area 001", "AREA001")
        m_dicPostcodeArea.Add("Postcode Area 103", "AREA103")
        m_dicPostcodeArea.Add("Postcode Area 002", "AREA002")
        m_dicPostcodeArea.Add("Postcode Area 003", "AREA003")
        m_dicPostcodeArea.Add("Postcode Area 004", "AREA004")
        m_dicPostcodeArea.Add("Postcode Area 007", "AREA007")
        m_dicPostcodeArea.Add("Postcode Area 006", "AREA006")
        m_dicPostcodeArea.Add("Postcode Area 005", "AREA005")
        m_dicPostcodeArea.Add("Postcode Area 008", "AREA008")
        m_dicPostcodeArea.Add("Postcode Area 010", "AREA010")
        m_dicPostcodeArea.Add("Postcode Area 009", "AREA009")
        m_dicPostcodeArea.Add("Postcode Area 077", "AREA077")
        m_dicPostcodeArea.Add("Postcode Area 011", "AREA011")
        m_dicPostcodeArea.Add("Postcode Area 012", "AREA012")
        m_dicPostcodeArea.Add("Postcode Area 013", "AREA013")
        m_dicPostcodeArea.Add("Postcode Area 014", "AREA014")
        m_dicPostcodeArea.Add("Postcode Area 015", "AREA015")
        m_dicPostcodeArea.Add("Postcode Area 016", "AREA016")
        m_dicPostcodeArea.Add("Postcode Area 017", "AREA017")
        m_dicPostcodeArea.Add("Postcode Area 018", "AREA018")
        m_dicPostcodeArea.Add("Postcode Area 020", "AREA020")
        m_dicPostcodeArea.Add("Postcode Area 019", "AREA019")
        m_dicPostcodeArea.Add("Postcode Area 021", "AREA021")
        m_dicPostcodeArea.Add("Postcode Area 022", "AREA022")
        m_dicPostcodeArea.Add("Postcode Area 023", "AREA023")
        m_dicPostcodeArea.Add("Postcode Area 024", "AREA024")
        m_dicPostcodeArea.Add("Postcode Area 025", "AREA025")
        m_dicPostcodeArea.Add("Postcode Area 026", "AREA026")
        m_dicPostcodeArea.Add("Postcode Area 027", "AREA027")
        m_dicPostcodeArea.Add("Postcode Area 028", "AREA028")
        m_dicPostcodeArea.Add("Postcode Area 029", "AREA029")
        m_dicPostcodeArea.Add("Postcode Area 030", "AREA030")
        m_dicPostcodeArea.Add("Postcode Area 062", "AREA062")
        m_dicPostcodeArea.Add("Postcode Area 063", "AREA063")
        m_dicPostcodeArea.Add("Postcode Area 031", "AREA031")
        m_dicPostcodeArea.Add("Postcode Area 032", "AREA032")
        m_dicPostcodeArea.Add("Postcode Area 033", "AREA033")
        m_dicPostcodeArea.Add("Postcode Area 034", "AREA034")
        m_dicPostcodeArea.Add("Postcode Area 035", "AREA035")
        m_dicPostcodeArea.Add("Postcode Area 107", "AREA107")
        m_dicPostcodeArea.Add("Postcode Area 036", "AREA036")
        m_dicPostcodeArea.Add("Postcode Area 037", "AREA037")
        m_dicPostcodeArea.Add("Postcode Area 038", "AREA038")
        m_dicPostcodeArea.Add("Postcode Area 039", "AREA039")
        m_dicPostcodeArea.Add("Postcode Area 040", "AREA040")
        m_dicPostcodeArea.Add("Postcode Area 041", "AREA041")
        m_dicPostcodeArea.Add("Postcode Area 042", "AREA042")
        m_dicPostcodeArea.Add("Postcode Area 043", "AREA043")
        m_dicPostcodeArea.Add("Postcode Area 044", "AREA044")
        m_dicPostcodeArea.Add("Postcode Area 045", "AREA045")
        m_dicPostcodeArea.Add("Postcode Area 046", "AREA046")
        m_dicPostcodeArea.Add("Postcode Area 047", "AREA047")
        m_dicPostcodeArea.Add("Postcode Area 048", "AREA048")
        m_dicPostcodeArea.Add("Postcode Area 049", "AREA049")
        m_dicPostcodeArea.Add("Postcode Area 050", "AREA050")
        m_dicPostcodeArea.Add("Postcode Area 051", "AREA051")
        m_dicPostcodeArea.Add("Postcode Area 052", "AREA052")
        m_dicPostcodeArea.Add("Postcode Area 053", "AREA053")
        m_dicPostcodeArea.Add("Postcode Area 059", "AREA059")
        m_dicPostcodeArea.Add("Postcode Area 054", "AREA054")
        m_dicPostcodeArea.Add("Postcode Area 060", "AREA060")
        m_dicPostcodeArea.Add("Postcode Area 056", "AREA056")
        m_dicPostcodeArea.Add("Postcode Area 061", "AREA061")
        m_dicPostcodeArea.Add("Postcode Area 058", "AREA058")
        m_dicPostcodeArea.Add("Postcode Area 055", "AREA055")
        m_dicPostcodeArea.Add("Postcode Area 057", "AREA057")
        m_dicPostcodeArea.Add("Postcode Area 070", "AREA070")
        m_dicPostcodeArea.Add("Postcode Area 071", "AREA071")
        m_dicPostcodeArea.Add("Postcode Area 090", "AREA090")
        m_dicPostcodeArea.Add("Postcode Area 072", "AREA072")
        m_dicPostcodeArea.Add("Postcode Area 073", "AREA073")
        m_dicPostcodeArea.Add("Postcode Area 064", "AREA064")
        m_dicPostcodeArea.Add("Postcode Area 074", "AREA074")
        m_dicPostcodeArea.Add("Postcode Area 075", "AREA075")
        m_dicPostcodeArea.Add("Postcode Area 076", "AREA076")
        m_dicPostcodeArea.Add("Postcode Area 078", "AREA078")
        m_dicPostcodeArea.Add("Postcode Area 079", "AREA079")
        m_dicPostcodeArea.Add("Postcode Area 065", "AREA065")
        m_dicPostcodeArea.Add("Postcode Area 080", "AREA080")
        m_dicPostcodeArea.Add("Postcode Area 081", "AREA081")
        m_dicPostcodeArea.Add("Postcode Area 082", "AREA082")
        m_dicPostcodeArea.Add("Postcode Area 083", "AREA083")
        m_dicPostcodeArea.Add("Postcode Area 084", "AREA084")
        m_dicPostcodeArea.Add("Postcode Area 085", "AREA085")
        m_dicPostcodeArea.Add("Postcode Area 086", "AREA086")
        m_dicPostcodeArea.Add("Postcode Area 087", "AREA087")
        m_dicPostcodeArea.Add("Postcode Area 088", "AREA088")
        m_dicPostcodeArea.Add("Postcode Area 089", "AREA089")
        m_dicPostcodeArea.Add("Postcode Area 091", "AREA091")
        m_dicPostcodeArea.Add("Postcode Area 092", "AREA092")
        m_dicPostcodeArea.Add("Postcode Area 093", "AREA093")
        m_dicPostcodeArea.Add("Postcode Area 066", "AREA066")
        m_dicPostcodeArea.Add("Postcode Area 094", "AREA094")
        m_dicPostcodeArea.Add("Postcode Area 095", "AREA095")
        m_dicPostcodeArea.Add("Postcode Area 096", "AREA096")
        m_dicPostcodeArea.Add("Postcode Area 097", "AREA097")
        m_dicPostcodeArea.Add("Postcode Area 098", "AREA098")
        m_dicPostcodeArea.Add("Postcode Area 099", "AREA099")
        m_dicPostcodeArea.Add("Postcode Area 100", "AREA100")
        m_dicPostcodeArea.Add("Postcode Area 101", "AREA101")
        m_dicPostcodeArea.Add("Postcode Area 102", "AREA102")
        m_dicPostcodeArea.Add("Postcode Area 104", "AREA104")
        m_dicPostcodeArea.Add("Postcode Area 067", "AREA067")
        m_dicPostcodeArea.Add("Postcode Area 105", "AREA105")
        m_dicPostcodeArea.Add("Postcode Area 106", "AREA106")
        m_dicPostcodeArea.Add("Postcode Area 108", "AREA108")
        m_dicPostcodeArea.Add("Postcode Area 109", "AREA109")
        m_dicPostcodeArea.Add("Postcode Area 110", "AREA110")
        m_dicPostcodeArea.Add("Postcode Area 111", "AREA111")
        m_dicPostcodeArea.Add("Postcode Area 112", "AREA112")
        m_dicPostcodeArea.Add("Postcode Area 113", "AREA113")
        m_dicPostcodeArea.Add("Postcode Area 068", "AREA068")
        m_dicPostcodeArea.Add("Postcode Area 114", "AREA114")
        m_dicPostcodeArea.Add("Postcode Area 069", "AREA069")
        m_dicPostcodeArea.Add("Postcode Area 115", "AREA115")
        m_dicPostcodeArea.Add("Postcode Area 116", "AREA116")
        m_dicPostcodeArea.Add("Postcode Area 117", "AREA117")
        m_dicPostcodeArea.Add("Postcode Area 118", "AREA118")
        m_dicPostcodeArea.Add("Postcode Area 119", "AREA119")
        m_dicPostcodeArea.Add("Postcode Area 120", "AREA120")
        m_dicPostcodeArea.Add("Postcode Area 121", "AREA121")

        ' Joins every area code with % as separator, so codes X, Y and Z give 'X%Y%Z'. The first
        ' value is assigned without a separator, so the result never starts or ends with %. The
        ' join follows the dictionary's enumeration order, not numeric order.
        Dim szAllAreas As String = String.Empty
        For Each kvpArea As KeyValuePair(Of String, String) In m_dicPostcodeArea
            If szAllAreas = String.Empty Then
                szAllAreas = kvpArea.Value
            Else
                szAllAreas = szAllAreas & "%" & kvpArea.Value
            End If
        Next
        ' Added only after the loop finishes. Adding to the dictionary inside the For Each would
        ' invalidate the enumerator, and adding it earlier would put 'Region 1' into its own
        ' joined list.
        m_dicPostcodeArea.Add("Region 1", szAllAreas)
        ' Looks up the codes of areas 062 to 069 by name, so those keys must already exist. The
        ' result is 'AREA062%AREA063%' and so on through 'AREA069'. The same eight names form the
        ' 'region 2' group in CheckItemsOnClick.
        m_dicPostcodeArea.Add("Region 2", m_dicPostcodeArea("Postcode Area 062") & "%" & _
            m_dicPostcodeArea("Postcode Area 063") & "%" & _
            m_dicPostcodeArea("Postcode Area 064") & "%" & _
            m_dicPostcodeArea("Postcode Area 065") & "%" & _
            m_dicPostcodeArea("Postcode Area 066") & "%" & _
            m_dicPostcodeArea("Postcode Area 067") & "%" & _
            m_dicPostcodeArea("Postcode Area 068") & "%" & _
            m_dicPostcodeArea("Postcode Area 069"))
    End Sub

    ''' <summary>
    ''' Fills the country combo and m_dicCounty. chklstCounty is cleared first, so no counties from
    ''' an earlier fill survive if the new country selection raises no change event.
    ''' </summary>
    Private Sub FillCountryComboBox()
        Me.chklstCounty.Items.Clear()
        Me.cboCountry.Items.Clear()
        Me.cboCountry.Items.Add("Country 1")
        Me.cboCountry.Items.Add("Country 2")
        Me.cboCountry.Items.Add("Country 3")
        Me.cboCountry.Items.Add("Country 4")
        ' Selecting index 0 raises cboCountry_SelectedIndexChanged, which fills chklstCounty with
        ' the first country's counties before m_dicCounty is filled. This order works because the
        ' event only adds display names and performs no lookups.
        Me.cboCountry.SelectedIndex = 0

        ' Holds the counties of every country, so lookups in SelectedCounty succeed whichever
        ' country is shown.
        m_dicCounty.Clear()
        m_dicCounty.Add("County 001", "COUNTY001")
        m_dicCounty.Add("County 002", "COUNTY002")
        m_dicCounty.Add("County 003", "COUNTY003")
        m_dicCounty.Add("County 004", "COUNTY004")
        m_dicCounty.Add("County 005", "COUNTY005")
        m_dicCounty.Add("County 006", "COUNTY006")
        m_dicCounty.Add("County 007", "COUNTY007")
        m_dicCounty.Add("County 008", "COUNTY008")
        m_dicCounty.Add("County 009", "COUNTY009")
        m_dicCounty.Add("County 010", "COUNTY010")
        m_dicCounty.Add("County 011", "COUNTY011")
        m_dicCounty.Add("County 012", "COUNTY012")
        m_dicCounty.Add("County 013", "COUNTY013")
        m_dicCounty.Add("County 014", "COUNTY014")
        m_dicCounty.Add("County 015", "COUNTY015")
        m_dicCounty.Add("County 016", "COUNTY016")
        m_dicCounty.Add("County 017", "COUNTY017")
        m_dicCounty.Add("County 018", "COUNTY018")
        m_dicCounty.Add("County 019", "COUNTY019")
        m_dicCounty.Add("County 020", "COUNTY020")
        m_dicCounty.Add("County 021", "AREA043")
        m_dicCounty.Add("County 022", "COUNTY022")
        m_dicCounty.Add("County 023", "COUNTY023")
        m_dicCounty.Add("County 024", "COUNTY024")
        m_dicCounty.Add("County 025", "COUNTY025")
        m_dicCounty.Add("County 026", "COUNTY026")
        m_dicCounty.Add("County 027", "COUNTY027")
        m_dicCounty.Add("County 028", "COUNTY028")
        m_dicCounty.Add("County 029", "COUNTY029")
        m_dicCounty.Add("County 030", "COUNTY030")
        m_dicCounty.Add("County 031", "COUNTY031")
        m_dicCounty.Add("County 032", "COUNTY032")
        m_dicCounty.Add("County 033", "COUNTY033")
        m_dicCounty.Add("County 034", "COUNTY034")
        m_dicCounty.Add("County 035", "COUNTY035")
        m_dicCounty.Add("County 036", "COUNTY036")
        m_dicCounty.Add("County 037", "COUNTY037")
        m_dicCounty.Add("County 038", "COUNTY038")
        m_dicCounty.Add("County 039", "COUNTY039")
        m_dicCounty.Add("County 040", "COUNTY040")
        m_dicCounty.Add("County 041", "COUNTY041")
        m_dicCounty.Add("County 042", "COUNTY042")
        m_dicCounty.Add("County 043", "COUNTY043")
        m_dicCounty.Add("County 044", "COUNTY044")
        m_dicCounty.Add("County 045", "COUNTY045")
        m_dicCounty.Add("County 046", "COUNTY046")
        m_dicCounty.Add("County 047", "COUNTY047")
        m_dicCounty.Add("County 048", "COUNTY048")
        m_dicCounty.Add("County 049", "COUNTY049")
        m_dicCounty.Add("County 050", "COUNTY050")
        m_dicCounty.Add("County 051", "COUNTY051")
        m_dicCounty.Add("County 052", "COUNTY052")
        m_dicCounty.Add("County 053", "COUNTY053")
        m_dicCounty.Add("County 054", "COUNTY054")
        m_dicCounty.Add("County 055", "COUNTY055")
        m_dicCounty.Add("County 056", "COUNTY056")
        m_dicCounty.Add("County 057", "COUNTY057")
        m_dicCounty.Add("County 058", "COUNTY058")
        m_dicCounty.Add("County 059", "COUNTY059")
        m_dicCounty.Add("County 060", "COUNTY060")
        m_dicCounty.Add("County 061", "COUNTY061")
        m_dicCounty.Add("County 062", "COUNTY062")
        m_dicCounty.Add("County 063", "COUNTY063")
        m_dicCounty.Add("County 064", "COUNTY064")
        m_dicCounty.Add("County 065", "COUNTY065")
        m_dicCounty.Add("County 066", "COUNTY066")
        m_dicCounty.Add("County 067", "COUNTY067")
        m_dicCounty.Add("County 068", "COUNTY068")
        m_dicCounty.Add("County 069", "COUNTY069")
        m_dicCounty.Add("County 070", "COUNTY070")
        m_dicCounty.Add("County 071", "COUNTY071")
        m_dicCounty.Add("County 072", "COUNTY072")
        m_dicCounty.Add("County 073", "COUNTY073")
        m_dicCounty.Add("County 074", "COUNTY074")
        m_dicCounty.Add("County 075", "COUNTY075")
        m_dicCounty.Add("County 076", "COUNTY076")
        m_dicCounty.Add("County 077", "COUNTY077")
        m_dicCounty.Add("County 078", "COUNTY078")
        m_dicCounty.Add("County 079", "COUNTY079")
        m_dicCounty.Add("County 080", "COUNTY080")
        m_dicCounty.Add("County 081", "COUNTY081")
        m_dicCounty.Add("County 082", "COUNTY082")
        m_dicCounty.Add("County 083", "COUNTY083")
        m_dicCounty.Add("County 084", "COUNTY084")
        m_dicCounty.Add("County 085", "COUNTY085")
        m_dicCounty.Add("County 086", "COUNTY086")
        m_dicCounty.Add("County 087", "COUNTY087")
        m_dicCounty.Add("County 088", "AREA057")
        m_dicCounty.Add("County 089", "COUNTY089")
        m_dicCounty.Add("County 090", "COUNTY090")
        m_dicCounty.Add("County 091", "COUNTY091")
        m_dicCounty.Add("County 092", "COUNTY092")
        m_dicCounty.Add("County 093", "COUNTY093")
        m_dicCounty.Add("County 094", "COUNTY094")
        m_dicCounty.Add("County 095", "COUNTY095")
        m_dicCounty.Add("County 096", "COUNTY096")
        m_dicCounty.Add("County 097", "COUNTY097")
        m_dicCounty.Add("County 098", "COUNTY098")
    End Sub

    ''' <summary>
    ''' Replaces the county checklist with the chosen country's counties: index 0 gives County
    ''' 001-051, 1 gives 052-059, 2 gives 060-092 and 3 gives 093-098. Each case clears the list
    ''' first, so ticks on the previous country's counties are discarded and SelectedCounty only
    ''' reports counties of the current country. An index of -1 matches no case and leaves the list
    ''' as it was.
    ''' </summary>
    Private Sub cboCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedIndexChanged
        Select Case Me.cboCountry.SelectedIndex
            Case 0
                Me.chklstCounty.Items.Clear()
                Me.chklstCounty.Items.Add("County 001")
                Me.chklstCounty.Items.Add("County 002")
                Me.chklstCounty.Items.Add("County 003")
                Me.chklstCounty.Items.Add("County 004")
                Me.chklstCounty.Items.Add("County 005")
                Me.chklstCounty.Items.Add("County 006")
                Me.chklstCounty.Items.Add("County 007")
                Me.chklstCounty.Items.Add("County 008")
                Me.chklstCounty.Items.Add("County 009")
                Me.chklstCounty.Items.Add("County 010")
                Me.chklstCounty.Items.Add("County 011")
                Me.chklstCounty.Items.Add("County 012")
                Me.chklstCounty.Items.Add("County 013")
                Me.chklstCounty.Items.Add("County 014")
                Me.chklstCounty.Items.Add("County 015")
                Me.chklstCounty.Items.Add("County 016")
                Me.chklstCounty.Items.Add("County 017")
                Me.chklstCounty.Items.Add("County 018")
                Me.chklstCounty.Items.Add("County 019")
                Me.chklstCounty.Items.Add("County 020")
                Me.chklstCounty.Items.Add("County 021")
                Me.chklstCounty.Items.Add("County 022")
                Me.chklstCounty.Items.Add("County 023")
                Me.chklstCounty.Items.Add("County 024")
                Me.chklstCounty.Items.Add("County 025")
                Me.chklstCounty.Items.Add("County 026")
                Me.chklstCounty.Items.Add("County 027")
                Me.chklstCounty.Items.Add("County 028")
                Me.chklstCounty.Items.Add("County 029")
                Me.chklstCounty.Items.Add("County 030")
                Me.chklstCounty.Items.Add("County 031")
                Me.chklstCounty.Items.Add("County 032")
                Me.chklstCounty.Items.Add("County 033")
                Me.chklstCounty.Items.Add("County 034")
                Me.chklstCounty.Items.Add("County 035")
                Me.chklstCounty.Items.Add("County 036")
                Me.chklstCounty.Items.Add("County 037")
                Me.chklstCounty.Items.Add("County 038")
                Me.chklstCounty.Items.Add("County 039")
                Me.chklstCounty.Items.Add("County 040")
                Me.chklstCounty.Items.Add("County 041")
                Me.chklstCounty.Items.Add("County 042")
                Me.chklstCounty.Items.Add("County 043")
                Me.chklstCounty.Items.Add("County 044")
                Me.chklstCounty.Items.Add("County 045")
                Me.chklstCounty.Items.Add("County 046")
                Me.chklstCounty.Items.Add("County 047")
                Me.chklstCounty.Items.Add("County 048")
                Me.chklstCounty.Items.Add("County 049")
                Me.chklstCounty.Items.Add("County 050")
                Me.chklstCounty.Items.Add("County 051")
            Case 1
                Me.chklstCounty.Items.Clear()
                Me.chklstCounty.Items.Add("County 052")
                Me.chklstCounty.Items.Add("County 053")
                Me.chklstCounty.Items.Add("County 054")
                Me.chklstCounty.Items.Add("County 055")
                Me.chklstCounty.Items.Add("County 056")
                Me.chklstCounty.Items.Add("County 057")
                Me.chklstCounty.Items.Add("County 058")
                Me.chklstCounty.Items.Add("County 059")
            Case 2
                Me.chklstCounty.Items.Clear()
                Me.chklstCounty.Items.Add("County 060")
                Me.chklstCounty.Items.Add("County 061")
                Me.chklstCounty.Items.Add("County 062")
                Me.chklstCounty.Items.Add("County 063")
                Me.chklstCounty.Items.Add("County 064")
                Me.chklstCounty.Items.Add("County 065")
                Me.chklstCounty.Items.Add("County 066")
                Me.chklstCounty.Items.Add("County 067")
                Me.chklstCounty.Items.Add("County 068")
                Me.chklstCounty.Items.Add("County 069")
                Me.chklstCounty.Items.Add("County 070")
                Me.chklstCounty.Items.Add("County 071")
                Me.chklstCounty.Items.Add("County 072")
                Me.chklstCounty.Items.Add("County 073")
                Me.chklstCounty.Items.Add("County 074")
                Me.chklstCounty.Items.Add("County 075")
                Me.chklstCounty.Items.Add("County 076")
                Me.chklstCounty.Items.Add("County 077")
                Me.chklstCounty.Items.Add("County 078")
                Me.chklstCounty.Items.Add("County 079")
                Me.chklstCounty.Items.Add("County 080")
                Me.chklstCounty.Items.Add("County 081")
                Me.chklstCounty.Items.Add("County 082")
                Me.chklstCounty.Items.Add("County 083")
                Me.chklstCounty.Items.Add("County 084")
                Me.chklstCounty.Items.Add("County 085")
                Me.chklstCounty.Items.Add("County 086")
                Me.chklstCounty.Items.Add("County 087")
                Me.chklstCounty.Items.Add("County 088")
                Me.chklstCounty.Items.Add("County 089")
                Me.chklstCounty.Items.Add("County 090")
                Me.chklstCounty.Items.Add("County 091")
                Me.chklstCounty.Items.Add("County 092")
            Case 3
                Me.chklstCounty.Items.Clear()
                Me.chklstCounty.Items.Add("County 093")
                Me.chklstCounty.Items.Add("County 094")
                Me.chklstCounty.Items.Add("County 095")
                Me.chklstCounty.Items.Add("County 096")
                Me.chklstCounty.Items.Add("County 097")
                Me.chklstCounty.Items.Add("County 098")
        End Select

        Me.chklstPostcodeArea.Sorted = True
    End Sub

    ''' <summary>
    ''' Ok handler. Every failed check returns with the form still open and m_szKeywords unchanged.
    ''' Only the special-character case tells the user; an empty keyword box or an empty selection
    ''' returns silently.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Keywords are mandatory: blank or whitespace-only text returns at once, before any
        ' location check.
        If Me.txtKeywords.Text.Trim = String.Empty Then
            Exit Sub
        End If
        ' Removes % and _ before the character scan, so typing them does not trigger the warning.
        ' This stripped copy is used only for validation.
        Dim szKeywords As String = Me.txtKeywords.Text.Replace("%", String.Empty).Replace("_", String.Empty)
        ' Accepts only letters, digits and commas. Spaces, hyphens and the line breaks the
        ' multiline box allows all fail: 'cafe,bar' passes, 'cafe bar' and 'cafe-bar' show the
        ' message, and '50%' passes because its % was stripped. Char.IsLetterOrDigit is
        ' Unicode-aware, so accented letters pass.
        For Each ch As Char In szKeywords
            If Char.IsLetterOrDigit(ch) = False AndAlso ch <> "," Then
                MsgBox("Only keywords can be entered in this search type." + Chr(13) + _
                     "Special characters are not allowed.", MsgBoxStyle.Information, m_szAppProductName)
                Exit Sub
            End If
        Next

        ' Only the visible tab is checked. On the Postcode Area tab at least one area must be
        ' ticked, and on the County tab at least one county. Ticks on the hidden tab neither
        ' satisfy nor block this check, but SelectedPostcodeArea and SelectedCounty still report
        ' them.
        If Me.tabLocation.SelectedIndex = 0 Then
            ' Region
            If Me.chklstPostcodeArea.CheckedItems.Count = 0 Then
                Exit Sub
            End If
        Else
            ' County
            If Me.chklstCounty.CheckedItems.Count = 0 Then
                Exit Sub
            End If
        End If

        ' Stores the trimmed original text, not the stripped copy, so any % or _ the user typed is
        ' kept in m_szKeywords.
        m_szKeywords = Me.txtKeywords.Text.Trim
        ' Hide rather than Close keeps the form and its checklists alive. The caller can still
        ' call SelectedPostcodeArea or SelectedCounty after the dialog ends.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Cancel leaves every tick in place. Only the keywords are cleared, so a caller that queries
    ''' selections anyway still gets them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing the keywords lets the caller tell Cancel from Ok, because Ok only hides the
        ' form after storing non-empty keywords.
        m_szKeywords = String.Empty
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Shown fires after Load has already disabled the controls, so the purchase message appears
    ''' over the visible, disabled form.
    ''' </summary>
    Private Sub frmPostcodeArea_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If modGlobal.m_oLicense.m_eAppEdition <= modGlobal.EApplicationEdition.Standard Then
            ' The license mode picks the wording: a free trial gets one text, and any other mode
            ' at Standard or below gets the other.
            If modGlobal.m_oLicense.m_eLicenseMode = modGlobal.ELicenseMode.FreeTrial Then
                MsgBox("Unable to view more information in Trial edition." + _
                     vbCrLf + "Purchase is required to access this feature.", MsgBoxStyle.Information, m_szAppProductName)
            Else
                MsgBox("Unable to perform search for selected location(s) in Standard edition." + _
                     vbCrLf + "Purchase is required to access this feature.", MsgBoxStyle.Information, m_szAppProductName)
            End If
        End If
        ' Runs for every edition. In editions at or below Standard txtKeywords is disabled, so it
        ' cannot take focus.
        Me.txtKeywords.Focus()
    End Sub

    ''' <summary>
    ''' Ticks (bCheck True) or unticks (False) the preset group named by cboLocation's text, matched
    ''' case-insensitively by lowering it. Only the group's items change and the others keep their
    ''' state, so presets accumulate: Select on Region 2 ticks 8 areas, then Select on Region 3 adds
    ''' 7 more for 15. 'Region 0' and any unlisted text match no case and change nothing.
    ''' </summary>
    Private Sub CheckItemsOnClick(ByVal bCheck As Boolean)
        Select Case Me.cboLocation.Text.ToLower
            ' Region 1 covers every item in the checklist, whatever its name.
            Case "region 1"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                Next
            Case "region 2"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    ' Items are read as Object and compared with string literals through Visual
                    ' Basic's late-bound comparison. A group name with no matching checklist item
                    ' is simply never matched.
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 062" OrElse _
                        szItem = "Postcode Area 064" OrElse _
                        szItem = "Postcode Area 065" OrElse _
                        szItem = "Postcode Area 066" OrElse _
                        szItem = "Postcode Area 067" OrElse _
                        szItem = "Postcode Area 068" OrElse _
                        szItem = "Postcode Area 069" OrElse _
                        szItem = "Postcode Area 063" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 3"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 024" OrElse _
                        szItem = "Postcode Area 028" OrElse _
                        szItem = "Postcode Area 056" OrElse _
                        szItem = "Postcode Area 058" OrElse _
                        szItem = "Postcode Area 075" OrElse _
                        szItem = "Postcode Area 076" OrElse _
                        szItem = "Postcode Area 095" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 4"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 003" OrElse _
                        szItem = "Postcode Area 019" OrElse _
                        szItem = "Postcode Area 030" OrElse _
                        szItem = "Postcode Area 043" OrElse _
                        szItem = "Postcode Area 104" OrElse _
                        szItem = "Postcode Area 119" OrElse _
                        szItem = "Postcode Area 120" OrElse _
                        szItem = "Postcode Area 060" OrElse _
                        szItem = "Postcode Area 078" OrElse _
                        szItem = "Postcode Area 105" OrElse _
                        szItem = "Postcode Area 108" OrElse _
                        szItem = "Postcode Area 118" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 5"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 008" OrElse _
                        szItem = "Postcode Area 010" OrElse _
                        szItem = "Postcode Area 017" OrElse _
                        szItem = "Postcode Area 018" OrElse _
                        szItem = "Postcode Area 022" OrElse _
                        szItem = "Postcode Area 051" OrElse _
                        szItem = "Postcode Area 090" OrElse _
                        szItem = "Postcode Area 089" OrElse _
                        szItem = "Postcode Area 097" OrElse _
                        szItem = "Postcode Area 109" OrElse _
                        szItem = "Postcode Area 112" OrElse _
                        szItem = "Postcode Area 002" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 6"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 006" OrElse _
                        szItem = "Postcode Area 009" OrElse _
                        szItem = "Postcode Area 029" OrElse _
                        szItem = "Postcode Area 033" OrElse _
                        szItem = "Postcode Area 037" OrElse _
                        szItem = "Postcode Area 085" OrElse _
                        szItem = "Postcode Area 106" OrElse _
                        szItem = "Postcode Area 110" OrElse _
                        szItem = "Postcode Area 111" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 7"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 103" OrElse _
                        szItem = "Postcode Area 012" OrElse _
                        szItem = "Postcode Area 015" OrElse _
                        szItem = "Postcode Area 016" OrElse _
                        szItem = "Postcode Area 032" OrElse _
                        szItem = "Postcode Area 047" OrElse _
                        szItem = "Postcode Area 048" OrElse _
                        szItem = "Postcode Area 070" OrElse _
                        szItem = "Postcode Area 072" OrElse _
                        szItem = "Postcode Area 079" OrElse _
                        szItem = "Postcode Area 083" OrElse _
                        szItem = "Postcode Area 091" OrElse _
                        szItem = "Postcode Area 094" OrElse _
                        szItem = "Postcode Area 102" OrElse _
                        szItem = "Postcode Area 115" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 8"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 007" OrElse _
                        szItem = "Postcode Area 026" OrElse _
                        szItem = "Postcode Area 027" OrElse _
                        szItem = "Postcode Area 040" OrElse _
                        szItem = "Postcode Area 041" OrElse _
                        szItem = "Postcode Area 045" OrElse _
                        szItem = "Postcode Area 046" OrElse _
                        szItem = "Postcode Area 055" OrElse _
                        szItem = "Postcode Area 074" OrElse _
                        szItem = "Postcode Area 092" OrElse _
                        szItem = "Postcode Area 101" OrElse _
                        szItem = "Postcode Area 020" OrElse _
                        szItem = "Postcode Area 116" OrElse _
                        szItem = "Postcode Area 121" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            Case "region 9"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 004" OrElse _
                        szItem = "Postcode Area 005" OrElse _
                        szItem = "Postcode Area 011" OrElse _
                        szItem = "Postcode Area 021" OrElse _
                        szItem = "Postcode Area 035" OrElse _
                        szItem = "Postcode Area 059" OrElse _
                        szItem = "Postcode Area 054" OrElse _
                        szItem = "Postcode Area 071" OrElse _
                        szItem = "Postcode Area 080" OrElse _
                        szItem = "Postcode Area 087" OrElse _
                        szItem = "Postcode Area 114" OrElse _
                        szItem = "Postcode Area 117" OrElse _
                        szItem = "Postcode Area 014" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
            ' Region 10 shares ten areas with Region 8 (007, 027, 040, 041, 045, 046, 055, 092,
            ' 116 and 121). Unticking Region 10 therefore also unticks those areas when they were
            ' ticked through Region 8. Area 028 is shared with Region 3 in the same way.
            Case "region 10"
                For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
                    Dim szItem As Object
                    szItem = Me.chklstPostcodeArea.Items(I)
                    If szItem = "Postcode Area 007" OrElse _
                        szItem = "Postcode Area 027" OrElse _
                        szItem = "Postcode Area 028" OrElse _
                        szItem = "Postcode Area 040" OrElse _
                        szItem = "Postcode Area 041" OrElse _
                        szItem = "Postcode Area 045" OrElse _
                        szItem = "Postcode Area 046" OrElse _
                        szItem = "Postcode Area 055" OrElse _
                        szItem = "Postcode Area 092" OrElse _
                        szItem = "Postcode Area 116" OrElse _
                        szItem = "Postcode Area 121" Then
                        Me.chklstPostcodeArea.SetItemChecked(I, bCheck)
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Select All applies only to the current preset. The button is disabled while 'Region 0' is
    ''' chosen.
    ''' </summary>
    Private Sub cmdSelectLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectLocation.Click
        Me.CheckItemsOnClick(True)
    End Sub

    ''' <summary>
    ''' Unticks only the current preset's areas. Unlike Select All, this button stays enabled for
    ''' 'Region 0', where it does nothing.
    ''' </summary>
    Private Sub cmdUnselectLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnselectLocation.Click
        Call Me.CheckItemsOnClick(False)
    End Sub

    ''' <summary>
    ''' Clears every postcode-area tick regardless of the preset combo. County ticks are untouched.
    ''' </summary>
    Private Sub cmdUnselectAllRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnselectAllRegion.Click
        For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
            Me.chklstPostcodeArea.SetItemChecked(I, False)
        Next
    End Sub

    ''' <summary>
    ''' Clears only the ticks of the counties now listed, which are those of the selected country.
    ''' </summary>
    Private Sub cmdUnselectAllCounty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnselectAllCounty.Click
        For I As Integer = 0 To Me.chklstCounty.Items.Count - 1
            Me.chklstCounty.SetItemChecked(I, False)
        Next
    End Sub

    ''' <summary>
    ''' Adds one entry for each ticked postcode area to the caller's dictionary, mapping display
    ''' name to code. The dictionary is filled in place and must not already hold any of these
    ''' names, or Add throws ArgumentException. Unticked items add nothing, so with no ticks the
    ''' dictionary is left as passed.
    ''' </summary>
    Public Sub SelectedPostcodeArea(ByRef dicSelectedPostcodeArea As Dictionary(Of String, String))
        For I As Integer = 0 To Me.chklstPostcodeArea.Items.Count - 1
            If Me.chklstPostcodeArea.GetItemChecked(I) Then
                ' Items(I) is an Object that is converted implicitly to the String key, both for
                ' the new entry and for the lookup. The lookup needs every list name to be a key
                ' of m_dicPostcodeArea.
                dicSelectedPostcodeArea.Add(Me.chklstPostcodeArea.Items(I), m_dicPostcodeArea(Me.chklstPostcodeArea.Items(I)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same contract as SelectedPostcodeArea but for counties. Only counties of the
    ''' selected country can be ticked, so only they are returned, each paired with its code from
    ''' m_dicCounty.
    ''' </summary>
    Public Sub SelectedCounty(ByRef dicSelectedCounty As Dictionary(Of String, String))
        For I As Integer = 0 To Me.chklstCounty.Items.Count - 1
            If Me.chklstCounty.GetItemChecked(I) Then
                ' Throws ArgumentException if the caller's dictionary already holds the county
                ' name, and KeyNotFoundException if a listed name is missing from m_dicCounty.
                dicSelectedCounty.Add(Me.chklstCounty.Items(I), m_dicCounty(Me.chklstCounty.Items(I)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enables Select All only for presets 1 to 10, because CheckItemsOnClick has no group for
    ''' index 0 ('Region 0').
    ''' </summary>
    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        If Me.cboLocation.SelectedIndex > 0 Then
            Me.cmdSelectLocation.Enabled = True
        Else
            Me.cmdSelectLocation.Enabled = False
        End If
    End Sub
End Class
