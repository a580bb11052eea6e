''' <summary>
''' Holds six values describing one program: five strings and one integer. Each public property
''' reads and writes its own private field directly, with no validation, trimming or change
''' notification. Callers fill the object by assigning properties in any order and read them back
''' unchanged. Strings never assigned stay Nothing, and the integer stays 0.
''' </summary>
Public Class InstalledProgram

    Private software_name As String
    Private install_location As String
    Private app_publisher As String
    Private app_version As String
    ''' <summary>
    ''' Backs IconIndex, not a property named after the field, and stays 0 until it is assigned.
    ''' </summary>
    Private app_icon As Integer
    Private uninstall_string As String

    Public Property SoftwareName() As String
        Get
            Return software_name
        End Get
        Set(ByVal value As String)
            software_name = value
        End Set
    End Property

    Public Property InstallLocation() As String
        Get
            Return install_location
        End Get
        Set(ByVal value As String)
            install_location = value
        End Set
    End Property

    Public Property Publisher() As String
        Get
            Return app_publisher
        End Get
        Set(ByVal value As String)
            app_publisher = value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return app_version
        End Get
        Set(ByVal value As String)
            app_version = value
        End Set
    End Property

    Public Property UninstallString() As String
        Get
            Return uninstall_string
        End Get
        Set(ByVal value As String)
            uninstall_string = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer, including negatives, is stored and returned unchanged.
    ''' </summary>
    Public Property IconIndex() As Integer
        Get
            Return app_icon
        End Get
        Set(ByVal value As Integer)
            app_icon = value
        End Set
    End Property


End Class
