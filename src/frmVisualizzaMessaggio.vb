''' <summary>
''' The program's message box: mode 1 shows OK, mode 2 OK and Cancel. It opens centred on the
''' owner's bounds, and ShowDialog returns DialogResult.OK on OK.
''' </summary>
Public Class frmVisualizzaMessaggio
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMessaggio As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    ''' <summary>
    ''' mode is tested only against 2, so 1 and any other value show OK alone; ownerLocation and
    ''' ownerSize give the screen rectangle the dialog centres on.
    ''' </summary>
    Public Sub New(ByVal mode As Integer, ByVal s As String, ByVal ownerLocation As Point, ByVal ownerSize As Size)
        Me.txtMessaggio = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtMessaggio
        '
        Me.txtMessaggio.Location = New System.Drawing.Point(12, 12)
        Me.txtMessaggio.Multiline = True
        Me.txtMessaggio.ReadOnly = True
        Me.txtMessaggio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessaggio.Size = New System.Drawing.Size(360, 100)
        Me.txtMessaggio.Text = s
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(216, 124)
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.Text = "OK"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Location = New System.Drawing.Point(297, 124)
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.btnAnnulla.Text = My.Resources.Annulla
        Me.btnAnnulla.Visible = (mode = 2)
        '
        'frmVisualizzaMessaggio
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(384, 161)
        Me.Controls.Add(Me.txtMessaggio)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        ' Manual placement is needed, or the Location computed below would be ignored.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        ' This follows the ClientSize and border settings so Width and Height are the final outer
        ' size; e.g. owner at (100, 50) sized 800x600 with a 400x200 dialog gives (100 + 200, 50 +
        ' 200) = (300, 250), and a dialog larger than the owner starts left of or above it.
        Me.Location = New Point(ownerLocation.X + (ownerSize.Width - Me.Width) \ 2, ownerLocation.Y + (ownerSize.Height - Me.Height) \ 2)
        Me.Text = "EasyZC8TC"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
