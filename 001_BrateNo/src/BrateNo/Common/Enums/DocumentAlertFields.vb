Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' MelriBex Specific
    ''' </summary>
    Public Enum DocumentAlertFields
        ''' <summary>
        ''' None is 0 with an empty label. The legal members share names with MelriBexFields but
        ''' not values (City is 4 here, 600 there), so never cast between them.
        ''' </summary>
        <Description("")> None
        <Description("Grantor")> Grantor
        <Description("Grantee")> Grantee
        <Description("Assessor\Parcel")> Parcel
        <Description("Legal: City")> City
        <Description("Legal: Subdivision")> Subdivision
        <Description("Legal: Lot")> Lot
        <Description("Legal: Block")> Block
        <Description("Legal: Township")> Township
        <Description("Legal: Section")> Section
        <Description("Legal: Range")> Range
        <Description("Legal: Legal Description")> LegalDescription
        <Description("Legal: Abstract Number")> AbstractNumber
        <Description("Legal: Survey Name")> SurveyName
        <Description("Legal: Custom 1")> Custom1
        <Description("Legal: Custom 2")> Custom2
        <Description("Legal: Custom 3")> Custom3
    End Enum
End Namespace
