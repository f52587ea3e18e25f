''' <summary>
''' A reusable dialog that switches between four modes (question, error, warning and success)
''' depending on which of askmp, errorp, warningp or checkp is called before it is shown. Each mode
''' method shows its own icon and hides the other three. It also sets the header text, paints
''' Panel5, Panel13, Panel14 and Panel15 one colour, and picks a button set: Iya/Tidak for
''' questions, Exitbt/Button1 and Panel18 otherwise. A question's answer is recorded as text in
''' IyaOrTidak before the form closes.
''' </summary>
Public Class MsgBoxC

    Private Sub MsgBoxC_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Exitbt and Button1 share the same body: both hide all four icons before closing, so the next
    ''' mode call starts from a cleared state.
    ''' </summary>
    Private Sub Exitbt_Click(sender As Object, e As EventArgs) Handles Exitbt.Click
        askm.Visible = False
        errorm.Visible = False
        checkm.Visible = False
        Warningm.Visible = False
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        askm.Visible = False
        errorm.Visible = False
        checkm.Visible = False
        Warningm.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Question mode is the only mode that shows Iya and Tidak and hides the close controls.
    ''' Calling Iya.Select() fires Iya_GotFocus, so Iya opens styled white with a border.
    ''' </summary>
    Sub askmp()
        askm.Visible = True
        Iya.Visible = True
        Tidak.Visible = True
        Exitbt.Visible = False
        Button1.Visible = False
        Panel18.Visible = False
        Iya.Select()
        InfoTxt.Text = "Question ?"
        Panel5.BackColor = Color.AliceBlue
        Panel13.BackColor = Color.AliceBlue
        Panel14.BackColor = Color.AliceBlue
        Panel15.BackColor = Color.AliceBlue
        errorm.Visible = False
        checkm.Visible = False
        Warningm.Visible = False
    End Sub
    ''' <summary>
    ''' Focusing Exitbt lets the keyboard dismiss the dialog straight away. warningp and checkp
    ''' follow the same pattern with different text and colour.
    ''' </summary>
    Sub errorp()
        errorm.Visible = True
        Iya.Visible = False
        Tidak.Visible = False
        Exitbt.Visible = True
        Button1.Visible = True
        Panel18.Visible = True
        Exitbt.Select()
        InfoTxt.Text = "Pesan Errors"
        Panel5.BackColor = Color.Crimson
        Panel13.BackColor = Color.Crimson
        Panel14.BackColor = Color.Crimson
        Panel15.BackColor = Color.Crimson
        askm.Visible = False
        checkm.Visible = False
        Warningm.Visible = False
    End Sub
    Sub warningp()
        Warningm.Visible = True
        Iya.Visible = False
        Tidak.Visible = False
        Exitbt.Visible = True
        Button1.Visible = True
        Panel18.Visible = True
        Exitbt.Select()
        InfoTxt.Text = "Perhatian !"
        Panel5.BackColor = Color.Wheat
        Panel13.BackColor = Color.Wheat
        Panel14.BackColor = Color.Wheat
        Panel15.BackColor = Color.Wheat
        askm.Visible = False
        errorm.Visible = False
        checkm.Visible = False
    End Sub
    Sub checkp()
        checkm.Visible = True
        Iya.Visible = False
        Tidak.Visible = False
        Exitbt.Visible = True
        Button1.Visible = True
        Panel18.Visible = True
        Exitbt.Select()
        InfoTxt.Text = "Pesan success"
        Panel5.BackColor = Color.Aquamarine
        Panel13.BackColor = Color.Aquamarine
        Panel14.BackColor = Color.Aquamarine
        Panel15.BackColor = Color.Aquamarine
        askm.Visible = False
        errorm.Visible = False
        Warningm.Visible = False
    End Sub

    Private Sub Tidak_Click(sender As Object, e As EventArgs) Handles Tidak.Click
        ' The answer appends a word to NamaForm's text. For example, if NamaForm.Text is "X",
        ' IyaOrTidak.Text becomes "X Tidak".
        IyaOrTidak.Text = NamaForm.Text + " Tidak"
        Me.Close()
    End Sub
    Private Sub Iya_Click(sender As Object, e As EventArgs) Handles Iya.Click
        IyaOrTidak.Text = NamaForm.Text + " Iya"
        Me.Close()
    End Sub
    ''' <summary>
    ''' The focused answer button turns white with a 2-pixel border. Losing focus restores LightPink
    ''' with no border, so the current choice stays visible.
    ''' </summary>
    Private Sub Tidak_GotFocus(sender As Object, e As EventArgs) Handles Tidak.GotFocus
        Tidak.BackColor = Color.White
        Tidak.FlatAppearance.BorderSize = 2
    End Sub

    Private Sub Tidak_LostFocus(sender As Object, e As EventArgs) Handles Tidak.LostFocus
        Tidak.BackColor = Color.LightPink
        Tidak.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub Iya_GotFocus(sender As Object, e As EventArgs) Handles Iya.GotFocus
        Iya.BackColor = Color.White
        Iya.FlatAppearance.BorderSize = 2
    End Sub

    Private Sub Iya_LostFocus(sender As Object, e As EventArgs) Handles Iya.LostFocus
        Iya.BackColor = Color.LightPink
        Iya.FlatAppearance.BorderSize = 0
    End Sub
End Class
