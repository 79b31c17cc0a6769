''' <summary>
''' Keeps six shared boolean settings cached in memory and stored through App under fixed property
''' names. initialize loads each one once, using True when the stored property is missing. Each
''' property setter updates its cached field and writes it through to App immediately. SaveAll
''' writes all six at once, loading them first if needed. Getters read only the cache, so they
''' return False until initialize or a setter has run.
''' </summary>
Public class Info
    Private shared gShowError As Boolean
    Private shared gShowWarning As boolean
    Private shared gShowInfo As boolean
    Private shared gShowBackLogComplete As boolean
    Private shared gShowShutdown As boolean
    Private shared gShowAbnormalTermination As boolean
    ''' <summary>
    ''' Only initialize sets this flag, so a setter call before initialize does not stop the later
    ''' load.
    ''' </summary>
    Private shared gInitialized As Boolean = False
    
    Shared Property showError() As Boolean
    get
        Return gShowError
    End get
    Set(ByVal Value As Boolean)

        gShowError = Value
        ' Used before initialize, this value is kept when initialize later runs, because it is
        ' already stored.
        App.setBoolProperty("ShowError", Value)

    End Set
    End Property
    
    Shared Property showAbnormalTermination() As Boolean
    get
        Return gShowAbnormalTermination
    End get
    Set (Byval Value As Boolean)
        gShowAbnormalTermination = Value
        App.setBoolProperty("ShowAbnormalTermination", Value)
    End Set
    End Property
    
    Shared Property showWarning() As boolean
    get
        Return gShowWarning
    end get
    Set (Byval Value As Boolean)
        gShowWarning = Value
        App.setBoolProperty("ShowWarning", Value)
    End Set
    End Property
    
    Shared Property showInfo() As boolean
    get
        Return gShowInfo
    end get
    Set (Byval Value As Boolean)
        gShowInfo = Value
        App.setBoolProperty("ShowInfo", Value)
    End Set
    End Property
    
    Shared Property showBackLogComplete() As boolean
    get
        Return gShowBackLogComplete
    end get
    Set (Byval Value As Boolean)
        gShowBackLogComplete = Value
        App.setBoolProperty("ShowBackLogComplete", Value)
    End Set
    End Property
    
    Shared Property showShutDown() As boolean
    get
        ' VB names ignore case, so gShowShutDown is the same field as gShowShutdown.
        Return gShowShutDown
    end get
    Set (Byval Value As Boolean)
        gShowShutDown = Value
        App.setBoolProperty("ShowShutDown", Value)
    End Set
    End Property

    Public Shared Sub initialize()
        ' After the first load, later calls keep the cached values even if the stored properties
        ' change elsewhere.
        If gInitialized Then Return
        gShowError = app.getBoolProperty("ShowError", True)
        gShowAbnormalTermination = app.getBoolProperty("ShowAbnormalTermination", True)
        gShowWarning = app.getBoolProperty("ShowWarning", True)
        gShowInfo = app.getBoolProperty("ShowInfo", True)
        gShowShutdown = app.getBoolProperty("ShowShutDown", True)
        gShowBackLogComplete = app.getBoolProperty("ShowBackLogComplete", True)
        gInitialized = True
    End Sub
    
    Public Shared Sub SaveAll()
        ' Loading first means an early SaveAll writes the stored or default True values back, not
        ' the unloaded False fields.
        initialize()
        app.setBoolProperty("ShowError", gShowError)
        app.setBoolProperty("ShowAbnormalTermination", gShowAbnormalTermination)
        app.setBoolProperty("ShowWarning", gShowWarning)
        app.setBoolProperty("ShowInfo", gShowInfo)
        app.setBoolProperty("ShowShutDown", gShowShutdown)
        app.setBoolProperty("ShowBackLogComplete", gShowBackLogComplete)
    End Sub
End Class
