Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' Exposes each ad column of the base _tblAds as an override that only adds component-model
''' attributes, so a PropertyGrid bound to an instance shows the values grouped under categories
''' with captions and help text. Every getter and setter forwards straight to MyBase.
''' </summary>
Public Class Ads
    Inherits _tblAds

    ''' <summary>
    ''' How the price is meant; FldFrequency holds the member's number as text ("0" or "1").
    ''' </summary>
    Public Enum PriceFrequency
        ''' <summary>
        ''' pw is 0 and pcm is 1 by declaration order, the numbers the Frequency description gives;
        ''' frmCreateAds relies on cboFrequency listing its choices in this same order, so
        ''' reordering the members would change what stored rows mean.
        ''' </summary>
        pw
        pcm
    End Enum

    ''' <summary>
    ''' ReadOnly(True) only stops editing in a PropertyGrid, and the setter still passes any value
    ''' to the base. The parentheses in "(ID)" sort it ahead of the lettered captions when the grid
    ''' lists properties alphabetically.
    ''' </summary>
    <Browsable(True), Category("Ad General"), DisplayName("(ID)"), _
        Description("A value used by the system to uniquely identify the ad"), [ReadOnly](True)> Public Overrides Property FldID() As Integer
        Get
            Return MyBase.FldID
        End Get
        Set(ByVal Value As Integer)
            MyBase.FldID = Value
        End Set
    End Property

    <Browsable(True), Category("Ad General"), DisplayName("Title"), _
        Description("Title of the ad")> Public Overrides Property FldTitle() As String
        Get
            Return MyBase.FldTitle
        End Get
        Set(ByVal Value As String)
            MyBase.FldTitle = Value
        End Set
    End Property

    <Browsable(True), Category("Ad General"), DisplayName("Description"), _
        Description("Text of the ad")> Public Overrides Property FldDescription() As String
        Get
            Return MyBase.FldDescription
        End Get
        Set(ByVal Value As String)
            MyBase.FldDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' frmCreateAds saves the text box's text as typed, so a blank box gives an empty address.
    ''' </summary>
    <Browsable(True), Category("Ad General"), DisplayName("YouTube URL"), _
        Description("Address of a YouTube video shown with the ad - optional")> Public Overrides Property FldYouTubeURL() As String
        Get
            Return MyBase.FldYouTubeURL
        End Get
        Set(ByVal Value As String)
            MyBase.FldYouTubeURL = Value
        End Set
    End Property

    <Browsable(True), Category("Location"), DisplayName("Postcode"), _
        Description("Postcode of the property")> Public Overrides Property FldLocation() As String
        Get
            Return MyBase.FldLocation
        End Get
        Set(ByVal Value As String)
            MyBase.FldLocation = Value
        End Set
    End Property

    <Browsable(True), Category("Location"), DisplayName("Location Required"), _
        Description("Location the ad asks for")> Public Overrides Property FldLocationRequired() As String
        Get
            Return MyBase.FldLocationRequired
        End Get
        Set(ByVal Value As String)
            MyBase.FldLocationRequired = Value
        End Set
    End Property

    ''' <summary>
    ''' When loading, frmCreateAds caps a stored value at the price box's Maximum, and Save writes
    ''' back whatever the box then holds.
    ''' </summary>
    <Browsable(True), Category("Price"), DisplayName("Price (Pounds)"), _
        Description("Price in pounds")> Public Overrides Property FldPricePounds() As Decimal
        Get
            Return MyBase.FldPricePounds
        End Get
        Set(ByVal Value As Decimal)
            MyBase.FldPricePounds = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the enum number as text: frmCreateAds saves CStr(SelectedIndex), so choosing pcm
    ''' stores "1". On load, a value that isn't a number in the list's range leaves the default pw.
    ''' </summary>
    <Browsable(True), Category("Price"), DisplayName("Frequency"), _
        Description("How the price is meant: 0 = per week, 1 = per calendar month")> Public Overrides Property FldFrequency() As String
        Get
            Return MyBase.FldFrequency
        End Get
        Set(ByVal Value As String)
            MyBase.FldFrequency = Value
        End Set
    End Property

    ''' <summary>
    ''' frmCreateAds saves only the date part and refuses to save when the end date falls before
    ''' this one. A null column keeps the form's default of today.
    ''' </summary>
    <Browsable(True), Category("Availability"), DisplayName("Available From"), _
        Description("Date the property is available from")> Public Overrides Property FldStartDate() As DateTime
        Get
            Return MyBase.FldStartDate
        End Get
        Set(ByVal Value As DateTime)
            MyBase.FldStartDate = Value
        End Set
    End Property

    ''' <summary>
    ''' A new ad defaults to a month after today. The same day as the start date passes the check,
    ''' since only an earlier day is refused.
    ''' </summary>
    <Browsable(True), Category("Availability"), DisplayName("Available To"), _
        Description("Date the property is available to")> Public Overrides Property FldEndDate() As DateTime
        Get
            Return MyBase.FldEndDate
        End Get
        Set(ByVal Value As DateTime)
            MyBase.FldEndDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds a zero-based list index as text, e.g. the third choice stores "2". frmCreateAds'
    ''' SetChoice ignores a stored value that isn't numeric or lies outside 0 to Items.Count - 1.
    ''' FldHouseType, FldNumOfBedrooms and FldRoomType follow the same rule.
    ''' </summary>
    <Browsable(True), Category("Property"), DisplayName("Contract Type"), _
        Description("Number of the contract type in the site's list, counted from 0")> Public Overrides Property FldContractType() As String
        Get
            Return MyBase.FldContractType
        End Get
        Set(ByVal Value As String)
            MyBase.FldContractType = Value
        End Set
    End Property

    <Browsable(True), Category("Property"), DisplayName("House Type"), _
        Description("Number of the house type in the site's list, counted from 0")> Public Overrides Property FldHouseType() As String
        Get
            Return MyBase.FldHouseType
        End Get
        Set(ByVal Value As String)
            MyBase.FldHouseType = Value
        End Set
    End Property

    <Browsable(True), Category("Property"), DisplayName("Bedrooms"), _
        Description("Number of the bedrooms choice in the site's list, counted from 0")> Public Overrides Property FldNumOfBedrooms() As String
        Get
            Return MyBase.FldNumOfBedrooms
        End Get
        Set(ByVal Value As String)
            MyBase.FldNumOfBedrooms = Value
        End Set
    End Property

    <Browsable(True), Category("Property"), DisplayName("Room Type"), _
        Description("Number of the room type in the site's list, counted from 0")> Public Overrides Property FldRoomType() As String
        Get
            Return MyBase.FldRoomType
        End Get
        Set(ByVal Value As String)
            MyBase.FldRoomType = Value
        End Set
    End Property

    ''' <summary>
    ''' As a Short the value is limited to -32768..32767. frmCreateAds clamps a stored value into
    ''' 0..nudAge.Maximum on load and saves CShort of the box.
    ''' </summary>
    <Browsable(True), Category("Preferences"), DisplayName("Age"), _
        Description("Preferred age of the tenant")> Public Overrides Property FldAge() As Short
        Get
            Return MyBase.FldAge
        End Get
        Set(ByVal Value As Short)
            MyBase.FldAge = Value
        End Set
    End Property

    ''' <summary>
    ''' A null column shows as unchecked in frmCreateAds, and saving then writes False.
    ''' </summary>
    <Browsable(True), Category("Preferences"), DisplayName("Couples"), _
        Description("Specifies whether couples are welcome or not")> Public Overrides Property FldCouples() As Boolean
        Get
            Return MyBase.FldCouples
        End Get
        Set(ByVal Value As Boolean)
            MyBase.FldCouples = Value
        End Set
    End Property
End Class
