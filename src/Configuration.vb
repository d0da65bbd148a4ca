''' <summary>
''' Holds the application's user settings in memory: the constructor loads its values from
''' My.Settings and Save writes them back. Each property is typed Object but stores into a typed
''' field, so assignments convert implicitly and a value that cannot convert throws at the setter.
''' The constructor goes through the property setters, so the lower limits on ImageSize and
''' EnlargePct also apply to values read from storage. ResetToDefaults works on My.Settings directly
''' and leaves any existing instance unchanged, so a new Configuration must be built afterwards to
''' see the defaults.
''' </summary>
Public Class Configuration
    Private strImagePoolDirectory As String
    Private intImageSize As Integer
    Private boolRemoveFromCamera As Boolean
    Private strDatabasePath As String
    Private boolUseMechanic As Boolean
    Private strMechanicCompanyDirectory As String
    Private strMechanicAppDirectory As String
    Private strImageDirectory As String
    Private clrSelectionColour As Color
    Private boolDisplayTopBanner As Boolean
    Private strTopBannerText As String
    Private boolDisplayLeftBanner As Boolean
    Private boolDisplayRightBanner As Boolean
    Private intEnlargePct As Integer
    Private boolThumbnailsOnly As Boolean
    Private boolFirstTime As Boolean
    ''' <summary>
    ''' Neither read in the constructor nor written by Save, so it starts at the DateTime default
    ''' and lasts only as long as the instance.
    ''' </summary>
    Private dtLastRun As DateTime

    Public Property ImagePoolDirectory() As Object
        Get
            Return strImagePoolDirectory
        End Get
        Set(ByVal value As Object)
            strImagePoolDirectory = value
        End Set
    End Property

    Public Property ImageSize() As Object
        Get
            Return intImageSize
        End Get
        Set(ByVal value As Object)
            ' Zero or a negative value becomes 100, e.g. 0 gives 100 and 150 stays 150. IIf
            ' evaluates both branches before choosing, which does no harm here since both are
            ' plain values.
            intImageSize = IIf(value > 0, value, 100)
        End Set
    End Property

    Public Property RemoveFromCamera() As Object
        Get
            Return boolRemoveFromCamera
        End Get
        Set(ByVal value As Object)
            boolRemoveFromCamera = value
        End Set
    End Property

    Public Property DatabasePath() As Object
        Get
            Return strDatabasePath
        End Get
        Set(ByVal value As Object)
            strDatabasePath = value
        End Set
    End Property

    Public Property UseMechanic() As Object
        Get
            Return boolUseMechanic
        End Get
        Set(ByVal value As Object)
            boolUseMechanic = value
        End Set
    End Property

    Public Property MechanicCompanyDirectory() As Object
        Get
            Return strMechanicCompanyDirectory
        End Get
        Set(ByVal value As Object)
            strMechanicCompanyDirectory = value
        End Set
    End Property

    Public Property MechanicAppDirectory() As Object
        Get
            Return strMechanicAppDirectory
        End Get
        Set(ByVal value As Object)
            strMechanicAppDirectory = value
        End Set
    End Property

    Public Property ImageDirectory() As Object
        Get
            Return strImageDirectory
        End Get
        Set(ByVal value As Object)
            strImageDirectory = value
        End Set
    End Property

    Public Property SelectionColour() As Object
        Get
            Return clrSelectionColour
        End Get
        Set(ByVal value As Object)
            ' Unboxes to Color, so assigning anything other than a Color value throws
            ' InvalidCastException rather than converting.
            clrSelectionColour = CType(value, System.Drawing.Color)
        End Set
    End Property

    Public Property DisplayTopBanner() As Object
        Get
            Return boolDisplayTopBanner
        End Get
        Set(ByVal value As Object)
            boolDisplayTopBanner = value
        End Set
    End Property

    Public Property TopBannerText() As Object
        Get
            Return strTopBannerText
        End Get
        Set(ByVal value As Object)
            strTopBannerText = value
        End Set
    End Property

    Public Property DisplayLeftBanner() As Object
        Get
            Return boolDisplayLeftBanner
        End Get
        Set(ByVal value As Object)
            boolDisplayLeftBanner = value
        End Set
    End Property

    Public Property DisplayRightBanner() As Object
        Get
            Return boolDisplayRightBanner
        End Get
        Set(ByVal value As Object)
            boolDisplayRightBanner = value
        End Set
    End Property

    ' EnlargePct represents how big to scale the image following user selection, in percentage.
    ' Note: a value less than 70 is raised to 70.
    Public Property EnlargePct() As Object
        Get
            Return intEnlargePct
        End Get
        Set(ByVal value As Object)
            intEnlargePct = value
            ' There is no upper limit: 250 is kept as 250, while 40 is stored as 70.
            If intEnlargePct < 70 Then intEnlargePct = 70
        End Set
    End Property

    Public Property ThumbnailsOnly() As Object
        Get
            Return boolThumbnailsOnly
        End Get
        Set(ByVal value As Object)
            boolThumbnailsOnly = value
        End Set
    End Property

    ' Desc: Determine if this is the first run since the last clear-down
    Public Property FirstTime() As Object
        Get
            Return boolFirstTime
        End Get

        Set(ByVal value As Object)
            ' ResetToDefaults stores True for this setting, and a change made here reaches storage
            ' only when Save is called.
            boolFirstTime = value
        End Set
    End Property

    Public Property LastRun() As Object
        Get
            Return dtLastRun
        End Get
        Set(ByVal value As Object)
            dtLastRun = value
        End Set
    End Property

    ' Desc: Common constructor used to populate properties with the saved settings.
    Public Sub New()
        ' Values are assigned through the properties rather than the fields, so the ImageSize and
        ' EnlargePct limits apply to stored values, e.g. a saved EnlargePct of 50 loads as 70.
        Me.ImagePoolDirectory = My.Settings.strImagePoolDirectory
        Me.ImageSize = My.Settings.intImageSize
        Me.RemoveFromCamera = My.Settings.blnRemoveFromCamera
        Me.DatabasePath = My.Settings.strDatabasePath
        Me.UseMechanic = My.Settings.blnUseMechanic
        Me.MechanicCompanyDirectory = My.Settings.strMechanicCompanyDirectory
        Me.ImageDirectory = My.Settings.strImageDirectory
        Me.SelectionColour = My.Settings.clrSelectColour
        Me.DisplayTopBanner = My.Settings.boolDisplayTopBanner
        Me.DisplayLeftBanner = My.Settings.boolDisplayLeftBanner
        Me.DisplayRightBanner = My.Settings.boolDisplayRightBanner
        Me.TopBannerText = My.Settings.strTopBannerText
        Me.EnlargePct = My.Settings.intEnlargePct
        Me.ThumbnailsOnly = My.Settings.boolThumbnailsOnly
        Me.FirstTime = My.Settings.boolFirstTime
        Me.MechanicAppDirectory = My.Settings.strMechanicAppDirectory
    End Sub

    ' Desc:     Saves the current configuration properties to the settings.
    Public Sub Save()
        ' The first two lines read the fields and the rest read the properties; both give the same
        ' values, since every getter returns its field unchanged.
        My.Settings.strImagePoolDirectory = strImagePoolDirectory
        My.Settings.intImageSize = intImageSize
        My.Settings.blnRemoveFromCamera = Me.RemoveFromCamera
        My.Settings.strDatabasePath = Me.DatabasePath
        My.Settings.blnUseMechanic = Me.UseMechanic
        My.Settings.strMechanicCompanyDirectory = Me.MechanicCompanyDirectory
        My.Settings.strImageDirectory = Me.ImageDirectory
        My.Settings.clrSelectColour = Me.SelectionColour
        My.Settings.boolDisplayTopBanner = Me.DisplayTopBanner
        My.Settings.boolDisplayLeftBanner = Me.DisplayLeftBanner
        My.Settings.boolDisplayRightBanner = Me.DisplayRightBanner
        My.Settings.strTopBannerText = Me.TopBannerText
        My.Settings.intEnlargePct = Me.EnlargePct
        My.Settings.boolThumbnailsOnly = Me.ThumbnailsOnly
        My.Settings.boolFirstTime = Me.FirstTime
        My.Settings.strMechanicAppDirectory = Me.MechanicAppDirectory
        ' Writes the settings to the user's configuration store; until this call the values above
        ' exist only in memory.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shared, so it needs no instance. An existing instance whose Save runs later will overwrite
    ''' these defaults with its own values.
    ''' </summary>
    Public Shared Sub ResetToDefaults()
        My.Settings.strImagePoolDirectory = String.Empty
        My.Settings.intImageSize = 100
        My.Settings.blnRemoveFromCamera = False
        My.Settings.strDatabasePath = String.Empty
        My.Settings.blnUseMechanic = False
        My.Settings.strMechanicCompanyDirectory = String.Empty
        My.Settings.strImageDirectory = String.Empty
        My.Settings.clrSelectColour = Color.Red
        My.Settings.boolDisplayTopBanner = False
        My.Settings.boolDisplayLeftBanner = True
        My.Settings.boolDisplayRightBanner = True
        My.Settings.strTopBannerText = String.Empty
        My.Settings.intEnlargePct = 90
        My.Settings.boolThumbnailsOnly = True
        My.Settings.boolFirstTime = True
        My.Settings.strMechanicAppDirectory = String.Empty
        My.Settings.Save()
    End Sub

    ' Desc: Saves the current settings.
    Public Sub TimeStampLastRun()
        ' Persists whatever My.Settings currently holds, not this object's fields, so Save is the
        ' call that copies property changes into storage.
        My.Settings.Save()
    End Sub

    ' Returns true if customer is using the Mechanic Application and has given a path
    ' to its directory.
    Public Function UsingMechanicApplication() As Boolean
        ' And does not short-circuit, so both sides are always evaluated; the result is True only
        ' when UseMechanic is True and the directory is not empty.
        Return UseMechanic And MechanicAppDirectory <> String.Empty
    End Function

End Class
