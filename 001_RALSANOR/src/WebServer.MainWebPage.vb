' Builds the main HTML page for one request and returns it as a StringBuilder, and Option Compare
' Text makes the string `=` and `<>` tests in it case-insensitive. ServeWebPage first builds the
' login form fragment. It then works out five permission flags from the Levels bit mask and the
' configured passwords, and writes the head, an optional hotSpots script and the body. The flags
' decide which sections go out: the listen-live player, the client connection table, the stream
' information table, the file explorer, the update-method toggle and the reboot button. Every
' value is read at request time from this class's fields and from Main and its virtual scanner
' panels, so the page shows state as it was at that moment.
Option Compare Text

Imports System.Text
Imports System.Web
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO
Imports System.Net.WebSockets

Partial Public Class WebServer
    Implements IDisposable

#Region "Serve Web Page"

    ''' <summary>
    ''' Levels is a bit mask whose bits 1, 2, 4, 8 and 16 match the five "Logged In" labels written
    ''' below: audio stream, scanner monitor, scanner control, folders and files, and super user. A
    ''' Levels of 0 writes no status lines, and every permission flag is then left to the
    ''' blank-password tests.
    ''' </summary>
    Private Function ServeWebPage(cHTTPRequestHeaders1 As HTTPRequestHeaders, Levels As Integer) As StringBuilder
        ' html_2 holds only the login form and its status lines. Its content depends on Levels
        ' alone, so it is built first and spliced into the body later, inside div_login.
        Dim html_2 As New StringBuilder
        html_2.Append("                <form>" & vbCrLf)
        html_2.Append("                    <span id='span1'>Password&nbsp;&nbsp;</span>" & vbCrLf)
        ' maxlength makes the browser refuse typing past 28 characters in this box, and
        ' autocomplete gives the browser a hint about stored credentials.
        html_2.Append("                    <span id='span2'><input id='input1' type='password' name='password' autocomplete='password' maxlength='28'/></span>" & vbCrLf)
        ' type='button' stops the form from submitting by itself, so login and logout both go
        ' through the page script's submitForm with a string that names the action.
        html_2.Append("                    <span id='span3'><input id='input2' type='button' name='login' value='Log In' onclick=""submitForm('login')""/></span>" & vbCrLf)
        html_2.Append("                    <span id='span5'><input id='input3' type='button' name='logout' value='Log Out' onclick=""submitForm('logout')""/></span>" & vbCrLf)

        ' line becomes True once any status line is written. The first line gets span4 on its
        ' "Logged In:" label and every later line gets span12, so the stylesheet can style the
        ' first label differently from the rest.
        Dim line As Boolean
        ' Worked case: Levels = 6 (2 + 4) skips this block, writes the monitor line with span4 and
        ' then the control line with span12.
        If (Levels And 1) <> 0 Then
            ' Bit 1 is checked first, so when it is set it is always the line that carries the
            ' span4 label.
            html_2.Append("                    <br><span id='span4'>Logged In:</span> <span id='span4'>Serve Audio Stream</span>" & vbCrLf)
            line = True
        End If
        ' Bit 2 is the scanner monitor login. Its label class depends on whether the audio stream
        ' line came before it.
        If (Levels And 2) <> 0 Then
            If line = False Then
                html_2.Append("                    <br><span id='span4'>Logged In:</span> <span id='span4'>Serve Scanner Monitor Mode</span>" & vbCrLf)
            Else
                html_2.Append("                    <br><span id='span12'>Logged In:</span> <span id='span4'>Serve Scanner Monitor Mode</span>" & vbCrLf)
            End If
            line = True
        End If
        ' Bit 4 is the scanner control login. The same first-or-later rule picks span4 or span12.
        If (Levels And 4) <> 0 Then
            If line = False Then
                html_2.Append("                    <br><span id='span4'>Logged In:</span> <span id='span4'>Serve Scanner Control Mode</span>" & vbCrLf)
            Else
                html_2.Append("                    <br><span id='span12'>Logged In:</span> <span id='span4'>Serve Scanner Control Mode</span>" & vbCrLf)
            End If
            line = True
        End If
        ' Bit 8 is the folders and files login. The "&" in the label is written raw, and browsers
        ' show it as a plain ampersand because it does not start a named entity here.
        If (Levels And 8) <> 0 Then
            If line = False Then
                html_2.Append("                    <br><span id='span4'>Logged In:</span> <span id='span4'>Serve Folders & Files</span>" & vbCrLf)
            Else
                html_2.Append("                    <br><span id='span12'>Logged In:</span> <span id='span4'>Serve Folders & Files</span>" & vbCrLf)
            End If
            line = True
        End If
        ' Bit 16 is the super user login. It is checked last, so its line always comes at the
        ' bottom of the list.
        If (Levels And 16) <> 0 Then
            If line = False Then
                html_2.Append("                    <br><span id='span4'>Logged In:</span> <span id='span4'>Super User</span>" & vbCrLf)
            Else
                html_2.Append("                    <br><span id='span12'>Logged In:</span> <span id='span4'>Super User</span>" & vbCrLf)
            End If
            line = True
        End If

        ' The form closes after the status lines, which keeps them in the same block as the
        ' password box and the buttons.
        html_2.Append("                </form>" & vbCrLf)

        ' Each flag starts False and only its own test below can set it; nothing later in the
        ' method clears any of them.
        Dim Monitor_OK As Boolean = False
        Dim ScannerMonitor_OK As Boolean = False
        Dim ScannerControl_OK As Boolean = False
        Dim FoldersFiles_OK As Boolean = False
        Dim SuperUser_OK As Boolean = False

        'For Monitor_OK, either AudioStreamPassword is blank or Monitor password was passed
        If Not (_AudioStreamPassword <> String.Empty AndAlso (Levels And 1) = 0 AndAlso
            (_AudioStreamPassword <> String.Empty OrElse _ScannerMonitorPassword <> String.Empty) AndAlso
            ((Levels And 2) = 0 AndAlso (Levels And 4) = 0)) _
            OrElse (Levels And 16) <> 0 Then
            ' Monitor_OK ends up True when the audio stream password is blank or when Levels has
            ' bit 1, 2, 4 or 16 set; the middle password test repeats a condition already
            ' required. Example: with a password set, Levels = 8 leaves the bracket True, so Not
            ' gives False, and with no bit 16 the flag stays False. Levels = 24 sets it through
            ' bit 16.
            Monitor_OK = True
        End If

        ' The Not covers the whole bracket, so ScannerMonitor_OK is True when the scanner monitor
        ' password is blank or bit 2, 4 or 16 is set. Example: with a password set, Levels = 1
        ' leaves it False.
        If Not (_ScannerMonitorPassword <> String.Empty AndAlso (Levels And 2) = 0 AndAlso
            (Levels And 4) = 0) OrElse (Levels And 16) <> 0 Then
            ScannerMonitor_OK = True
        End If

        ' Scanner control has no blank-password shortcut: only bit 4 or bit 16 enables it,
        ' whatever the passwords hold.
        If (Levels And 4) <> 0 OrElse (Levels And 16) <> 0 Then
            ScannerControl_OK = True
        End If

        'Folders and Files Logic
        If _ServFolder.Trim <> String.Empty Then
            ' Runs only when _ServFolder has non-whitespace text. Inside, the flag is set when the
            ' folder password is blank or bit 8 or 16 is set. So a blank folder setting keeps the
            ' explorer off even for Levels = 16.
            If Not (_FileFolderPassword <> String.Empty AndAlso (Levels And 8) = 0) OrElse (Levels And 16) <> 0 Then
                FoldersFiles_OK = True
            End If
        End If

        'Super User User Connections
        If (Levels And 16) <> 0 Then
            ' SuperUser_OK mirrors bit 16 alone. It gates the connection table, the poll/push
            ' toggle and the reboot box.
            SuperUser_OK = True
        End If

        Dim Mute As String = String.Empty
        ' Boolean.ToString gives "True" or "False", and ToLower turns that into the JavaScript
        ' literals "true" and "false" that go into the ws_main.js path.
        Mute = Main.VirtualScanner1.Mute_CheckBox.Checked.ToString.ToLower

        ' sb receives the full document in output order. html_2 is copied into it once the body
        ' reaches the login container.
        Dim sb As New StringBuilder
        sb.Append("<!DOCTYPE html>" & vbCrLf)
        sb.Append("<html lang='en'>" & vbCrLf)
        ' Appending an empty string plus vbCrLf only writes a blank line to lay out the source,
        ' and has no effect on rendering.
        sb.Append("" & vbCrLf)
        sb.Append("<head>" & vbCrLf)
        ' The charset declaration tells the browser to decode the page as UTF-8.
        sb.Append("    <meta http-equiv='content-type' content='text/html; charset=UTF-8'>" & vbCrLf)
        ' X-UA-Compatible asks Internet Explorer to use its newest document mode, falling back to
        ' the listed older modes.
        sb.Append("    <meta http-equiv='X-UA-Compatible' content='IE=edge,IE=10,IE=9,IE=8'>" & vbCrLf)
        ' Trim is used only for the blank test: a title of spaces falls back to the fixed title,
        ' and a non-blank title is written untrimmed and unencoded.
        If _HtmlHeadTitle.Trim = String.Empty Then
            sb.Append("    <title>ProScan Web Server</title>" & vbCrLf)
        Else
            sb.Append("    <title>" & _HtmlHeadTitle & "</title>" & vbCrLf)
        End If

        'Favorite (Tab) Icon
        sb.Append("    <link rel='icon' href='data:image/x-icon;base64," & GetFavoriteIcon() & "' type='image/x-icon'/>" & vbCrLf)

        'Style Sheets
        sb.Append("    <link rel='stylesheet' type='text/css' href='style1.css'/>" & vbCrLf)
        ' The script tag after jQuery requests ws_main.js with page state packed into its path,
        ' joined by commas in this order: scanner monitor flag, scanner control flag, radio type
        ' name, Levels as a number, mute state, GetKnobFocused(), vertical mode. Example: monitor
        ' on, control off, Levels 2, unmuted, horizontal gives
        ' "ws_main.js/true,false,<type>,2,false,<knob>,false". Adding or reordering a field
        ' changes that path. The favicon above is a data URI, so GetFavoriteIcon must return
        ' base64 text.
        sb.Append("    <link rel='stylesheet' type='text/css' href='popup.css'/>" & vbCrLf)
        'jQuery
        sb.Append("    <script type='text/javascript' src='https://code.jquery.com/jquery-3.7.1.js'></script>" & vbCrLf)

        'Javascript Primary Functions (But Not Explorer JS)
        sb.Append("    <script type='text/javascript' src='ws_main.js/" & ScannerMonitor_OK.ToString.ToLower & "," & ScannerControl_OK.ToString.ToLower & "," & Main._RadioType.ToString & "," &
                  Levels & "," & Mute & "," & GetKnobFocused() & "," & Main.VerticalMode.ToString.ToLower & "'></script>" & vbCrLf)

        'Explorer JS Programs
        If FoldersFiles_OK = True Then
            'Explorer CSS Style Sheet
            sb.Append("    <link rel='stylesheet' type='text/css' href='style_explorer.css'/>" & vbCrLf)

            'Explorer Folders and Files Primary Functions
            sb.Append("    <script type='text/javascript' src='ws_serv_folders_files.js'></script>" & vbCrLf)
            'jQuery
            sb.Append("    <script type='text/javascript' src='ws_script_jq.js'></script>" & vbCrLf)
            'jQuery table-sorter
            sb.Append("    <script type='text/javascript' src='ws_tablesorter.js'></script>" & vbCrLf)
            'jQuery splitter
            sb.Append("    <script type='text/javascript' src='ws_splitter.js'></script>" & vbCrLf)
            'jQuery dynatree
            sb.Append("    <script type='text/javascript' src='ws_dynatree.js'></script>" & vbCrLf)
        End If
        'Icecast MP3 Player
        sb.Append("    <script type='text/javascript' src='icecast-metadata-player-1.17.13.main.min.js'></script>" & vbCrLf)
        ' Above this line, the explorer stylesheet and its four scripts are included only when
        ' FoldersFiles_OK is True, while the audio player library loads for every visitor.
        sb.Append("</head>" & vbCrLf)

        ' The hotSpots array is emitted only for users allowed to control the scanner. Each entry
        ' pairs a control id with the coordinate string of that control's shape on the virtual
        ' scanner panel.
        If ScannerControl_OK = True Then
            sb.Append("<script>" & vbCrLf)
            ' hotSpots is declared with var at the top level of a classic script, so it becomes a
            ' global other page scripts can read; with no matching case it stays an empty array.
            sb.Append("    var hotSpots = [];" & vbCrLf)
            ' Radio types are grouped by the panel class that draws them. A type named in no case
            ' below adds nothing, and so does a case whose panel object is Nothing.
            Select Case Main._RadioType
                Case Main.RadioType.BC250D, Main.RadioType.BC296D
                    ' In this group, buttons 1 to 4 and 20 to 23 are measured with GetCoordsCircle
                    ' and 5 to 19 with GetCoordsRect, so circle and rectangle entries sit side by
                    ' side in one array.
                    If Main.VirtualScanner1 IsNot Nothing AndAlso Main.VirtualScanner1.Keypad_A1 IsNot Nothing Then
                        ' The id string must equal the control's name so the client can match the
                        ' hotspot to ScannerButtonN.
                        sb.Append("    hotSpots.push({id: 'ScannerButton1', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton2', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton3', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton3) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton4', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton4) & "'});" & vbCrLf)
                        ' From button 5 the shape changes to rectangles, up to button 19.
                        sb.Append("    hotSpots.push({id: 'ScannerButton5', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton5) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton6', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton6) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton7', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton7) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton8', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton8) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton9', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton9) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton10', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton10) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton11', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton11) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton12', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton12) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton13', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton13) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton14', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton14) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton15', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton15) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton16', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton16) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton17', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton17) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton18', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton18) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton19', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton19) & "'});" & vbCrLf)
                        ' Buttons 20 to 23 return to circle coordinates.
                        sb.Append("    hotSpots.push({id: 'ScannerButton20', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton20) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton21', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton21) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton22', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton22) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton23', coords: '" & GetCoordsCircle(Main.VirtualScanner1.Keypad_A1.ScannerButton23) & "'});" & vbCrLf)
                    End If
                Case Main.RadioType.BC780XLT, Main.RadioType.BC785D, Main.RadioType.BC796D
                    ' This group uses the same keypad object as the previous case but measures all
                    ' 23 buttons as rectangles.
                    If Main.VirtualScanner1 IsNot Nothing AndAlso Main.VirtualScanner1.Keypad_A1 IsNot Nothing Then
                        sb.Append("    hotSpots.push({id: 'ScannerButton1', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton2', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton3', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton3) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton4', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton4) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton5', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton5) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton6', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton6) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton7', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton7) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton8', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton8) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton9', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton9) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton10', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton10) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton11', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton11) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton12', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton12) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton13', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton13) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton14', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton14) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton15', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton15) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton16', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton16) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton17', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton17) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton18', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton18) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton19', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton19) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton20', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton20) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton21', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton21) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton22', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton22) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton23', coords: '" & GetCoordsRect(Main.VirtualScanner1.Keypad_A1.ScannerButton23) & "'});" & vbCrLf)
                    End If
                Case Main.RadioType.BCT15, Main.RadioType.BCT15X, Main.RadioType.BR330T, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396T, Main.RadioType.BCD396XT,
        Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.BC125AT, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN,
        Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                    ' The front panel groups use a different panel object from the keypad groups,
                    ' with the same null guard applied to it.
                    If Main.VirtualScanner1 IsNot Nothing AndAlso Main.VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                        sb.Append("    hotSpots.push({id: 'ScannerButton1', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton2', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton3', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton3) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton4', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton4) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton5', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton5) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton6', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton6) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton7', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton7) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton8', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton8) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton9', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton9) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton10', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton10) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton11', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton11) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton12', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton12) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton13', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton13) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton14', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton14) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton15', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton15) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton16', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton16) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton17', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton17) & "'});" & vbCrLf)
                        ' Buttons 18 and 19 are pushed only in vertical mode. The same
                        ' Main.VerticalMode value goes to ws_main.js, so the client knows which
                        ' layout these coordinates belong to.
                        If Main.VerticalMode = True Then
                            sb.Append("    hotSpots.push({id: 'ScannerButton18', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton18) & "'});" & vbCrLf)
                            sb.Append("    hotSpots.push({id: 'ScannerButton19', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton19) & "'});" & vbCrLf)
                        End If
                        ' A second check on the same radio type adds button 20 only for the listed
                        ' subset of this group.
                        Select Case Main._RadioType
                            Case Main.RadioType.BCD160DN, Main.RadioType.BC125AT, Main.RadioType.UBCD160DN, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                                sb.Append("    hotSpots.push({id: 'ScannerButton20', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton20) & "'});" & vbCrLf)
                        End Select
                        ' Knobs are always measured as circles, after all the buttons.
                        sb.Append("    hotSpots.push({id: 'ScannerKnob1', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_DMA1.ScannerKnob1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob2', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_DMA1.ScannerKnob2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob3', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_DMA1.ScannerKnob3) & "'});" & vbCrLf)
                        ' This entry is pushed with the fixed coordinate string "0, 0, 0" rather
                        ' than one measured from a control.
                        sb.Append("    hotSpots.push({id: 'QuarterButtons', coords: '0, 0, 0'});" & vbCrLf)
                    End If
                Case Main.RadioType.BCD536HP, Main.RadioType.UBCD536PT
                    ' This group has a fixed set of 21 buttons with no vertical-mode or subset
                    ' branches, then three circular knobs.
                    If Main.VirtualScanner1 IsNot Nothing AndAlso Main.VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                        sb.Append("    hotSpots.push({id: 'ScannerButton1', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton2', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton3', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton3) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton4', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton4) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton5', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton5) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton6', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton6) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton7', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton7) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton8', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton8) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton9', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton9) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton10', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton10) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton11', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton11) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton12', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton12) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton13', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton13) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton14', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton14) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton15', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton15) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton16', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton16) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton17', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton17) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton18', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton18) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton19', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton19) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton20', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton20) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton21', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_HP1.ScannerButton21) & "'});" & vbCrLf)
                        ' The knob entries follow button 21 directly, so they stay last in the
                        ' array for this group.
                        sb.Append("    hotSpots.push({id: 'ScannerKnob1', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_HP1.ScannerKnob1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob2', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_HP1.ScannerKnob2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob3', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_HP1.ScannerKnob3) & "'});" & vbCrLf)
                    End If
                Case Main.RadioType.BCD436HP, Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.UBCD3600XLT, Main.RadioType.USDS100, Main.RadioType.UBCD436PT
                    ' This group lists the same 21 buttons and 3 knobs as the previous one, read
                    ' from the FrontPanel_SDS1 object.
                    If Main.VirtualScanner1 IsNot Nothing AndAlso Main.VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                        sb.Append("    hotSpots.push({id: 'ScannerButton1', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton2', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton3', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton3) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton4', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton4) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton5', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton5) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton6', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton6) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton7', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton7) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton8', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton8) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton9', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton9) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton10', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton10) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton11', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton11) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton12', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton12) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton13', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton13) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton14', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton14) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton15', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton15) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton16', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton16) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton17', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton17) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton18', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton18) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton19', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton19) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton20', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton20) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerButton21', coords: '" & GetCoordsRect(Main.VirtualScanner1.FrontPanel_SDS1.ScannerButton21) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob1', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_SDS1.ScannerKnob1) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob2', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_SDS1.ScannerKnob2) & "'});" & vbCrLf)
                        sb.Append("    hotSpots.push({id: 'ScannerKnob3', coords: '" & GetCoordsCircle(Main.VirtualScanner1.FrontPanel_SDS1.ScannerKnob3) & "'});" & vbCrLf)
                    End If
                    ' The soft-key check sits outside the FrontPanel_SDS1 guard, so the three soft
                    ' keys are pushed whenever Display1 exists for these types, even when the
                    ' front panel is Nothing.
                    Select Case Main._RadioType
                        Case Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.UBCD3600XLT, Main.RadioType.USDS100
                            If Main.VirtualScanner1 IsNot Nothing AndAlso Main.VirtualScanner1.Display1 IsNot Nothing Then
                                ' GetCoordsRect1 is given the display's soft-key rectangle fields
                                ' rather than controls, which is why it differs from
                                ' GetCoordsRect.
                                sb.Append("    hotSpots.push({id: 'SoftKey1', coords: '" & GetCoordsRect1(Main.VirtualScanner1.Display1._softkeyrect_1) & "'});" & vbCrLf)
                                sb.Append("    hotSpots.push({id: 'SoftKey2', coords: '" & GetCoordsRect1(Main.VirtualScanner1.Display1._softkeyrect_2) & "'});" & vbCrLf)
                                sb.Append("    hotSpots.push({id: 'SoftKey3', coords: '" & GetCoordsRect1(Main.VirtualScanner1.Display1._softkeyrect_3) & "'});" & vbCrLf)
                            End If
                    End Select
            End Select
            ' The script element closes here, between </head> and <body>; browsers parse it and
            ' run it in document order.
            sb.Append("</script>" & vbCrLf)
        End If

        'Begin HTML Document Body Here
        sb.Append("<body id='body'>" & vbCrLf)
        ' innerbody wraps all visible content. The debug box and any user HTML are placed after
        ' it, still inside body.
        sb.Append("    <div id='innerbody'>" & vbCrLf)
        sb.Append("        <br>" & vbCrLf)
        ' _Title is inserted without encoding, so any markup in the setting is rendered as markup.
        sb.Append("        <div id='div1'>" & _Title & "</div>" & vbCrLf)
        sb.Append("        <br>" & vbCrLf)

        'Login and Listen Live Container
        sb.Append("        <div id='div_container'>" & vbCrLf)
        'Password Login - DIV1
        sb.Append("            <div id='div_login'>" & vbCrLf)
        ' The login fragment built at the top of the method goes here, inside div_login.
        sb.Append(html_2.ToString)

        ' Closes div_login so that div_listen_Live becomes its sibling inside div_container.
        sb.Append("            </div>" & vbCrLf)

        'DIV_LISTEN_LIVE
        sb.Append("            <div id='div_listen_Live'>" & vbCrLf)

        ' The player block is written only when Monitor_OK is True. Otherwise the listen-live box
        ' is kept but its border is hidden.
        If Monitor_OK Then
            sb.Append("                <div id='div_player_1'>" & vbCrLf)
            sb.Append("                    <div id='div_listen_Live_1'>" & vbCrLf)
            ' The download attribute makes the browser save the playlist instead of opening it.
            ' HttpUtility.UrlEncode turns spaces into "+", so a stream named "my stream" links to
            ' "my+stream.m3u".
            sb.Append("                        <a download id='audio_link1' href=""" & HttpUtility.UrlEncode(_StreamName) & ".m3u"">" & vbCrLf)
            ' The icon is an inline PNG data URI, so it needs no extra request. The src attribute
            ' opens with a double quote that is closed on the next lines.
            sb.Append("                            <img alt='Listen Live' id='img1' style='width:23px;height:25px;' src=""data:image/png;base64,")
            sb.Append("iVBORw0KGgoAAAANSUhEUgAAABkAAAAXCAYAAAD+4+QTAAAABGdBTUEAALGOfPtRkwAAACBjSFJNAAB6JQAAgIMAAPn/AACA6QAAdTAAAOpgAAA6mAAAF2+SX8VGAAAACXBIWXMAAAsSAAALEgHS3X78AAAG40lEQV")
            sb.Append("RIS3WVWVBb1xnH70Nn3Le+dJpMZzpNXzLNTEv80E6TtEzbF6e1m3g8LmAIGENZbNcEg4AQB6/Y2AabYMDxglnMYhfbGLMYSQgJsUhCBgQS2nW1IYQQQmxaEUL/nis7wjOZ3Jn/nHvOvff7/b+z3I8CQDHav38/lZWV")
            sb.Append("RR0/fpw6ciSJyvxPBpX8RTJ1NP0olZSURFVWVlIJCQlUdnY2lZeX93FqampNQUGBPD//S092VhbS09NLT5w4Ef3+e+Xk5ERjRgE/DkmJQhKTEqnLly//9PDhwwcOHTrUm5mRsV3MKsC5M6WorCjH+W++Rl1t7VW9Xk")
            sb.Append("8pFIqY5ubmKEYxyIEDB6jMzMyo04SEf1PHMtKppOQk6ou0tJ8f/Pxgbm5Ojj79aBqyj6WhuKgI31ypRsl3nfhvIw8pVZ2ofdDOcdjtlMlkpszm1zKZTFHFIPHx8XEsFiujuLg4maSZxipifZ33ZV4LGVs7nnsS+QWn")
            sb.Append("UXzmHLIv1iKzUYCUFxZ81uvEX7pc+PCeGteanwwuzhspnV5LqdSqqHR6XVQxSGFhYUlNzbdoa21Fc1MTqqtv4GZVJb6rr8X582dx4cIlpN/hIrF/CTmDDpweMKG4X4+T3RokNohx/cH/pgxa9Z4R8STFHZFSfPE0pT")
            sb.Append("baKBU9vwsZYLMvNT9sA5vLw5BAiD7uELqGxlHHleNsy0sUskqQ38zHC9UydI51rHr88PlD8AVCcKx6oLcsQiJTNfTzRn7DEU5QfNHUDyGN7Z1dHIUNalcQGiLpYgDP6QCqZgI4RYLX330Iq2OV7JEfv7bCEdDzThd7")
            sb.Append("WPwP3vjkDyENHU/5w5Z1mPyAwbMDsTOMpwY/zvFMuDuowIZnC5E38Zl2hygSIXeRneh4mAxsMyKdeYfbI5iYyVUarAT01nQ9aH/CHzGvwegDtGsRjC5u4cHMMmq4CthX/AiTQHLrGgZm7dgMMj3megMhzQ4DIJRgaA")
            sb.Append("dkBmFccAcnFfpPtKaF3TVpIBAe7YZqA5h2baPfHMAtoR4ygxPeYARkJtAnW8Te0gHkNk1BqHUR59/nRiDkNkTS8W/twBMIY9MfxqTS2K/Sm3ch99qe8Hu1K5AuRzBsD+KhwoV7AiXsqwGsekPYJuY58iX88SwX8ZeE")
            sb.Append("+NcNCa72GSChV+F5k9kWgXgJhAFsEKktrrB0RvXn2Ba+09rJfyR3grMQwnOjF5VCGo9GVFjeDMFF1sMfipBM7PhDGRt/vTKCfxLIZzfF+LxGivw2OfpnneS9EBgeA3B5w7C6fJBMq+pikPqWTv7dCQcekcVuUKyjpG")
            sb.Append("cOz0QaAtmGfS0INwnQPWnDh6Uv8dGFIfy9YgSfXh8nEiG+XIhPyFhKvQS1XAPU9s2oOZs7AIlcPxSDVDd2Cq6MLKBe4UWF1I3cjkl0iXVwrIVhXvbBuRFCl9SGD1i92HtmgIB4iL8oIFM3jI8J4PelbPzqVDfiirrx")
            sb.Append("WGQhxrZgdQcxITfMxCDXGx4PF7ItODuxjgKBEwfvi3GfbF2rewv0kg+O9RA6JVa8l9eF9wv7EPcVG3Ekqw+KBvB+QQ/2VfDIwdVjyrwO88rrbzSLPoxNqaZjkEt3OoYTOg3I4K4g8cUC/vStCGc6xmBYCkBLXratBt")
            sb.Append("EhMuMXuZ345clnUf2aAPdd5eMWW0umyA/n5k7UlN7pJ38FH2SmdQyLJgdjkKr6+wJWIwdlj8dw+v4AjpXdwqmya5BZNokjDywrQTSPmvCT5BbsSW3BR2U9aBGaQS/7SZbbsJLnjHv9kieagdYRwPC0ASLp1MUYpL2t")
            sb.Append("daj8wnlUV91ARflFnMjOQHJyCtp7hNAub4Mm7prIuYkreobL3bNQ2L2wrYVgdjKBfVHnmkUvycgLpd0D+fwmOCOv1pUqzd4YpKWlpa28vBxV5M9bUXEFX5WUIPnIERw8nAy2VA/1UhDTlg0obBtkIwShW/STYExQH1")
            sb.Append("SkVS14yTMP5qIKYECkhEgyUWUxv1VP+vr6Wbdv30ZNTQ35zVejrq4u0tTYuNnW1rrx8NGTMG/aDMVCgATwEpeMUwIkbl+L6RORZzNWP16OysEdEkzTtO5di9m4e+Ln5217tFptmlKpvKZWq0+SUrqPVLV3aNrwM9nU")
            sb.Append("q9SnPRx3r3AGE3o3ZFYCWvBj1uaPBpaTVmbxYky1hGdcCTg8gcyg07xnNhlJZaR3IUzZNBgM0XLJtEy9ZqTRaCgCpzRq1e9GR0e7ng/wd7q443ghlKFfrELfuBLd/Cl0sU")
            sb.Append("GC0jQdbXU6XQxCMqOMNPmANlLKOcXfRONjdwd5fAGbMzhLJOMLBGzpq1dVGo36t2YSmDboiFFdDPJ/E2ubYXvpeRsAAAAASUVORK5CYII=")
            ' Closes the data URI's quote, the img tag and the anchor, then adds two non-breaking
            ' spaces before the text link.
            sb.Append("""></a>&nbsp;&nbsp;</div>" & vbCrLf)
            ' The text link points to the same encoded .m3u name as the icon link, so both
            ' download the same playlist.
            sb.Append("                    <div id='div_listen_Live_2' style='float: left;'><a id='audio_link2' href=""" & HttpUtility.UrlEncode(_StreamName) & ".m3u"" download>Listen Live</a><span id='span13'></span></div>" & vbCrLf)
            ' The mute button carries only an id; any behavior comes from page scripts, which also
            ' receive the current mute state through the ws_main.js path.
            sb.Append("                        <div id='div_button_mute'><button type='button' id='button_mute'>Server Mute</button></div>" & vbCrLf)
            ' Tells the user the .m3u link is handled by whatever media player the system
            ' associates with playlists, unlike the in-page player below.
            sb.Append("                    <div id='div_listen_Live_3'>Uses the media player associated with .m3u playlist</div>" & vbCrLf)
            sb.Append("                </div>" & vbCrLf)
            sb.Append("                <br>" & vbCrLf)
            sb.Append("                <div id='div_player_2'>" & vbCrLf)
            ' The in-page player streams from "HTMLAudioPlayer" plus the URL-encoded stream name.
            ' preload='none' means nothing is fetched until the user presses play.
            sb.Append("                    <audio id='audio_player' src=""HTMLAudioPlayer" & HttpUtility.UrlEncode(_StreamName) & """ type='audio/mp3' controls preload='none'></audio>" & vbCrLf)
            sb.Append("                </div>" & vbCrLf)
        Else
            ' The inline script runs while div_listen_Live is still open. The element is reached
            ' through the global variable that browsers create for an element id, and only its
            ' border is made transparent.
            sb.Append("            <script>" & vbCrLf)
            sb.Append("                div_listen_Live.style.borderColor = 'transparent';" & vbCrLf)
            sb.Append("            </script>" & vbCrLf)
        End If

        'End DIV_LISTEN_LIVE
        sb.Append("            </div>" & vbCrLf)
        'End DIV_CONTAINER
        sb.Append("        </div>" & vbCrLf)

        ' A line break separates the login and listen container from the scanner area below.
        sb.Append("        <br>" & vbCrLf)

        'Body Container And Content
        sb.Append("        <div id='scannercontainer'></div>" & vbCrLf)
        ' scannercontainer and buttons_wrapper are sent empty; any content in them has to be added
        ' on the client side.
        sb.Append("        <div id='buttons_wrapper'></div>" & vbCrLf)
        'Client Connections
        If SuperUser_OK = True Then
            ' The connection table is written only for super users. It lists current connections
            ' with a link to disconnect each one.
            sb.Append("        <table id='table1'>" & vbCrLf)
            sb.Append("            <tr id='tr1-2'>" & vbCrLf)
            sb.Append("                <td id='td1-2' colspan='4'>Client Connections</td>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)
            sb.Append("            <tr id='tr1-3'>" & vbCrLf)
            sb.Append("                <td id='td1-3' style='width:180px;'>Time Connected</td>" & vbCrLf)
            sb.Append("                <td id='td1-4'>IP</td>" & vbCrLf)
            ' The header count is the literal "Count: 0", written no matter how many rows follow.
            sb.Append("                <td id='td1-5'>Client - Count: 0</td>" & vbCrLf)
            sb.Append("                <td id='td1-6'>Action</td>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)
            ' Skips the loop when the collection is Nothing or empty, leaving a table with headers
            ' only.
            If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Count > 0 Then
                ' Each entry is a key/value pair, and only its Value, the connection object, is
                ' used.
                For Each pair In _ClientConnections
                    Dim client_connection As WebServer_UserConnection = pair.Value
                    If client_connection IsNot Nothing Then
                        ' Only connections whose MediaPlayer flag is set get a row; other
                        ' connections are left out.
                        If client_connection.MediaPlayer Then
                            ' The row id is the connection's Instance, the same value passed to
                            ' disconnect() in the Action cell, so the client can find the row for
                            ' that connection.
                            sb.Append("            <tr id='" & client_connection.Instance & "'>" & vbCrLf)
                            sb.Append("                <td id='td1-7'>" & client_connection.StartTime & "</td>" & vbCrLf)
                            ' The IP cell keeps the text before the first colon. Example:
                            ' "host:5000" gives InStr = 5, and Mid takes 4 characters, "host".
                            ' CompareMethod.Text makes no difference when searching for a colon.
                            sb.Append("                <td id='td1-8'>" & Mid(client_connection.RemoteEndPointIP, 1, InStr(client_connection.RemoteEndPointIP, ":", CompareMethod.Text) - 1) & "</td>" & vbCrLf)
                            ' The user agent comes from the client, and HtmlEncode makes any
                            ' markup in it show as plain text.
                            sb.Append("                <td id='td1-9'>" & HttpUtility.HtmlEncode(client_connection.UserAgent) & "</td>" & vbCrLf)
                            sb.Append("                <td id='td1-10'>" & vbCrLf)
                            ' The javascript: URL calls disconnect with the Instance in single
                            ' quotes inside the double-quoted href.
                            sb.Append("                <a href=""javascript:disconnect('" & client_connection.Instance & "')"" style=""display:block;"">Disconnect</a>" & vbCrLf)
                            sb.Append("                </td>" & vbCrLf)
                            sb.Append("            </tr>" & vbCrLf)
                        End If
                    End If
                Next
            End If
            ' Closes the table after the header rows and any connection rows.
            sb.Append("        </table>" & vbCrLf)
            ' Two line breaks separate this table from the stream information table that may
            ' follow.
            sb.Append("        <br><br>" & vbCrLf)
        End If

        'Scanner Monitor Information
        If _AlwaysServeAudioDescription Or Monitor_OK Then
            ' The stream information table is written when Monitor_OK is True or when the
            ' _AlwaysServeAudioDescription setting asks for it without a login. Both operands are
            ' Booleans, so the non-short-circuit Or gives the same result as OrElse.
            sb.Append("        <table id='table2' style='table-layout:fixed;'>" & vbCrLf)
            ' The description row is written only when _StreamDesc has non-whitespace text. The
            ' value itself is inserted untrimmed and unencoded.
            If _StreamDesc.Trim <> String.Empty Then
                sb.Append("            <tr id='tr2-1' class='tr2'>" & vbCrLf)
                sb.Append("                <td id='td2-1'>Stream Description:</td>" & vbCrLf)
                sb.Append("                <td id='td2-2' colspan='2'>" & _StreamDesc & "</td>" & vbCrLf)
                sb.Append("            </tr>" & vbCrLf)
            End If

            sb.Append("            <tr id='tr2-2' class='tr2'>" & vbCrLf)
            sb.Append("                <td id='td2-1'>Current Listeners:</td>" & vbCrLf)
            ' The listener counts are the values of Main.CurrentListenersWS and
            ' Main.PeakListenersWS at the moment the page is built; the span ids let scripts find
            ' the elements.
            sb.Append("                <td id='td2-2' colspan='2'><span id='span6'>" & Main.CurrentListenersWS & "</span></td>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)

            sb.Append("            <tr id='tr2-3' class='tr2'>" & vbCrLf)
            sb.Append("                <td id='td2-1'>Peak Listeners:</td>" & vbCrLf)
            sb.Append("                <td id='td2-2' colspan='2'><span id='span7'>" & Main.PeakListenersWS & "</span></td>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)

            sb.Append("            <tr id='tr2-4' class='tr2'>" & vbCrLf)
            sb.Append("                <td id='td2-1'>Web Server:</td>" & vbCrLf)
            ' The anchor has no href or text, so the row shows an empty cell unless a script fills
            ' it in.
            sb.Append("                <td id='td2-2' colspan='2'><a id='server_location1'></a></td>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)

            ' The home page row is written only for a non-blank _WebSite. The same value is used
            ' as both the href and the visible text, and the link opens in a new tab.
            If _WebSite.Trim <> String.Empty Then
                sb.Append("            <tr id='tr2-5' class='tr2'>" & vbCrLf)
                sb.Append("                <td id='td2-1'>Home Page:</td>" & vbCrLf)
                sb.Append("                <td id='td2-2' colspan='2'><a target='_blank' href='" & _WebSite & "'>" & _WebSite & "</a></td>" & vbCrLf)
                sb.Append("            </tr>" & vbCrLf)
            End If

            ' The comments row appears only when _Comments has non-whitespace text, and its markup
            ' is inserted as is.
            If _Comments.Trim <> String.Empty Then
                sb.Append("            <tr id='tr2-6' class='tr2'>" & vbCrLf)
                sb.Append("                <td id='td2-1'>Comments:</td>" & vbCrLf)
                sb.Append("                <td id='td2-2' colspan='2'>" & _Comments & "</td>" & vbCrLf)
                sb.Append("            </tr>" & vbCrLf)
            End If

            sb.Append("            <tr id='tr2-7' class='tr2'>" & vbCrLf)
            sb.Append("                <td id='td2-1'>List of Parameters:</td>" & vbCrLf)
            ' Like server_location1, server_location2 is an empty anchor that scripts can fill in.
            sb.Append("                <td id='td2-2' colspan='2'><a id='server_location2'></a>&nbsp;&nbsp; - Use ?[parameter] for a specific parameter</td>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)

            sb.Append("            <tr id='tr2-8' class='tr2'>" & vbCrLf)
            sb.Append("                <td id='td2-1'>Metadata:</td>" & vbCrLf)
            ' The metadata cell holds Main.MetaDataWebPageWS as it was when the page was built.
            sb.Append("                <td id='td2-2'><span id='span8'>" & Main.MetaDataWebPageWS & "</span></td>" & vbCrLf)

            ' The delay row is opened before tr2-8 is closed, and the extra </tr> further down
            ' closes the outer one.
            sb.Append("                <tr id='tr2-9' class='tr2'>" & vbCrLf)
            ' Two empty cells push the delay selector into the third column, matching the
            ' colspan='2' cells above.
            sb.Append(vbTab & vbTab & vbTab & vbTab & vbTab & "   <td></td>" & vbCrLf)
            sb.Append(vbTab & vbTab & vbTab & vbTab & vbTab & "   <td></td>" & vbCrLf)
            sb.Append("                    <td id='option2' style='text-align:right;'>Display &amp; Metadata Delay&nbsp;" & vbCrLf)
            ' The delay selector calls onSelectionChange with the element itself, the same handler
            ' the poll/push checkbox uses, so that handler has to tell its callers apart.
            sb.Append("                    <select id='cb2' onchange='onSelectionChange (this)'>" & vbCrLf)
            ' No option is marked selected, so the browser shows 0 seconds until a script changes
            ' the selection.
            sb.Append("                        <option value='0'>0 Second</option>" & vbCrLf)
            sb.Append("                        <option value='1'>1 Second</option>" & vbCrLf)
            sb.Append("                        <option value='2'>2 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='3'>3 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='4'>4 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='5'>5 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='6'>6 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='7'>7 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='8'>8 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='9'>9 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='10'>10 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='11'>11 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='12'>12 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='13'>13 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='14'>14 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='15'>15 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='16'>16 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='17'>17 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='18'>18 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='19'>19 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='20'>20 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='21'>21 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='22'>22 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='23'>23 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='24'>24 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='25'>25 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='26'>26 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='27'>27 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='28'>28 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='29'>29 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='30'>30 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='31'>31 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='32'>32 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='33'>33 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='34'>34 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='35'>35 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='36'>36 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='37'>37 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='38'>38 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='39'>39 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='40'>40 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='41'>41 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='42'>42 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='43'>43 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='44'>44 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='45'>45 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='46'>46 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='47'>47 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='48'>48 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='49'>49 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='50'>50 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='51'>51 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='52'>52 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='53'>53 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='54'>54 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='55'>55 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='56'>56 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='57'>57 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='58'>58 Seconds</option>" & vbCrLf)
            sb.Append("                        <option value='59'>59 Seconds</option>" & vbCrLf)
            ' The options run in one-second steps from 0 to 60, and each value attribute is the
            ' number of seconds.
            sb.Append("                        <option value='60'>60 Seconds</option>" & vbCrLf)
            sb.Append("                    </select>" & vbCrLf)
            sb.Append("                    &nbsp;</td>" & vbCrLf)
            sb.Append("                </tr>" & vbCrLf)
            sb.Append("            </tr>" & vbCrLf)
            ' Closes the information table after the delay row.
            sb.Append("        </table>" & vbCrLf)
            sb.Append("        <br><br>" & vbCrLf)
            ' The tooltip div is emitted only with the information table; it starts empty.
            sb.Append("        <div id='tooltip' class='tooltip'></div>" & vbCrLf)
        End If

        'Serve Explorer
        If FoldersFiles_OK = True Then
            ' The explorer table is written only when FoldersFiles_OK is True, the same condition
            ' that loaded its stylesheet and scripts in the head.
            sb.Append("        <table id='serv_files_container_table'>" & vbCrLf)
            sb.Append("            <tr id='serv_files_container_table_tr'>" & vbCrLf)
            sb.Append("                <td id='serv_files_container_table_td'>" & vbCrLf)
            ' The text returned by Serve_Files1 for "ws_explorer.html" is placed inside this cell.
            sb.Append(Serve_Files1("ws_explorer.html") & vbCrLf)
            sb.Append("                </td>" & vbCrLf)

            sb.Append("            </tr>" & vbCrLf)
            sb.Append("        </table>" & vbCrLf)
            ' A line break separates the explorer from the sections that follow.
            sb.Append("        <br>" & vbCrLf)
        End If

        'Serve Poll / Push Control if AudioStreamDescription, Monitor_OK, ScannerMonitor_OK, ScannerControl_OK or SuperUser_OK
        If (_AlwaysServeAudioDescription = False AndAlso Monitor_OK = False AndAlso ScannerMonitor_OK = False AndAlso ScannerControl_OK = False) = False OrElse SuperUser_OK = True Then
            ' The outer "= False" negates the AND of four False tests, so the toggle is written
            ' when any of AlwaysServe, Monitor_OK, ScannerMonitor_OK or ScannerControl_OK is True,
            ' or for a super user. Example: a user whose only flag is FoldersFiles_OK does not get
            ' it.
            sb.Append("        <div id='div_poll_push'>WebSocket (Preferred Method) Versus Poll (Original) Updates" & vbCrLf)
            ' The checkbox carries no checked attribute, so it starts unchecked in the markup, and
            ' its clicks go to the shared onSelectionChange handler.
            sb.Append("            <input id='checkbox1' type='checkbox' style='vertical-align:middle;' onclick='onSelectionChange(this);'>" & vbCrLf)
            sb.Append("            <br><br>" & vbCrLf)
            ' dummy1 is sent empty inside the toggle box.
            sb.Append("            <div id='dummy1'></div>" & vbCrLf)
            sb.Append("        </div>" & vbCrLf)
        End If
        ' The reboot box exists only for the radio types listed here, and only for super users.
        Select Case Main._RadioType
            Case Main.RadioType.BCD536HP, Main.RadioType.SDS200, Main.RadioType.SDS200E, Main.RadioType.UBCD536PT
                If SuperUser_OK = True Then
                    sb.Append("        <div id='admin_box'>" & vbCrLf)
                    ' The button label is the enum member name produced by ToString on
                    ' Main._RadioType.
                    sb.Append("            <button type='button' id='reboot_scanner'>Reboot " & Main._RadioType.ToString & "</button>" & vbCrLf)
                    sb.Append("        </div>" & vbCrLf)
                    ' tooltip1 sits next to the admin box and starts empty.
                    sb.Append("        <div id='tooltip1' class='tooltip1'></div>" & vbCrLf)
                End If
        End Select

        'Footer
        sb.Append("        <div id='footer' style='font-size:80%;'>" & vbCrLf)
        ' The footer link's href comes from a PSS.a17 call made on every page build, and its text
        ' ends with Main.VersionNumber.
        sb.Append("            <div><a target='_blank' href='" & PSS.a17("goncopww/sthr.asr.w/:pt") & "'>Powered By ProScan " & Main.VersionNumber & "</a></div>" & vbCrLf)
        sb.Append("        </div>" & vbCrLf)

        ' Closes innerbody, so the debug box and user HTML fall outside the main content wrapper.
        sb.Append("    </div>" & vbCrLf)
        sb.Append("" & vbCrLf)

        'Debug Div
        sb.Append("    <div id='div_debug' style='font-size:80%;text-align:left;border:1px solid darkgray;padding:2px;position:absolute;right:1px;top:1px;font-family: Verdana,Arial,Helvetica,""Trebuchet MS"",Sans-Serif;visibility:hidden;'>" & vbCrLf)
        ' The debug box is positioned absolutely in the top-right corner and hidden with
        ' visibility:hidden. It takes no space in the layout and stays invisible until a script
        ' changes that style.
        sb.Append("        <div style='text-align: center;background-color:powderblue;color:blue;'>Debug Mode</div>" & vbCrLf)
        sb.Append("        <div style='text-align: center;background-color:powderblue;font-size:85%;'>Press Ctrl-C To Exit</div>" & vbCrLf)
        ' The message box is filled in advance with the text "T,1".
        sb.Append("        <input type='text' id='sendmessage' value='T,1'></input>" & vbCrLf)
        sb.Append("        <div style='text-align:left;'>" & vbCrLf)
        ' The debug buttons carry only ids; what they do is defined by page scripts.
        sb.Append("            <button type='button' id='send_btn'>Send WS Message</button>" & vbCrLf)
        sb.Append("            <br>" & vbCrLf)
        sb.Append("            <button type='button' id='open_btn'>Open WS</button>" & vbCrLf)
        sb.Append("            <button type='button' id='close_btn'>Close WS</button>" & vbCrLf)
        sb.Append("            <br>" & vbCrLf)
        sb.Append("            <button type='button' id='test1_btn'>Test 1</button>" & vbCrLf)
        sb.Append("            <button type='button' id='test2_btn'>Test 2</button>" & vbCrLf)
        sb.Append("            <br>" & vbCrLf)
        sb.Append("        </div>" & vbCrLf)
        sb.Append("    </div>" & vbCrLf)
        sb.Append("" & vbCrLf)

        'Include The Users User HTML Document Before Ending The Body
        If File.Exists(Main.ProgramDataFilesPath & "Web_Server_User_HTML.htm") Then
            ' The user HTML file is appended raw just before </body>, so anything in it becomes
            ' part of the page. It is read again on every request, so edits show up on the next
            ' page load.
            Try
                ' A failed read is swallowed, including one where the file disappears between the
                ' Exists check and the read, and the page is then served without the user section.
                sb.Append(File.ReadAllText(Main.ProgramDataFilesPath & "Web_Server_User_HTML.htm"))
            Catch ex As Exception
            End Try
        End If

        ' This closes the body that opened before innerbody, after the debug box and any user
        ' HTML.
        sb.Append("</body>" & vbCrLf)
        sb.Append("" & vbCrLf)
        ' The document ends at "</html>" with no trailing line break.
        sb.Append("</html>")
        ' The StringBuilder itself is returned, so the caller decides how to encode and send it.
        Return sb
    End Function

#End Region

End Class
