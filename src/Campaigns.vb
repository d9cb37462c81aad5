Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' Exposes each campaign column of the base _tblCampaigns as an override that only adds
''' component-model attributes, so a PropertyGrid bound to an instance shows the values grouped
''' under categories with captions and help text. Every getter and setter forwards straight to MyBase.
''' </summary>
Public Class Campaigns
    Inherits _tblCampaigns

    ''' <summary>
    ''' How often a campaign posts; FldSchedule holds the member's number.
    ''' </summary>
    Public Enum Schedules
        ''' <summary>
        ''' Daily is 0, Weekly 1, BiWeekly 2 and Monthly 3 by declaration order. frmCreateCampaigns
        ''' fills cboSchedule from Enum.GetNames, so the list index is the stored number, and
        ''' inserting a member anywhere but the end would shift what stored schedules mean.
        ''' </summary>
        Daily
        Weekly
        BiWeekly
        Monthly
    End Enum

    ''' <summary>
    ''' The grid won't edit it, yet code can still set it. frmCreateCampaigns reads it after Save to
    ''' get the ID that the campaign's link rows carry.
    ''' </summary>
    <Browsable(True), Category("Campaign General"), DisplayName("(ID)"), _
        Description("A value used by the system to uniquely identify the campaign"), [ReadOnly](True)> Public Overrides Property FldID() As Integer
        Get
            Return MyBase.FldID
        End Get
        Set(ByVal Value As Integer)
            MyBase.FldID = Value
        End Set
    End Property

    <Browsable(True), Category("Campaign General"), DisplayName("Title"), _
        Description("Title of the campaign")> Public Overrides Property FldTitle() As String
        Get
            Return MyBase.FldTitle
        End Get
        Set(ByVal Value As String)
            MyBase.FldTitle = Value
        End Set
    End Property

    <Browsable(True), Category("Campaign General"), DisplayName("Description"), _
        Description("Description of the campaign")> Public Overrides Property FldDescription() As String
        Get
            Return MyBase.FldDescription
        End Get
        Set(ByVal Value As String)
            MyBase.FldDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' Saved as a date with no time, and frmCreateCampaigns refuses an end date earlier than this
    ''' one. The same day for both passes.
    ''' </summary>
    <Browsable(True), Category("Campaign Period"), DisplayName("Start Date"), _
        Description("First day the campaign posts")> Public Overrides Property FldStartDate() As DateTime
        Get
            Return MyBase.FldStartDate
        End Get
        Set(ByVal Value As DateTime)
            MyBase.FldStartDate = Value
        End Set
    End Property

    <Browsable(True), Category("Campaign Period"), DisplayName("End Date"), _
        Description("Last day the campaign posts")> Public Overrides Property FldEndDate() As DateTime
        Get
            Return MyBase.FldEndDate
        End Get
        Set(ByVal Value As DateTime)
            MyBase.FldEndDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the time of day is used. frmCreateCampaigns saves the save day's date plus hour and
    ''' minute, so 14:30:45 picked is stored as 14:30, and on load it puts that time onto the
    ''' current day.
    ''' </summary>
    <Browsable(True), Category("Campaign Schedule"), DisplayName("Submission Time"), _
        Description("Time of day the campaign posts")> Public Overrides Property FldSubmissionTime() As DateTime
        Get
            Return MyBase.FldSubmissionTime
        End Get
        Set(ByVal Value As DateTime)
            MyBase.FldSubmissionTime = Value
        End Set
    End Property

    ''' <summary>
    ''' frmCreateCampaigns saves cboSchedule's index here. On load it keeps Daily when the stored
    ''' number is outside the list.
    ''' </summary>
    <Browsable(True), Category("Campaign Schedule"), DisplayName("Schedule"), _
        Description("How often the campaign posts: 0 = daily, 1 = weekly, 2 = every two weeks, 3 = every four weeks")> Public Overrides Property FldSchedule() As Integer
        Get
            Return MyBase.FldSchedule
        End Get
        Set(ByVal Value As Integer)
            MyBase.FldSchedule = Value
        End Set
    End Property

    ''' <summary>
    ''' On load frmCreateCampaigns clamps it into 0..the box's Maximum, e.g. -5 shows as 0, and
    ''' saving writes that clamped value back.
    ''' </summary>
    <Browsable(True), Category("Campaign Schedule"), DisplayName("Minutes Between Posts"), _
        Description("Minutes to wait between two postings of the campaign")> Public Overrides Property FldIntervalBetweenPosts() As Integer
        Get
            Return MyBase.FldIntervalBetweenPosts
        End Get
        Set(ByVal Value As Integer)
            MyBase.FldIntervalBetweenPosts = Value
        End Set
    End Property
End Class
