Imports Microsoft.Win32
Imports log4net
Imports System.IO

''' <summary>
''' Program entry point; holds the settings read once at startup and the single main form.
''' </summary>
Public Class Labeler
    Inherits System.ComponentModel.Component

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub _
       InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region

    Private Shared mApplication As Labeler

    Private mMainForm As fMain
    'member variable for readonlyproperty ClipArtPath
    Private Shared _clipArtPath As String
    'member variable for readonlyproperty UserGuidePath
    Private Shared _userGuidePath As String
    'member variable for readonlyproperty Isregistered
    Private Shared _Isregistered As Boolean
    Public Shared log As ILog = LogManager.GetLogger("LabelLog.Log")

    <STAThread()> Public Shared Sub Main()
        ' Logging is set up first so that later startup steps can log. A relative file name
        ' resolves against the current directory.
        log4net.Config.DOMConfigurator.Configure(New FileInfo("TheLabeler.Exe.Config"))

        Dim fSplash As New fSplash
        fSplash.lblProgress.Text = "Loading The Labeler. Please wait..."
        ' Forces a paint now, because no message loop runs until Application.Run.
        fSplash.Update()
        fSplash.Show()
        fSplash.TopMost = True
        fSplash.Update()

        mApplication = New Labeler()

        'get Clipart Path from registry
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\DorneNix\TheLabeler\Clipart", True)
        ' A missing key leaves an empty path, so callers must treat "" as not set.
        If key Is Nothing Then
            _clipArtPath = ""
        Else
            _clipArtPath = key.GetValue("Path", "")
            key.Close()
        End If

        'get UserGuide Path from registry
        key = Registry.CurrentUser.OpenSubKey("Software\DorneNix\TheLabeler\UserGuide", True)
        If key Is Nothing Then
            _userGuidePath = ""
        Else
            _userGuidePath = key.GetValue("Path", "")
            key.Close()
        End If

        'check if the program is registered
        key = Registry.LocalMachine.OpenSubKey("Software\DorneNix", True)

        ' This runs before the Try below, so an exception here is not shown in the message box.
        If key Is Nothing Then 'key doesn't exist
            _Isregistered = False
            key = Registry.LocalMachine.OpenSubKey("Software", True)
            key.CreateSubKey("DorneNix")
        Else
            Dim value As String = key.GetValue("Registered", "")
            ' Only the exact text "True" counts as registered; any other value leaves the flag
            ' False.
            If value = "True" Then
                'registered
                _Isregistered = True
            End If
            key.Close()
        End If
        key.Close()
        'end of check if the program is registered

        mApplication.mMainForm = New fMain()

        Try
            'Make a directory called "Labels" to save labels in the installation path
            If (Directory.Exists(Application.StartupPath & "\Labels") = False) Then
                Directory.CreateDirectory(Application.StartupPath & "\Labels")
            End If
            'show main form after splash -- when the form is loaded
            mApplication.mMainForm.Show()
            mApplication.mMainForm.Update()
            ' Pumps messages until the main form reports it has loaded, so the splash stays up
            ' until then. If bIsLoaded is never set, startup never continues.
            While mApplication.mMainForm.bIsLoaded = False
                Application.DoEvents()
            End While

            fSplash.Hide()
            fSplash.Close()

            'check if the product is registered
            If Not _Isregistered Then
                InitActiveLock()
            End If
            ' Runs the message loop on the already shown form and returns when it closes.
            Application.Run(Labeler.MainForm)
        Catch excp As Exception
            MessageBox.Show(excp.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Appends OS details, e.g. "Saved" becomes "Saved Platform: Win32NT 6.1.0". The last number is
    ''' Revision, not Build.
    ''' </summary>
    Public Shared Function LogMessage(ByVal msg As String, ByVal bIsError As Boolean)
        msg = msg & " Platform: " & System.Environment.OSVersion.Platform.ToString & _
         " " & System.Environment.OSVersion.Version.Major & "." & _
         System.Environment.OSVersion.Version.Minor & "." & _
         System.Environment.OSVersion.Version.Revision

        'Write the initial log statement
        If bIsError Then
            log.Error(msg)
        Else
            log.Info(msg)
        End If
    End Function
    Public Shared ReadOnly Property MainForm() As fMain
        Get
            ' Returns Nothing if Main has not created the instance yet.
            If (mApplication Is Nothing) Then
                Return Nothing
            End If
            Return mApplication.mMainForm
        End Get
    End Property
    Public Shared ReadOnly Property Isregistered() As Boolean
        Get
            Return _Isregistered
        End Get
    End Property
    Public Shared ReadOnly Property ClipArtPath() As String
        Get
            Return _clipArtPath
        End Get
    End Property
    Public Shared ReadOnly Property UserGuidePath() As String
        Get
            Return _userGuidePath
        End Get
    End Property

    ''' <summary>
    ''' Hands a URL or a document to the desktop. Mono's Process.Start no longer does that on Linux,
    ''' so there it goes to xdg-open, the desktop's opener.
    ''' </summary>
    Public Shared Sub OpenOnDesktop(ByVal sTarget As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & sTarget & """")
        Else
            Process.Start(sTarget)
        End If
    End Sub

    Private Shared Sub InitActiveLock()
    End Sub

    Private Shared WriteOnly Property FunctionalitiesEnabled() As Boolean
        Set(ByVal Value As Boolean)
            If (Value = False) Then
            End If
        End Set
    End Property

    Private Shared Function AppPath() As String
        Return Application.StartupPath
    End Function

End Class
