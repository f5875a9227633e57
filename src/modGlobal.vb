Namespace Global.YelloCore
    ''' <summary>
    ''' Program-wide state read by the forms: the licence, its edition and mode, and the product
    ''' name used as message box caption. Sub Main starts the program with the Add Criteria dialog.
    ''' </summary>
    Public Module modGlobal
        ''' <summary>
        ''' Editions in ascending order; forms compare them by order against Standard.
        ''' </summary>
        Public Enum EApplicationEdition
            Trial
            Standard
            Professional
        End Enum

        Public Enum ELicenseMode
            FreeTrial
            Registered
        End Enum

        ''' <summary>
        ''' The program's licence. It starts unlicensed: the lowest edition in FreeTrial mode.
        ''' </summary>
        Public Class CLicense
            Public m_eAppEdition As EApplicationEdition = EApplicationEdition.Trial
            Public m_eLicenseMode As ELicenseMode = ELicenseMode.FreeTrial
        End Class

        Public m_oLicense As New CLicense
        Public m_szAppProductName As String = Application.ProductName

        ''' <summary>
        ''' Shows the Add Criteria dialog. After Ok (non-empty m_szKeywords) writes the keywords,
        ''' then each ticked postcode area and county with its code, one a line; after Cancel
        ''' writes nothing.
        ''' </summary>
        <STAThread()> _
        Public Sub Main()
            Application.EnableVisualStyles()
            Dim frmCriteria As New YelloUK1.frmPostcodeArea
            frmCriteria.ShowDialog()
            If frmCriteria.m_szKeywords <> String.Empty Then
                Console.WriteLine(frmCriteria.m_szKeywords)
                Dim dicSelected As New Dictionary(Of String, String)
                frmCriteria.SelectedPostcodeArea(dicSelected)
                frmCriteria.SelectedCounty(dicSelected)
                For Each kvpSelected As KeyValuePair(Of String, String) In dicSelected
                    Console.WriteLine(kvpSelected.Key & vbTab & kvpSelected.Value)
                Next
            End If
        End Sub
    End Module
End Namespace
