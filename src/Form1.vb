' Looks words up in a list read from a text file, by wildcard pattern or by anagram. LoadWordList
' turns each line into a WordItem holding the upper-cased word and a 26-bit letter-presence set.
' The anagram search uses that set as a quick filter before it compares letter counts. Form1_Load
' restores the list choice from the registry, and the combo box's change event then reloads the
' list; FormClosing saves the choice again. The Search button or Enter in the text box runs
' DoSearch, which picks the mode by a trailing "!".
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Public Class Form1

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Built once per list line when the list loads, so the letter set is not worked out again on
    ''' every search.
    ''' </summary>
    Private Class WordItem

        Public m_Word As String
        ''' <summary>
        ''' Bit i is set when the letter at code 65+i occurs at least once, so bit 0 stands for A
        ''' and bit 25 for Z.
        ''' </summary>
        Public m_ContainedChars As BitArray

        Public Sub New(ByVal Word As String)
            m_Word = Word
            m_ContainedChars = GetWordBitArrayForChars(Word)
        End Sub

    End Class

    ''' <summary>
    ''' Each character must be an uppercase A–Z, since the index is its code minus 65. For example,
    ''' 'C' gives 67-65=2. Any other character gives an index outside 0..25, and BitArray.Set then
    ''' throws. Repeated letters set the same bit, so "ALL" and "LA" give equal sets.
    ''' </summary>
    Private Shared Function GetWordBitArrayForChars(ByVal Word As String) As BitArray
        Dim bit_array As New BitArray(26)

        For i As Integer = 0 To Word.Length - 1
            bit_array.Set(Asc(Word.Chars(i)) - 65, True)
        Next

        Return bit_array
    End Function

    ''' <summary>
    ''' Same indexing as GetWordBitArrayForChars but counts each letter, so "APPLE" gives A=1, E=1,
    ''' L=1, P=2.
    ''' </summary>
    Private Shared Function GetLetterCounts(ByVal Word As String) As Integer()
        Dim int_array(25) As Integer

        For i As Integer = 0 To 25
            int_array(i) = 0
        Next

        For i As Integer = 0 To Word.Length - 1
            int_array(Asc(Word.Chars(i)) - 65) += 1
        Next

        Return int_array
    End Function

    ''' <summary>
    ''' The capacity is reserved up front so a long list does not force repeated growth while it
    ''' loads.
    ''' </summary>
    Private m_Words As New ArrayList(300000)
    Private m_RegKey As RegistryKey
    ''' <summary>
    ''' The star allows an empty term, which becomes "^$" and can only match an empty word.
    ''' </summary>
    Private m_REGEX_WILDCARD As New Regex("^[a-zA-Z\*\?]*$", RegexOptions.IgnoreCase Or RegexOptions.Compiled Or RegexOptions.Singleline)
    ''' <summary>
    ''' An anagram term needs at least one letter followed by exactly one "!" at the end.
    ''' </summary>
    Private m_REGEX_ANAGRAM As New Regex("^[a-zA-Z]+\!$", RegexOptions.IgnoreCase Or RegexOptions.Compiled Or RegexOptions.Singleline)
    Private Const m_ACTIVEWORDLIST As String = "ActiveWordList"
    Private Const m_WORDLIST_SOWPODS As String = "SOWPODS"
    Private Const m_WORDLIST_TWL06 As String = "TWL06"

#Region "Form Event Handlers"

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' m_RegKey is set in Form1_Load, so this depends on Load having run. Index 0 is stored as
        ' SOWPODS and any other index as TWL06.
        m_RegKey.SetValue(m_ACTIVEWORDLIST, IIf(Me.Cb_Wordlist.SelectedIndex = 0, m_WORDLIST_SOWPODS, m_WORDLIST_TWL06))
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_RegKey = Registry.CurrentUser.CreateSubKey("Software\Fabrikam\WordChecker")
        ' A missing value defaults to SOWPODS. When setting the index changes the selection,
        ' SelectedIndexChanged calls LoadWordList, so this line is also what loads the first list.
        Me.Cb_Wordlist.SelectedIndex = IIf(m_RegKey.GetValue(m_ACTIVEWORDLIST, m_WORDLIST_SOWPODS) = m_WORDLIST_SOWPODS, 0, 1)
    End Sub

#End Region

#Region "Search Methods"

    Private Sub DoWildcardSearch()

        ' Match searchterm
        If Not m_REGEX_WILDCARD.IsMatch(Me.Txt_Wildcard.Text) Then
            MessageBox.Show("The entered search term is not in the correct format.", "Bad Wildcard", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' Create a regex to use for a wildcard search
        Dim regex_string As String
        ' "*" becomes ".*" and "?" becomes ".", anchored at both ends. For example, "a*l?" becomes
        ' "^a.*l.$", which matches APPLE as A, PP, L, E. IgnoreCase lets lowercase input match the
        ' upper-cased words.
        regex_string = "^" + Me.Txt_Wildcard.Text.Replace("*", ".*").Replace("?", ".") + "$"
        Dim regex As New Regex(regex_string, RegexOptions.IgnoreCase Or RegexOptions.Compiled Or RegexOptions.Singleline)

        ' Search against the available words
        Dim word_item As WordItem
        For Each word_item In m_Words
            If regex.IsMatch(word_item.m_Word) Then
                Me.Lb_Results.Items.Add(word_item.m_Word)
            End If
        Next

    End Sub

    Private Sub DoAnagramSearch()

        ' Match searchterm
        If Not m_REGEX_ANAGRAM.IsMatch(Me.Txt_Wildcard.Text) Then
            MessageBox.Show("The entered search term is not in the correct format.", "Bad Search Term", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Drops the trailing "!" and upper-cases the rest, because GetLetterCounts and the bit set
        ' only index uppercase letters.
        Dim chars_to_find As String = Me.Txt_Wildcard.Text.Substring(0, Me.Txt_Wildcard.Text.Length - 1).ToUpper()

        ' Similar word, must have identical letter counts
        Dim chars_to_find_counts() As Integer = GetLetterCounts(chars_to_find)

        ' Dictionary word MUST contain all characters in searchterm
        Dim chars_to_find_bitarray As BitArray = GetWordBitArrayForChars(chars_to_find)

        ' Search 
        Dim word_item As WordItem
        For Each word_item In Me.m_Words

            ' Must be same length word
            If chars_to_find.Length = word_item.m_Word.Length Then

                'Word must contain all characters in searchterm
                Dim same_bit_array As Boolean = True
                For i As Integer = 0 To 25
                    ' Compares set against set, so a word with a letter outside the term, or
                    ' missing one of its letters, is rejected before any counting.
                    If word_item.m_ContainedChars(i) <> chars_to_find_bitarray(i) Then
                        same_bit_array = False
                        Exit For
                    End If
                Next

                If same_bit_array Then

                    ' Word must contain identical number of each letter as characters in searchterm
                    Dim same_counts As Boolean = True
                    ' Counting is reached only by words that pass the length and letter-set
                    ' checks. For example, "tea!" has T=1, E=1, A=1: EAT matches, while TEE fails
                    ' earlier at the set check.
                    Dim word_item_counts() As Integer = GetLetterCounts(word_item.m_Word)
                    For i As Integer = 0 To 25
                        If chars_to_find_counts(i) <> word_item_counts(i) Then
                            same_counts = False
                            Exit For
                        End If
                    Next

                    ' The word contains all letters of same cound - we have a match
                    If same_counts Then
                        Me.Lb_Results.Items.Add(word_item.m_Word)
                    End If

                End If

            End If
        Next

    End Sub

    Private Sub DoSearch()

        ' Setup ui for search
        Me.Cursor = Cursors.WaitCursor
        Me.Tssl_1.Text = "Searching..."
        ' The search runs on the UI thread, so the status strip is repainted now or "Searching..."
        ' would not show until the end.
        Me.Ss_Status.Update()
        Me.Lb_Results.Items.Clear()
        ' Suppresses list-box redraws while results are added one at a time; EndUpdate below
        ' repaints once.
        Me.Lb_Results.BeginUpdate()

        ' Anagram search or a wildcard?
        If Me.Txt_Wildcard.Text.EndsWith("!") Then
            DoAnagramSearch()
        Else
            DoWildcardSearch()
        End If

        ' Reset ui
        Me.Lb_Results.EndUpdate()
        ' The count is read after EndUpdate, so it covers every match added by either search.
        Me.Tssl_1.Text = Me.Lb_Results.Items.Count & " word(s) found"
        ' Focus returns to the term with its text selected, so the next term can be typed straight
        ' over it.
        Me.Txt_Wildcard.Focus()
        Me.Txt_Wildcard.SelectAll()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Btn_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Search.Click
        DoSearch()
    End Sub

#End Region

#Region "Txt_Wildcard Event Handlers"

    Private Sub Txt_Wildcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_Wildcard.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is handled here to start the search; KeyPress and KeyUp below also mark it
            ' handled, so the text box takes no further action on it.
            e.Handled = True
            DoSearch()
        End If
    End Sub

    Private Sub Txt_Wildcard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Wildcard.KeyPress
        ' Marking carriage return and line feed as handled keeps them from reaching the text box
        ' as typed characters.
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Lf Then
            e.Handled = True
        End If
    End Sub

    Private Sub Txt_Wildcard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_Wildcard.KeyUp
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Menu Event Handlers"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

#Region "Wordlist Methods"

    Private Sub LoadWordList()

        ' Setup ui
        Me.Cursor = Cursors.WaitCursor
        Me.Tssl_1.Text = "Loading word list..."
        Me.Ss_Status.Update()

        ' Clear the list
        m_Words.Clear()

        ' Where is the textfile?
        Dim wordlist_filename As String
        ' Index 0 reads sowpods.txt and any other index reads TWL06.txt. Both names are relative,
        ' so they resolve against the current working directory.
        If Me.Cb_Wordlist.SelectedIndex = 0 Then
            wordlist_filename = "sowpods.txt"
        Else
            wordlist_filename = "TWL06.txt"
        End If

        ' Open the file and read to end
        Dim sr As New StreamReader(wordlist_filename)
        Dim s As String = sr.ReadLine()
        Do Until IsNothing(s)

            ' Process the read line and add to the collection of words
            s = s.Trim.ToUpper()
            Dim word_item As New WordItem(s)
            m_Words.Add(word_item)

            ' Next word
            s = sr.ReadLine()

        Loop
        sr.Close()

        ' Reset ui
        Me.Lb_Results.Items.Clear()
        Me.Tssl_1.Text = "Ready"
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Cb_Wordlist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_Wordlist.SelectedIndexChanged
        ' Also runs when Form1_Load sets the restored index, so the list is reloaded on every
        ' change of selection.
        LoadWordList()
    End Sub

#End Region

#Region "HELP menu"

    ''' <summary>
    ''' Shows fixed about text in a message box.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim msg As String = "Copyright 2007 - Fabrikam Software" & vbNewLine & vbNewLine
        msg += "Wordlists taken from http://www.scrabulous.com" & vbNewLine & vbNewLine
        msg += "Icon provided by Sam Rivers"
        MessageBox.Show(msg, "Fabrikam Word Checker V1.0", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    ''' <summary>
    ''' Describes the two term formats that DoSearch tells apart by the trailing "!".
    ''' </summary>
    Private Sub UsageGuideMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsageGuideMenuItem.Click
        Dim msg As String = "Firstly, ensure the wordlist you want to search is selected from the drop-down." & vbNewLine & vbNewLine
        msg += "Enter a search term, which may be one of the following:" & vbNewLine & vbNewLine
        msg += "*  A wildcard e.g. ""a*l?"", which will find APPLE, ALE, ANNOYINGLY etc." & vbNewLine
        msg += "*  A set of letters terminated with a ""!"", which will find anagrams of those letters." & vbNewLine & vbNewLine
        msg += "I hope you find this little application of use."
        MessageBox.Show(msg, "Usage", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

#End Region

End Class
