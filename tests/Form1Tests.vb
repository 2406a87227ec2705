<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real Form1 as BrireVo.exe opens it, through its controls and menus found by name.
''' Each test starts as a new user, with no word list remembered.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private Const m_REGKEY As String = "Software\Fabrikam\WordChecker"
    Private Const m_WM_KEYDOWN As Integer = &H100
    Private m_Form As Form1

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(m_REGKEY, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Form IsNot Nothing AndAlso Not m_Form.IsDisposed Then m_Form.Close()
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Opens a new main window from the folder where the word lists lie, as the program starts.
    ''' </summary>
    Private Sub OpenForm()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        m_Form = New Form1()
        m_Form.Show()
        Application.DoEvents()
    End Sub

    Private Function Find(Of T As Control)(ByVal Name As String) As T
        Return CType(m_Form.Controls.Find(Name, True)(0), T)
    End Function

    Private Function Status() As String
        Return Find(Of StatusStrip)("Ss_Status").Items("Tssl_1").Text
    End Function

    Private Function MenuItem(ByVal MenuName As String, ByVal ItemName As String) As ToolStripItem
        Return CType(m_Form.MainMenuStrip.Items(MenuName), ToolStripMenuItem).DropDownItems(ItemName)
    End Function

    ''' <summary>
    ''' Types the term, then clicks Search or presses Enter in the term box; returns the listed words.
    ''' </summary>
    Private Function Search(ByVal Term As String, Optional ByVal ByEnter As Boolean = False) As String()
        Dim txt_wildcard As TextBox = Find(Of TextBox)("Txt_Wildcard")
        txt_wildcard.Text = Term
        If ByEnter Then
            ' The key-down message that the window system hands the focused term box for Enter.
            Dim key_down As Message = Message.Create(txt_wildcard.Handle, m_WM_KEYDOWN, New IntPtr(Keys.Enter), IntPtr.Zero)
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(txt_wildcard, {key_down})
        Else
            Find(Of Button)("Btn_Search").PerformClick()
        End If
        Return Find(Of ListBox)("Lb_Results").Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' Runs the action, closes the message box that it opens and returns its caption, "" when none opened.
    ''' </summary>
    Private Function CaptionOfMessageBox(ByVal Action As Action) As String
        Dim caption As String = ""
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each open_form As Form In Application.OpenForms
                                           If open_form IsNot m_Form Then
                                               caption = open_form.Text
                                               open_form.Close()
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            Action()
        End Using
        Return caption
    End Function

#End Region

#Region "Window and Menus"

    <Fact>
    Public Sub Start_SelectsSowpodsTheFirstTimeAndLoadsIt()
        OpenForm()
        Assert.Equal("SOWPODS", Find(Of ComboBox)("Cb_Wordlist").Text)
        Assert.Equal("Ready", Status())
        ' The last word of sowpods.txt: the whole file was read.
        Assert.Equal({"ZZZS"}, Search("zzzs"))
    End Sub

    <Fact>
    Public Sub FileExit_ClosesTheWindow()
        OpenForm()
        MenuItem("FileToolStripMenuItem", "ExitToolStripMenuItem").PerformClick()
        Assert.True(m_Form.IsDisposed)
    End Sub

    <Theory>
    <InlineData("UsageGuideMenuItem", "Usage")>
    <InlineData("AboutToolStripMenuItem", "Fabrikam Word Checker V1.0")>
    Public Sub HelpItems_ShowTheirMessage(ByVal ItemName As String, ByVal Caption As String)
        OpenForm()
        Assert.Equal(Caption, CaptionOfMessageBox(Sub() MenuItem("HelpToolStripMenuItem", ItemName).PerformClick()))
    End Sub

#End Region

#Region "Word Lists"

    <Fact>
    Public Sub PickingTwl06_LaterSearchesUseTwl06()
        OpenForm()
        Find(Of ComboBox)("Cb_Wordlist").SelectedIndex = 1
        Assert.Equal({"ALE", "APPLE"}, Search("a*l?"))
    End Sub

    <Fact>
    Public Sub ChosenList_IsRememberedWhenTheWindowOpensAgain()
        OpenForm()
        Find(Of ComboBox)("Cb_Wordlist").SelectedIndex = 1
        m_Form.Close()
        OpenForm()
        Assert.Equal("TWL06", Find(Of ComboBox)("Cb_Wordlist").Text)
    End Sub

#End Region

#Region "Searches"

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub WildcardSearch_ListsTheMatchesAndTheirCount(ByVal ByEnter As Boolean)
        OpenForm()
        Dim words As String() = Search("a*l?", ByEnter)
        Assert.Contains("APPLE", words)
        Assert.Contains("ALE", words)
        Assert.Contains("ANNOYINGLY", words)
        Assert.All(words, Sub(word) Assert.Matches("^A[A-Z]*L[A-Z]$", word))
        Assert.Equal(words.Length & " word(s) found", Status())
    End Sub

    <Fact>
    Public Sub AnagramSearch_ListsWordsOfExactlyThoseLetters()
        OpenForm()
        Assert.Equal({"ELINTS", "ENLIST", "INLETS", "INTELS", "LISTEN", "SILENT", "TINSEL"}, Search("listen!"))
    End Sub

    <Theory>
    <InlineData("a1", "Bad Wildcard")>
    <InlineData("a*!", "Bad Search Term")>
    Public Sub MalformedTerm_IsRefusedAndListsNothing(ByVal Term As String, ByVal Caption As String)
        OpenForm()
        Search("apple")
        Dim words As String() = Nothing
        Assert.Equal(Caption, CaptionOfMessageBox(Sub() words = Search(Term)))
        Assert.Empty(words)
        Assert.Equal("0 word(s) found", Status())
    End Sub

#End Region

End Class
