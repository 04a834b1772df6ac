' Shows a client's stored hardware inventory. Each button reads one or more HTML files from that
' client's Inventory\Hardware folder under Deploy_Status_Dir and puts them in Info_Browser.
' The_Client must be set before the form loads, because the title, the status label and every path
' are built from it. Load clears the browser, and the DocumentCompleted handler then fills an
' empty page with SystemInformation.html when that file exists. The resize handler widens or
' narrows the two rows of buttons in step with the form width.
Namespace SysaTec
Public Class Inventory_HW_Form

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Client folder name under Deploy_Status_Dir. Load and every handler read it, so it must be
    ''' assigned before the form is shown.
    ''' </summary>
    Public The_Client As String
    Private Sub Inventory_HW_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = ("SOLMEREN-Deploy Inventory   -   """ & The_Client & """")

        ' Only BaseBoard.html decides whether inventory counts as available, and its last write
        ' time is shown as the update time for the whole set.
        If My.Computer.FileSystem.FileExists(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "BaseBoard.html") = True Then
            ' LastWriteTime is a Date, turned into text by the string concatenation in the current
            ' culture's format.
            Label.Text = "Hardware Information for " & """" & The_Client & """" & "   Updated: " & My.Computer.FileSystem.GetFileInfo(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "BaseBoard.html").LastWriteTime
        Else
            ' Reached whenever BaseBoard.html is absent, even if other section files exist.
            Label.Text = "No Hardware Information Available for " & """" & The_Client & """"
        End If
        ' This leaves an empty document, which the DocumentCompleted handler replaces with the
        ' system overview if that file exists.
        Info_Browser.DocumentText = Nothing

    End Sub

    Private Sub Enclosure_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enclosure_Button.Click

        ' With On Error Resume Next, a missing or unreadable file makes ReadAllText raise an error
        ' and the assignment is skipped. The browser then keeps the cleared page. Every button
        ' handler below follows this pattern.
        On Error Resume Next
        ' Clearing before reading means a failed read never leaves the previous section on screen.
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SystemEnclosure.html")

    End Sub

    Private Sub BaseBoard_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaseBoard_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "BaseBoard.html")

    End Sub

    Private Sub OnboardDevices_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnboardDevices_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "OnboardDevices.html")

    End Sub

    Private Sub Processor_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Processor_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "Processor.html")

    End Sub

    Private Sub Memory_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Memory_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        ' The four files are joined into one page in this order. Since they are read in a single
        ' statement, a failure on any one of them skips the whole assignment and none of them is
        ' shown.
        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "PhysicalMemoryConfigurations.html") & _
        My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "PhysicalMemory.html") & _
        My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "MemoryDevices.html") & _
        My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "CacheMemory.html")

    End Sub

    Private Sub Storage_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Storage_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "DiskDrive.html")

    End Sub

    Private Sub Network_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Network_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "NetworkAdapterConfiguration.html")

    End Sub

    Private Sub BIOS_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BIOS_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "BIOS.html")

    End Sub

    Private Sub Ports_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ports_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        ' As with memory, the four port files are joined in this order, and one unreadable file
        ' leaves the page empty.
        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "ParallelPort.html") & _
         My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SerialPort.html") & _
         My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SerialPortConfigurations.html") & _
        My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "PortConnector.html")

    End Sub

    Private Sub Modem_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Modem_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "Modem.html")

    End Sub

    Private Sub SoundCard_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundCard_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SoundCard.html")

    End Sub

    Private Sub KeyBoard_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyBoard_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "KeyBoard.html")

    End Sub

    Private Sub Battery_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Battery_Button.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "Battery.html")

    End Sub

    Private Sub Display_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Display_Button.Click

        On Error Resume Next
        ' This clears with an empty string rather than Nothing. The DocumentCompleted check treats
        ' both the same, because VB compares an empty string as equal to Nothing.
        Info_Browser.DocumentText = ""

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "DesktopMonitor.html") & My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "VideoController.html") & My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "VideoResolutions.html")

    End Sub


    ''' <summary>
    ''' Shows the same SystemInformation.html that the DocumentCompleted handler loads when the page
    ''' is empty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next
        Info_Browser.DocumentText = Nothing

        Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SystemInformation.html")

    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs each time the browser finishes loading a document, including the blank one set by Load
    ''' and by each button's clearing step.
    ''' </summary>
    Private Sub Info_Browser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Info_Browser.DocumentCompleted

        'If the browser is empty, show the system overview when it is available
        If Info_Browser.DocumentText = Nothing AndAlso My.Computer.FileSystem.FileExists(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SystemInformation.html") Then
            ' Assigning DocumentText starts a new load that raises this event again. The repeat
            ' stops because the new page is no longer empty.
            Info_Browser.DocumentText = My.Computer.FileSystem.ReadAllText(Deploy_Status_Dir & "\" & The_Client & "\Inventory\Hardware\" & "SystemInformation.html")
        End If
    End Sub

    Private Sub Inventory_HW_Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' The buttons are laid out in two rows; each button's width is adjusted
        ' by the same amount and each button is placed right after its left neighbour.

        ' Smaller width is smaller region to distribute width
        Dim region As Integer = Me.Width
        ' Positive when the form is narrower than its designed width and negative when it is
        ' wider. Each button changes by diff / 8.
        Dim diff As Integer

        ' Calculate the size adjustment of the width
        diff = 857 - region ' 857 is the form width at which the buttons have their designed size
        ' Gap in pixels between one button's right edge and the next button's left edge.
        Dim shrinkoffsetX As Integer = 4 ' Set the value for X offset 

        ' Button1 starts from 83 instead of 100 but changes by the same diff / 8. The / is
        ' floating division, and the result is rounded to Integer on assignment. For example, a
        ' form width of 777 gives diff 80, so Button1 becomes 73 and the others 90. A width of 937
        ' gives diff -80, so the widths become 93 and 110.
        Button1.Width = 83 - (diff / 8)

        ' Each X is the left neighbour's X plus its new width plus the gap, so the neighbour must
        ' already be resized above. Moving a line earlier would place a button from a stale width.
        Enclosure_Button.Location = New Point(Button1.Width + Button1.Location.X + shrinkoffsetX, Enclosure_Button.Location.Y)
        Enclosure_Button.Width = 100 - (diff / 8)

        ' BIOS takes the same X as Enclosure. Every second-row button copies its first-row
        ' partner's X and width, so the two rows stay aligned in columns.
        BIOS_Button.Location = New Point(Button1.Width + Button1.Location.X + shrinkoffsetX, BIOS_Button.Location.Y)
        BIOS_Button.Width = 100 - (diff / 8)

        ' From here on, each column is placed from the first-row button of the column before it.
        BaseBoard_Button.Location = New Point(Enclosure_Button.Width + Enclosure_Button.Location.X + shrinkoffsetX, BaseBoard_Button.Location.Y)
        BaseBoard_Button.Width = 100 - (diff / 8)

        Ports_Button.Location = New Point(Enclosure_Button.Width + Enclosure_Button.Location.X + shrinkoffsetX, Ports_Button.Location.Y)
        Ports_Button.Width = 100 - (diff / 8)

        OnboardDevices_Button.Location = New Point(BaseBoard_Button.Width + BaseBoard_Button.Location.X + shrinkoffsetX, OnboardDevices_Button.Location.Y)
        OnboardDevices_Button.Width = 100 - (diff / 8)

        Modem_Button.Location = New Point(BaseBoard_Button.Width + BaseBoard_Button.Location.X + shrinkoffsetX, Modem_Button.Location.Y)
        Modem_Button.Width = 100 - (diff / 8)

        Processor_Button.Location = New Point(OnboardDevices_Button.Width + OnboardDevices_Button.Location.X + shrinkoffsetX, Processor_Button.Location.Y)
        Processor_Button.Width = 100 - (diff / 8)

        SoundCard_Button.Location = New Point(OnboardDevices_Button.Width + OnboardDevices_Button.Location.X + shrinkoffsetX, SoundCard_Button.Location.Y)
        SoundCard_Button.Width = 100 - (diff / 8)

        Memory_Button.Location = New Point(Processor_Button.Width + Processor_Button.Location.X + shrinkoffsetX, Memory_Button.Location.Y)
        Memory_Button.Width = 100 - (diff / 8)

        KeyBoard_Button.Location = New Point(Processor_Button.Width + Processor_Button.Location.X + shrinkoffsetX, KeyBoard_Button.Location.Y)
        KeyBoard_Button.Width = 100 - (diff / 8)

        Storage_Button.Location = New Point(Memory_Button.Width + Memory_Button.Location.X + shrinkoffsetX, Storage_Button.Location.Y)
        Storage_Button.Width = 100 - (diff / 8)

        Battery_Button.Location = New Point(Memory_Button.Width + Memory_Button.Location.X + shrinkoffsetX, Battery_Button.Location.Y)
        Battery_Button.Width = 100 - (diff / 8)


        ' Network and Display form the eighth and last column. Each of the eight columns changes
        ' by diff / 8, so before rounding the bar's right edge moves by diff, one pixel for each
        ' pixel of form width.
        Network_Button.Location = New Point(Storage_Button.Width + Storage_Button.Location.X + shrinkoffsetX, Network_Button.Location.Y)
        Network_Button.Width = 100 - (diff / 8)

        Display_Button.Location = New Point(Storage_Button.Width + Storage_Button.Location.X + shrinkoffsetX, Display_Button.Location.Y)
        Display_Button.Width = 100 - (diff / 8)


    End Sub


End Class
End Namespace
