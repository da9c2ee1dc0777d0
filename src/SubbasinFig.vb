''' <summary>
''' Stores the command settings for one subbasin: two integer identifiers, a type string, three-slot
''' integer arrays for the route, reservoir, PP and PPI commands, and a list of add-command records.
''' The Add methods fill a command array slot by slot. The properties and the public fields expose
''' the same arrays by reference, so a caller that edits a returned array changes this object's
''' state directly.
''' </summary>
Public Class SubbasinFig

#Region "Class Variables"

    Public mSubbasin As Integer
    Public mSubbasinR As Integer
    Public mSubType As String
    ''' <summary>
    ''' Upper bound 2 gives each command array three slots, indices 0 to 2; no method here fills
    ''' mRouteCommand, so it changes only through the field or RouteCommand.
    ''' </summary>
    Public mRouteCommand(2) As Integer
    Public mResCommand(2) As Integer
    Public mPPCommand(2) As Integer
    Public mPPICommand(2) As Integer
    ''' <summary>
    ''' Elements can still be edited in place as AddCommandList(i).Hyd_Stor, because indexing an
    ''' array yields the element itself.
    ''' </summary>
    Structure mAddCommand
        Dim Hyd_Stor As Integer
        Dim Hyd_Num1 As Integer
        Dim Hyd_Num2 As Integer
    End Structure
    ''' <summary>
    ''' Upper bound 99 gives 100 records, all zero until set.
    ''' </summary>
    Public mAddCommandList(99) As mAddCommand

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Writes into whatever array mResCommand currently refers to, so if ResCommand was set to an
    ''' array shorter than three, this throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub AddRes(ByVal Hyd_Stor As Integer, ByVal Res_Num As Integer, ByVal Hyd_Num As Integer)
        mResCommand(0) = Hyd_Stor
        mResCommand(1) = Res_Num
        mResCommand(2) = Hyd_Num
    End Sub

    Public Sub AddPP(ByVal Cmd As Integer, ByVal Hyd_Stor As Integer, ByVal File_Num As Integer)
        mPPCommand(0) = Cmd
        mPPCommand(1) = Hyd_Stor
        mPPCommand(2) = File_Num
    End Sub

    ''' <summary>
    ''' Same slot order as AddPP, but fills the separate mPPICommand array.
    ''' </summary>
    Public Sub AddPPI(ByVal Cmd As Integer, ByVal Hyd_Stor As Integer, ByVal File_Num As Integer)
        mPPICommand(0) = Cmd
        mPPICommand(1) = Hyd_Stor
        mPPICommand(2) = File_Num
    End Sub

#End Region

#Region "Public Properties"

    Property Subbasin() As Integer
        Get
            Return mSubbasin
        End Get
        Set(ByVal value As Integer)
            mSubbasin = value
        End Set
    End Property

    Property SubbasinR() As Integer
        Get
            Return mSubbasinR
        End Get
        Set(ByVal value As Integer)
            mSubbasinR = value
        End Set
    End Property

    Property SubType() As String
        Get
            Return mSubType
        End Get
        Set(ByVal value As String)
            mSubType = value
        End Set
    End Property

    ''' <summary>
    ''' No copy is made in either direction, so the stored array and the caller's array are the same
    ''' object.
    ''' </summary>
    Property RouteCommand() As Integer()
        Get
            Return mRouteCommand
        End Get
        Set(ByVal value As Integer())
            mRouteCommand = value
        End Set
    End Property

    Property ResCommand() As Integer()
        Get
            Return mResCommand
        End Get
        Set(ByVal value As Integer())
            mResCommand = value
        End Set
    End Property

    Property PPCommand() As Integer()
        Get
            Return mPPCommand
        End Get
        Set(ByVal value As Integer())
            mPPCommand = value
        End Set
    End Property

    Property PPICommand() As Integer()
        Get
            Return mPPICommand
        End Get
        Set(ByVal value As Integer())
            mPPICommand = value
        End Set
    End Property

    Property AddCommandList() As mAddCommand()
        Get
            Return mAddCommandList
        End Get
        Set(ByVal value As mAddCommand())
            mAddCommandList = value
        End Set
    End Property
#End Region

End Class
