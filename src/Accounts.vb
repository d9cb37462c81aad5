Imports System
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' Exposes each stored account column of the base _tblAccounts as an override that only adds
''' component-model attributes, so a PropertyGrid bound to an instance shows the values grouped
''' under categories with captions and help text. Every getter and setter forwards straight to
''' MyBase, so nothing here validates or changes a value. The display attributes affect only
''' designer tools such as the grid, and code that sets a property directly bypasses them. The
''' last five overrides forward the base's query and schema settings without any grid
''' attributes.
''' </summary>
Public Class Accounts
    Inherits _tblAccounts

    ''' <summary>
    ''' ReadOnly(True) only stops the grid from editing the value; the setter below still
    ''' forwards any assignment to the base, so code can still change the ID.
    ''' </summary>
    <Browsable(True), Category("Account General"), DisplayName("(ID)"), _
        Description("A value used by the system to uniquely identify the ad"), [ReadOnly](True)> Public Overrides Property FldID() As Integer
        Get
            Return MyBase.FldID
        End Get
        Set(ByVal Value As Integer)
            MyBase.FldID = Value
        End Set
    End Property

    ''' <summary>
    ''' The first and last name share one category, so the grid shows them together under that
    ''' heading.
    ''' </summary>
    <Browsable(True), Category("Account Holder Name"), DisplayName("First Name"), _
        Description("First name of the account holder")> Public Overrides Property FldFirstName() As String
        Get
            Return MyBase.FldFirstName
        End Get
        Set(ByVal Value As String)
            MyBase.FldFirstName = Value
        End Set
    End Property

    <Browsable(True), Category("Account Holder Name"), DisplayName("Last Name"), _
        Description("Last name of the account holder")> Public Overrides Property FldLastName() As String
        Get
            Return MyBase.FldLastName
        End Get
        Set(ByVal Value As String)
            MyBase.FldLastName = Value
        End Set
    End Property

    ''' <summary>
    ''' This login address and the public address further down both use the caption "Email" and
    ''' are told apart only by category, so the grid's alphabetical view, which drops category
    ''' headings, shows two identical "Email" rows.
    ''' </summary>
    <Browsable(True), Category("Login Info"), DisplayName("Email"), _
        Description("Email account used for login")> Public Overrides Property FldEmail() As String
        Get
            Return MyBase.FldEmail
        End Get
        Set(ByVal Value As String)
            MyBase.FldEmail = Value
        End Set
    End Property

    ''' <summary>
    ''' PasswordPropertyText(True) makes the grid mask the text as it is shown and typed, but
    ''' the getter still returns the plain string, so anything that reads the property directly
    ''' sees the real password.
    ''' </summary>
    <Browsable(True), Category("Login Info"), DisplayName("Password"), _
        Description("Password used for login - You will need it to modify or delete your ad in the future"), _
        PasswordPropertyText(True)> Public Overrides Property FldPassword() As String
        Get
            Return MyBase.FldPassword
        End Get
        Set(ByVal Value As String)
            MyBase.FldPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' No format is checked here, so whatever text the grid accepts is handed to the base as
    ''' is.
    ''' </summary>
    <Browsable(True), Category("Contact Info"), DisplayName("Phone Number"), _
        Description("Phone Number of the account holder")> Public Overrides Property FldPhoneNumber() As String
        Get
            Return MyBase.FldPhoneNumber
        End Get
        Set(ByVal Value As String)
            MyBase.FldPhoneNumber = Value
        End Set
    End Property

    <Browsable(True), Category("Contact Info"), DisplayName("SKYPE"), _
        Description("Skype user name of the account holder - optional")> Public Overrides Property FldSkype() As String
        Get
            Return MyBase.FldSkype
        End Get
        Set(ByVal Value As String)
            MyBase.FldSkype = Value
        End Set
    End Property

    <Browsable(True), Category("Public Info"), DisplayName("Email"), _
        Description("Your public email displayed on Talvavex.com")> Public Overrides Property FldAdsEmail() As String
        Get
            Return MyBase.FldAdsEmail
        End Get
        Set(ByVal Value As String)
            MyBase.FldAdsEmail = Value
        End Set
    End Property

    ''' <summary>
    ''' The public phone is a separate value from the contact phone above, and setting one never
    ''' copies into the other.
    ''' </summary>
    <Browsable(True), Category("Public Info"), DisplayName("Phone"), _
        Description("Your public phone number displayed on the posting")> Public Overrides Property FldAdsPhoneNumber() As String
        Get
            Return MyBase.FldAdsPhoneNumber
        End Get
        Set(ByVal Value As String)
            MyBase.FldAdsPhoneNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the following Boolean flags appear in the grid as a True/False drop-down, with
    ''' the description shown as help text for the selected row.
    ''' </summary>
    <Browsable(True), Category("Public Info"), DisplayName("Recieve SMS"), _
        Description("Specifies whether you prefer to recieve SMS about your ad or not")> Public Overrides Property FldRecieveSms() As Boolean
        Get
            Return MyBase.FldRecieveSms
        End Get
        Set(ByVal Value As Boolean)
            MyBase.FldRecieveSms = Value
        End Set
    End Property

    <Browsable(True), Category("Account Info"), DisplayName("Agent"), _
        Description("Specifies whether account holder is an agent or not")> Public Overrides Property FldAgent() As Boolean
        Get
            Return MyBase.FldAgent
        End Get
        Set(ByVal Value As Boolean)
            MyBase.FldAgent = Value
        End Set
    End Property

    ''' <summary>
    ''' The anti-spam flag shares the "Account Info" category with the agent flag above and the
    ''' hide flag below.
    ''' </summary>
    <Browsable(True), Category("Account Info"), DisplayName("Anti-Spam"), _
        Description("Do NOT contact me offering services or anything of a commercial nature")> Public Overrides Property FldAntiSpam() As Boolean
        Get
            Return MyBase.FldAntiSpam
        End Get
        Set(ByVal Value As Boolean)
            MyBase.FldAntiSpam = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here links this flag to the public email value: both are held independently, so
    ''' any hiding must happen where the data is used.
    ''' </summary>
    <Browsable(True), Category("Account Info"), DisplayName("Hide My Info"), _
        Description("If specified YES, your email address will not be displayed on the posting, users will email you using a form on the site")> Public Overrides Property FldHideMyInfo() As Boolean
        Get
            Return MyBase.FldHideMyInfo
        End Get
        Set(ByVal Value As Boolean)
            MyBase.FldHideMyInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' The remaining overrides forward the base's query and schema settings unchanged and carry
    ''' no grid attributes.
    ''' </summary>
    Public Overrides Property QuerySource() As String
        Get
            Return MyBase.QuerySource
        End Get
        Set(ByVal Value As String)
            MyBase.QuerySource = Value
        End Set
    End Property

    Public Overrides Property MappingName() As String
        Get
            Return MyBase.MappingName
        End Get
        Set(ByVal Value As String)
            MyBase.MappingName = Value
        End Set
    End Property

    Public Overrides Property SchemaTableView() As String
        Get
            Return MyBase.SchemaTableView
        End Get
        Set(ByVal Value As String)
            MyBase.SchemaTableView = Value
        End Set
    End Property

    Public Overrides Property SchemaStoredProcedure() As String
        Get
            Return MyBase.SchemaStoredProcedure
        End Get
        Set(ByVal Value As String)
            MyBase.SchemaStoredProcedure = Value
        End Set
    End Property

    ''' <summary>
    ''' As with the other settings, the getter returns MyBase.SchemaGlobal and the setter
    ''' replaces it; nothing in this class reads these five settings itself.
    ''' </summary>
    Public Overrides Property SchemaGlobal() As String
        Get
            Return MyBase.SchemaGlobal
        End Get
        Set(ByVal Value As String)
            MyBase.SchemaGlobal = Value
        End Set
    End Property
End Class
