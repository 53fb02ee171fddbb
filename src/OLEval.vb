' Shows a notice about evaluation limits when the form loads. One button records consent to
' evaluation mode in AllowEvaluation before closing, and the other closes without touching it.
Option Strict Off
Option Explicit On
Friend Class OLEval
	Inherits System.Windows.Forms.Form
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' -1 is the numeric value of True in Visual Basic.
        AllowEvaluation = -1
        Me.Close()

    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Closing here leaves AllowEvaluation with whatever value it already held.
        Me.Close()

    End Sub

    Private Sub OLEval_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' This plain assignment resets the text on each load, so the appends below start from a
        ' fresh notice.
        Text1.Text = "This is an evaluation version of the software." & vbNewLine & vbNewLine

        Text1.Text = Text1.Text & "You may send a limited number of messages using this evaluation version. Evaluation messages are limited to 100 characters." & vbNewLine & vbNewLine
        Text1.Text = Text1.Text & "The evaluation version only accepts the first recipient you supply." & vbNewLine & vbNewLine
        Text1.Text = Text1.Text & "Enter an account and password using the accounts button to turn this evaluation version into a full live version." & vbNewLine & vbNewLine
        Text1.Text = Text1.Text & "If you want to continue and send the message in evaluation mode, choose the appropriate button below and click on the send message button again." & vbNewLine & vbNewLine

    End Sub
End Class
