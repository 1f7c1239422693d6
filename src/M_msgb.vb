''' <summary>
''' Shows messages through shared module state. Callers set Emsg_t (lines separated by commas),
''' Etitle_n, Eb_num and Exact_mbs, call Exact_msgbox, then read the choice from Exact_msg as 1, 2
''' or 3. When Exact_mbs is False the form F_msgb opens modally and its result is mapped; when True,
''' nomal_msgbox shows a standard MessageBox. para_clear runs after every display, so text, title
''' and mode must be set again before each call.
''' </summary>
Module M_msgb
    Public Eb_num As Integer
    Public Eb_pos As Integer
    Public Eb_num_r As Integer
    Public Eb_n1 As String
    Public Eb_n2 As String
    Public Eb_n3 As String
    Public Emsg_t As String
    Public Exact_mbs As Boolean
    Public Exact_msg As Integer
    Public Etitle_n As String
    Public w1_size As Integer
    Public h1_size As Integer
    Public cl_stop As Boolean
    Public Eb_tim As Integer
    Public Const Eb_timd As Integer = 1000
    Public Const Eb_tim_max As Integer = 5000
    Public Const Eb_tim_min As Integer = 50
    Public button_enable As Integer

    Public Sub Exact_msgbox()

        On Error GoTo L0


        Eb_num_r = 0

        If Exact_mbs = False Then
            Dim f2 As New F_msgb
            ' OK maps to 1, No to 2 and Cancel to 3.
            Select Case f2.ShowDialog()
                Case System.Windows.Forms.DialogResult.OK
                    Exact_msg = 1
                Case System.Windows.Forms.DialogResult.No
                    Exact_msg = 2
                Case System.Windows.Forms.DialogResult.Cancel
                    Exact_msg = 3
                ' Exact_msg is left unchanged here, so it still holds the value from the previous
                ' call.
                Case Else
                    'その他（ボタンが閉じられた場合等）
            End Select

        Else
            Call nomal_msgbox()
        End If
        Call para_clear()

        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! msgbox_or") ' **************
        Call para_clear()
        Eb_num_r = 0
    End Sub
    Public Sub nomal_msgbox()
        On Error GoTo L3
        Dim m_title, m_text1 As String
        ' Each comma starts a new line: "a,b" shows as "a", line break, "b", line break. An empty
        ' Emsg_t gives a single line break.
        Dim m_da() As String = Emsg_t.Split(","c)
        m_text1 = Nothing
        m_title = Nothing
        For i As Integer = 0 To UBound(m_da)
            m_text1 += m_da(i) & vbCrLf 'テキスト取り込み
        Next
        If Etitle_n = "" Then
            m_title = "Exact Msgbox"
        Else
            m_title = Etitle_n
        End If

        ' Eb_num 1 shows OK only, 2 shows Yes/No and 3 shows Yes/No/Cancel, with No as the default
        ' button. Any other value shows nothing.
        Select Case Eb_num
            Case 1
                ' Exact_msg is not set for the OK-only box.
                System.Windows.Forms.MessageBox.Show(m_text1, m_title)
            Case 2
                Dim result As DialogResult = MessageBox.Show(m_text1, m_title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button2)

                If (result = System.Windows.Forms.DialogResult.Yes) Then
                    Exact_msg = 1
                    Console.WriteLine("「はい」が選択されました")
                ElseIf (result = System.Windows.Forms.DialogResult.No) Then
                    Exact_msg = 2
                    Console.WriteLine("「いいえ」が選択されました")
                End If


            Case 3
                Dim result As DialogResult = MessageBox.Show(m_text1, m_title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button2)
                If (result = System.Windows.Forms.DialogResult.Yes) Then
                    Exact_msg = 1
                    Console.WriteLine("「はい」が選択されました")
                ElseIf (result = System.Windows.Forms.DialogResult.No) Then
                    Exact_msg = 2
                    Console.WriteLine("「いいえ」が選択されました")
                ElseIf (result = System.Windows.Forms.DialogResult.Cancel) Then
                    Exact_msg = 3
                    Console.WriteLine("「キャンセル」が選択されました")
                End If

        End Select
        Exit Sub
L3:
        On Error Resume Next
        Debug.Print("Error! nomal_msgbox") ' **************
    End Sub
    ''' <summary>
    ''' Eb_num and Exact_msg are not reset, so they carry over to the next call.
    ''' </summary>
    Public Sub para_clear()
        On Error Resume Next
        Exact_mbs = False
        Etitle_n = ""
        Eb_n1 = ""
        Eb_n2 = ""
        Eb_n3 = ""
        Emsg_t = ""
    End Sub
End Module
