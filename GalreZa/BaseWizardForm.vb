''' <summary>
''' Stores visibility and enabled flags for the Cancel, Next and Previous buttons in private Boolean
''' fields, which derived classes read and write only through protected properties. The constructor
''' must call InitializeComponent before any other setup. A CancelButtonDelegate type is declared
''' for handlers that receive a form name.
''' </summary>
Public Class BaseWizardForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Delegate Sub CancelButtonDelegate(ByVal FormName As String)

    ''' <summary>
    ''' Each flag starts as False, so every property returns False until it is set.
    ''' </summary>
    Dim isCancelVisible As Boolean
    Dim isCancelEnabled As Boolean
    Dim isNextVisible As Boolean
    Dim isNextEnabled As Boolean
    Dim isPreviousVisible As Boolean
    Dim isPreviousEnabled As Boolean
    Dim cancelButtonText As String
    Dim titleText As String

    ''' <summary>
    ''' The properties declare no type, so they are Object. A set converts the value to Boolean when
    ''' it is assigned, and a value that cannot convert throws at run time.
    ''' </summary>
    Protected Property CancelVisible()
        Get
            CancelVisible = isCancelVisible
        End Get
        Set(ByVal Value)
            isCancelVisible = Value
        End Set
    End Property
    Protected Property CancelEnabled()
        Get
            CancelEnabled = isCancelEnabled
        End Get
        Set(ByVal Value)
            isCancelEnabled = Value
        End Set
    End Property
    Protected Property NextVisible()
        Get
            NextVisible = isNextVisible
        End Get
        Set(ByVal Value)
            isNextVisible = Value
        End Set
    End Property
    Protected Property NextEnabled()
        Get
            NextEnabled = isNextEnabled
        End Get
        Set(ByVal Value)
            isNextEnabled = Value
        End Set
    End Property
    Protected Property PreviousVisible()
        Get
            PreviousVisible = isPreviousVisible
        End Get
        Set(ByVal Value)
            isPreviousVisible = Value
        End Set
    End Property
    Protected Property PreviousEnabled()
        Get
            PreviousEnabled = isPreviousEnabled
        End Get
        Set(ByVal Value)
            isPreviousEnabled = Value
        End Set
    End Property

End Class
