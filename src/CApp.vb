''' <summary>
''' Reads assembly-level metadata and exposes the application's name and version helpers.
''' AssemblyAttributeInfo captures the executing assembly once in its constructor. Each of its
''' properties asks that assembly for one attribute type and returns the text of the first match. If
''' the attribute is missing, GetCustomAttributes returns an empty array and indexing element 0
''' throws IndexOutOfRangeException. CApp offers shared accessors for the app-title constants, a
''' spaced-out title, the version built from My.Application.Info, and the assembly name;
''' getAssemblyTitle is the one instance member.
''' </summary>
Public Class AssemblyAttributeInfo
      Private m_AsmInfo As System.Reflection.Assembly

      Public Sub New()
            ' GetExecutingAssembly returns the assembly that holds this class, which is not
            ' necessarily the entry executable if this code is compiled into a library.
            m_AsmInfo = System.Reflection.Assembly.GetExecutingAssembly()
      End Sub


      Public ReadOnly Property Title() As String
            Get
                  Dim aTitle As _
                      System.Reflection.AssemblyTitleAttribute()

                  ' The False argument skips attributes inherited through the type hierarchy;
                  ' assembly attributes are read as declared on this assembly alone.
                  aTitle = CType(m_AsmInfo.GetCustomAttributes( _
                      GetType(System.Reflection.AssemblyTitleAttribute), _
                      False), System.Reflection.AssemblyTitleAttribute())
                  Return aTitle(0).Title
            End Get
      End Property

      Public ReadOnly Property Description() As String
            Get
                  Dim aDescr As _
                      System.Reflection.AssemblyDescriptionAttribute()

                  aDescr = CType(m_AsmInfo.GetCustomAttributes( _
                      GetType(System.Reflection.AssemblyDescriptionAttribute), _
                      False), System.Reflection.AssemblyDescriptionAttribute())
                  Return aDescr(0).Description
            End Get
      End Property

      Public ReadOnly Property Company() As String
            Get
                  Dim aCompany As _
                      System.Reflection.AssemblyCompanyAttribute()

                  aCompany = CType(m_AsmInfo.GetCustomAttributes( _
                      GetType(System.Reflection.AssemblyCompanyAttribute), _
                      False), System.Reflection.AssemblyCompanyAttribute())
                  Return aCompany(0).Company
            End Get
      End Property

      Public ReadOnly Property Product() As String
            Get
                  Dim aProduct As _
                      System.Reflection.AssemblyProductAttribute()

                  aProduct = CType(m_AsmInfo.GetCustomAttributes( _
                      GetType(System.Reflection.AssemblyProductAttribute), _
                      False), System.Reflection.AssemblyProductAttribute())
                  Return aProduct(0).Product
            End Get
      End Property

      Public ReadOnly Property Copyright() As String
            Get
                  Dim aCopyright As _
                      System.Reflection.AssemblyCopyrightAttribute()

                  aCopyright = CType(m_AsmInfo.GetCustomAttributes( _
                      GetType(System.Reflection.AssemblyCopyrightAttribute), _
                      False), System.Reflection.AssemblyCopyrightAttribute())
                  Return aCopyright(0).Copyright
            End Get
      End Property

      Public ReadOnly Property Trademark() As String
            Get
                  Dim aTradeMark As _
                      System.Reflection.AssemblyTrademarkAttribute()

                  aTradeMark = CType(m_AsmInfo.GetCustomAttributes( _
                      GetType(System.Reflection.AssemblyTrademarkAttribute), _
                      False), System.Reflection.AssemblyTrademarkAttribute())
                  Return aTradeMark(0).Trademark
            End Get
      End Property

End Class

Public Class CApp

    ''' <summary>
    ''' APP_TITLE and APP_TITLE_SELVERIX hold the same text, so getAppName and getAppName_selverix
    ''' return equal strings.
    ''' </summary>
    Const APP_TITLE As String = "SelveRix"
    Const APP_TITLE_SENSELINK As String = "SenseLink"
    Const APP_TITLE_SELVERIX As String = "SelveRix"


    ''' <summary>
    ''' Shared by the whole process; no code in this class changes it from its False default.
    ''' </summary>
    Public Shared appActivated As Boolean = False

    ''' <summary>
    ''' Declared without an As clause, so callers receive the string typed as Object; the same holds
    ''' for the next three functions.
    ''' </summary>
    Public Shared Function getAppName_selverix()
        Return APP_TITLE_SELVERIX
    End Function

    Public Shared Function getAppName_senselink()
        Return APP_TITLE_SENSELINK
    End Function

    Public Shared Function getAppName()
        Return APP_TITLE
    End Function

    ''' <summary>
    ''' Appends a space after every character, including the last, so a three-letter title "ABC"
    ''' becomes "A B C " with a trailing space and double the length.
    ''' </summary>
    Public Shared Function getAppName_wide()
        Dim strApp As String = ""
        For Each c As Char In CApp.getAppName
            strApp &= c & " "
        Next
        Return strApp
    End Function

    Public Shared Function getAppVersion() As String
        Dim appVersion As Version = My.Application.Info.Version()
        Dim sVersion As String = _
            String.Format("{0}.{1}.{2}.{3}", appVersion.Major, _
            appVersion.Minor, _
            appVersion.Build, _
            appVersion.Revision)
        appVersion = Nothing
        Return sVersion
    End Function

    ''' <summary>
    ''' Unlike the shared members, this needs a CApp instance. It builds a new AssemblyAttributeInfo
    ''' on every call and throws when no title attribute exists.
    ''' </summary>
    Public Function getAssemblyTitle() As String
        Dim o_AsmInfo As New AssemblyAttributeInfo
        Return o_AsmInfo.Title
    End Function

    Public Shared Function getAssembylName() As String
        Return My.Application.Info.AssemblyName()
    End Function

End Class
