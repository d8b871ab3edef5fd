''' <summary>
''' A script editor form built around the rich text box rtb. Its menu items find, copy, cut and
''' paste text, and Button1 stores the text in Map.TransmuteScript and hides the form. Keyword
''' colouring runs in Timer1's tick, but only while bSyntax is set. Loading the form and pressing
''' Enter set the flag, and each colouring pass clears it, so every request gives exactly one pass.
''' The character count in p1 is refreshed on every tick, whatever the flag says.
''' </summary>
Public Class Editor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared between the event handlers and the timer, which reads it as a one-shot request to
    ''' recolour the whole text on the next tick.
    ''' </summary>
    Public bSyntax As Boolean = False
    Public rLen As Integer = 0
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text becomes the map's script, which the next Open Editor shows.
        Map.TransmuteScript = rtb.Text
        Me.Hide()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Selects the next occurrence after the selection.
        Dim sFind As String = InputBox("Find what:", "Find")
        If sFind = "" Then Exit Sub
        ' The search starts just past the current selection, so repeated finds move forward. For
        ' example, with the selection at 10 and length 3, the search begins at 13. Find returns -1
        ' when there is no further match, and the selection is then left unchanged; the search
        ' does not wrap to the top.
        Dim n As Integer = rtb.Find(sFind, rtb.SelectionStart + rtb.SelectionLength, RichTextBoxFinds.None)
        If n >= 0 Then rtb.Select(n, Len(sFind))
        rtb.Focus()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        rtb.Copy()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        rtb.Cut()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        rtb.Paste()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' This runs before the empty check, so an emptied box still shows a count of 0.
        p1.Text = "Character count: " & Len(rtb.Text)
        ' An empty box has nothing to colour.
        If Len(rtb.Text) = 0 Then Exit Sub

        If bSyntax = True Then
            Dim n As Integer
            ' The pass moves the selection, so it is put back afterwards.
            Dim nSelStart As Integer = rtb.SelectionStart, nSelLen As Integer = rtb.SelectionLength
            ' Mid is 1-based and SelectionStart is 0-based, which is why each match selects from n
            ' - 1. Near the end of the text Mid returns a shorter string, so no keyword can match
            ' past the last character. Matching uses UCase, so it ignores case and has no word
            ' boundaries. For example, "xloadmapy" still has its "loadmap" part rewritten as blue
            ' italic "Loadmap".
            For n = 1 To Len(rtb.Text)
                If UCase(Mid(rtb.Text, n, 11)) = "<TRANSMUTE>" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 11
                    rtb.SelectionColor = Color.Purple
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    ' The replacement has the same length as the match, so the text length and
                    ' every later index in the loop stay valid while the casing is normalised.
                    rtb.SelectedText = "<Transmute>"
                    ' Collapsing the selection and setting black afterwards makes text typed next
                    ' start in black instead of the keyword colour.
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 6)) = "<TILE>" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 6
                    rtb.SelectionColor = Color.Purple
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    rtb.SelectedText = "<Tile>"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                ' This also matches the ".X" inside longer words such as ".Xyz", and the ".Y"
                ' check below behaves the same way.
                If UCase(Mid(rtb.Text, n, 2)) = ".X" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 2
                    rtb.SelectionColor = Color.Red
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    rtb.SelectedText = ".X"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 2)) = ".Y" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 2
                    rtb.SelectionColor = Color.Red
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    rtb.SelectedText = ".Y"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 8)) = ".TRIGGER" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 8
                    rtb.SelectionColor = Color.Red
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    rtb.SelectedText = ".Trigger"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 7)) = "LOADMAP" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 7
                    rtb.SelectionColor = Color.Blue
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Italic)
                    rtb.SelectedText = "Loadmap"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 10)) = "SHOWDIALOG" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 10
                    rtb.SelectionColor = Color.Blue
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Italic)
                    rtb.SelectedText = "ShowDialog"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 7)) = "</TILE>" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 7
                    rtb.SelectionColor = Color.Purple
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    rtb.SelectedText = "</Tile>"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If UCase(Mid(rtb.Text, n, 12)) = "</TRANSMUTE>" Then
                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = 12
                    rtb.SelectionColor = Color.Purple
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    rtb.SelectedText = "</Transmute>"
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
                If Mid(rtb.Text, n, 2) = "/*" Then
                    Dim fCmtEnd As Boolean = False
                    Dim fc As Integer = 0

                    While fCmtEnd = False
                        fc = fc + 1
                        If Mid(rtb.Text, n + fc, 2) = "*/" Then
                            fCmtEnd = True
                        End If
                        ' Capping fc at the text length ends the loop even when the comment is
                        ' never closed.
                        If fc >= Len(rtb.Text) Then
                            fc = Len(rtb.Text)
                            fCmtEnd = True
                        End If
                    End While

                    rtb.SelectionStart = n - 1
                    rtb.SelectionLength = fc + 2
                    ' The comment text is recoloured but not replaced. Because scanning goes on at
                    ' n + 1, any keywords inside the comment are coloured over the green
                    ' afterwards.
                    rtb.SelectionColor = Color.Green
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)
                    rtb.SelectionLength = 0
                    rtb.SelectionColor = Color.Black
                End If
            Next
            ' Restores the caret and selection that the user had before the pass.
            rtb.Select(nSelStart, nSelLen)
            ' Clearing the flag stops later ticks from rescanning until another request sets it.
            bSyntax = False
        End If
    End Sub

    Private Sub Editor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Makes sure the text shown when the form opens is coloured on the first tick.
        bSyntax = True
    End Sub

    Private Sub rtb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtb.KeyDown
        ' Only Enter asks for a recolour, so words typed on the current line stay uncoloured until
        ' the next Enter.
        If e.KeyCode = Keys.Enter Then
            bSyntax = True
        End If
    End Sub



End Class
