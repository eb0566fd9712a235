''' <summary>
''' Heading settings dialog: on load it shows Form1's three heading names and checks the option that
''' matches Form1.head, and OK writes the choice to Form1's fields and to the RPP_heading section of
''' the settings file. Form1 is disabled while the dialog is open. Both buttons re-enable it, and
''' only OK stores anything.
''' </summary>
Public Class Form3
#Region "Form_Load"
    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RadioButton1.Text = Form1.name1
        RadioButton2.Text = Form1.name2
        TextBox1.Text = Form1.name3
        ' Any value other than "1" or "2", empty included, checks the third, custom option.
        Select Case Form1.head
            Case "1"
                RadioButton1.Checked = True
            Case "2"
                RadioButton2.Checked = True
            Case Else
                RadioButton3.Checked = True
        End Select
    End Sub
#End Region
#Region "設定"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim head As String = "1"
        If RadioButton2.Checked = True Then
            head = "2"
        ElseIf RadioButton3.Checked = True Then
            ' Only the custom option needs text, and Trim makes all-blank text count as empty;
            ' leaving here keeps Form1 disabled and writes nothing.
            If Trim(TextBox1.Text) = "" Then
                ErrorProvider1.SetError(Me.TextBox1, "頭書きを入力してください")
                TextBox1.Focus()
                Exit Sub
            End If
            head = "3"
        End If
        Form1.head = head
        ' The text box is stored whatever option is chosen, so a custom name outlives a switch to
        ' option 1 or 2.
        Form1.name3 = TextBox1.Text
        Form1.IniFileWrite("RPP_heading", "heading", head, Form1.documentPath)
        Form1.IniFileWrite("RPP_heading", "heading_name", TextBox1.Text, Form1.documentPath)
        Form1.Enabled = True
        Me.Close()
    End Sub
#End Region
#Region "キャンセル"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Enabled = True
        Me.Close()
    End Sub
#End Region
End Class
