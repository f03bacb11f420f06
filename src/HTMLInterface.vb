''' <summary>
''' Exposes one Screen's ID, IV, Key, name and initialization, plus brand and timing settings from
''' BingoProperties, to a hosted web page. It either wraps a given Screen or asks ModuleWeb.Screens
''' for a new one, and each getter reads its source on every call. javascript turns the getter
''' results into a script object named gameinterface, and WriteJavascript saves that script under
''' the web server root in a file keyed by the screen's ID, where the page can load it.
''' </summary>
Class HTMLInterface
    Dim mScreen As Screen = Nothing
    Sub New(s As Screen)
        mScreen = s
    End Sub
    Sub New()
        mScreen = ModuleWeb.Screens.MakeNew()
    End Sub
    Function getTestText() As String
        Return "Hello from CefSharp!"
    End Function
    Function getIdentifier() As String
        Return mScreen.ID
    End Function
    Function getIV() As String
        Return mScreen.IV
    End Function
    Function getKey() As String
        Return mScreen.Key
    End Function
    Function getName() As String
        Return mScreen.Name
    End Function
    Function getBrand() As String
        Return BingoProperties("Brand")
    End Function
    Function getBrandCode() As String
        ' Each of the two known brand names gets its own two-letter code; any other brand,
        ' including an empty one, gives an empty string.
        If BingoProperties("Brand") = "Tavern Trivia" Then Return "TT"
        If BingoProperties("Brand") = "World Trivia" Then Return "WT"
        Return ""
    End Function
    Function log(mess As String) As String
        ' Writes to the host's console and returns the text unchanged, so a caller can log a value
        ' inline.
        Console.WriteLine(mess)
        Return mess
    End Function
    Function getInitialization() As String
        Return mScreen.Initialization
    End Function
    Function getFadeTiming() As String
        Return BingoProperties("FadeFactor")
    End Function
    Function getStopWatchAdjust() As String
        Return BingoProperties("StopWatchAdjust")
    End Function
    Function getTeamName() As String
        ' Always empty; setTeamName below only echoes its argument and stores nothing, so a name
        ' set through it is never read back here.
        Return ""
    End Function
    Function setTeamName(name As String) As String
        Return name
    End Function
    ''' <summary>
    ''' Each value is escaped for a script string between single quotes, so the page always receives
    ''' strings, whatever they hold.
    ''' </summary>
    Function javascript() As String
        Dim js As String
        ' Every value is read once here and written into the script as a literal, so the page sees
        ' a snapshot: a later change to the Screen or BingoProperties shows only after the script
        ' is built and written again.
        js = "var gameinterface={" + vbNewLine
        js = js + "getIdentifier: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getIdentifier()) + "'; }," + vbNewLine
        js = js + "getIV: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getIV()) + "'; }," + vbNewLine
        js = js + "getKey: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getKey()) + "'; }," + vbNewLine
        js = js + "getName: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getName()) + "'; }," + vbNewLine
        js = js + "getBrand: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getBrand()) + "'; }," + vbNewLine
        js = js + "getBrandCode: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getBrandCode()) + "'; }," + vbNewLine
        ' The script's log only returns its argument; it never reaches the log method above or the
        ' host console.
        js = js + "log: function (mess) { return mess; }," + vbNewLine
        js = js + "getInitialization: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getInitialization()) + "'; }," + vbNewLine
        js = js + "getFadeTiming: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getFadeTiming()) + "'; }," + vbNewLine
        js = js + "getStopWatchAdjust: function () { return '" + System.Web.HttpUtility.JavaScriptStringEncode(getStopWatchAdjust()) + "'; }," + vbNewLine
        ' Returns the string 'true', not a boolean; this entry and getTestText are fixed literals
        ' rather than values read from the host.
        js = js + "getWindowControl: function () { return 'true'; }," + vbNewLine
        js = js + "getTestText: function () { return 'Hello from Javascript!'; }" + vbNewLine
        js = js + "};"
        Return js
    End Function
    Sub WriteJavascript()
        ' The root is joined without a separator, so it must end with one; for an ID of 42 the
        ' file is xid42.js inside it. Append set to False replaces any earlier file for the same
        ' screen.
        Dim filename As String = BingoProperties("WebServerRoot") + "xid" + getIdentifier() + ".js"
        My.Computer.FileSystem.WriteAllText(filename, javascript(), False)
    End Sub
End Class
