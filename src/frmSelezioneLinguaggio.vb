''' <summary>
''' Picks the program's language, starting at cult. On OK, cult holds the chosen culture name.
''' </summary>
Public Class frmSelezioneLinguaggio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the culture passed to the constructor; btnOK_Click replaces it with the chosen culture
    ''' name, so after Cancel or closing the window the caller still reads the starting value.
    ''' </summary>
    Public cult As String

    ' Culture names, in the order of cmbLingua's items.
    Private culture() As String = {"en", "it"}

    Friend WithEvents cmbLingua As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    Public Sub New(ByVal cult As String)
        Me.cult = cult
        Me.cmbLingua = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmbLingua
        '
        Me.cmbLingua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLingua.Items.AddRange(New Object() {"English", "Italiano"})
        Me.cmbLingua.Location = New System.Drawing.Point(12, 12)
        Me.cmbLingua.Size = New System.Drawing.Size(200, 21)
        ' Array.IndexOf compares case-sensitively and returns -1 for a name not in culture, and
        ' Math.Max turns that into 0: "it" selects Italiano, while "fr" or "IT" falls back to
        ' English.
        Me.cmbLingua.SelectedIndex = Math.Max(Array.IndexOf(culture, cult), 0)
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(56, 45)
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.Text = "OK"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Location = New System.Drawing.Point(137, 45)
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.btnAnnulla.Text = My.Resources.Annulla
        '
        'frmSelezioneLinguaggio
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(224, 82)
        Me.Controls.Add(Me.cmbLingua)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.Resources.Lingua
        Me.ResumeLayout(False)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SelectedIndex indexes culture directly, so the combo items and culture must keep the
        ' same order and count; the list was given a selection and is DropDownList, so the index
        ' is not -1 here, and the handler runs before ShowDialog returns OK.
        cult = culture(cmbLingua.SelectedIndex)
    End Sub

End Class
