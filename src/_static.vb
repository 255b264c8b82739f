''' <summary>
''' Holds program-wide constants, licence details and shared state, and provides the program's entry
''' point. The module creates the main form, which main positions and runs. main places the form
''' near the bottom-right of the screen's working area, keeps it hidden, and runs the message loop
''' on it. Once the loop returns, main calls Remove on the form's NotifyIconEx and then disposes the
''' form.
''' </summary>
Module _static
    Public Const scramble1 As String = "Destiny"
    Public Const scramble2 As String = "Prophecy"
    Public Const scramble3 As String = "Enigma"
    Public Const scramble4 As String = "Psalm"
    Public Const scramble5 As String = "Universe"
    Public Const scramble6 As String = "NewBeginning"

    Public Const scrambleKey As String = "AE3"
    Public Const productTag As String = "AE"
    Public Const codeTag As String = "AX"
    Public Const supportedFormats As String = ""

    Friend passwordVar As String
    ''' <summary>
    ''' These are declared without a type, so they are Object.
    ''' </summary>
    Public LicencedTo
    Public company
    Public serialNumber

    Public usePassword As Integer

    Public productURL = "http://www.garbevo.co.uk/productDisplay.asp?id=94"
    Public productOrderURL = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300019758]=1&DELIVERY[300019758]=EML&stylefrom=300019758&backlink=http%3A%2F%2Fwww.garbevo.co.uk&pc=54em3"
    Public productBrief = "Automatic decompression and handling of archives and files"
    Public VersionMajor = 3
    Public VersionMinor = 5
    Public VersionRevision = 0
    Public VersionBuild = "260108"
    Public UpdateID = "AutoExtract 3"
    Public secureMe1 As New security

    ''' <summary>
    ''' Creating the form here lets main read its size before the message loop starts.
    ''' </summary>
    Friend mainForm As New Form1
    Friend quit = False
    Public programReady As Boolean = False
    ''' <summary>
    ''' A VB array bound of 100 gives 101 slots, indexed 0 to 100.
    ''' </summary>
    Public passwords(100) As String

    <STAThread()> _
    Sub main()
        Dim wa As Rectangle = Screen.GetWorkingArea(mainForm)
        ' Leaves a 20-pixel margin from the right and bottom edges; for example, a working area
        ' ending at 1920 and a 300-wide form give an X of 1600.
        mainForm.Location = New Point(wa.Right - mainForm.Width - 20, wa.Bottom - mainForm.Height - 20)
        mainForm.Hide()
        Application.Run(mainForm)
        ' Runs only after Application.Run returns.
        mainForm.NotifyIconEx.Remove()
        mainForm.Dispose()

    End Sub

End Module
