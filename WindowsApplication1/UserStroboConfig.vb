''' <summary>
''' Lets the user edit the strobe settings held in the shared _Strobo object and write them back as
''' configuration entries. On load it sets the label and button texts, then fills the controls from
''' _Strobo. Track bars mirror their values into read-only style text boxes through their
''' ValueChanged handlers. Save checks the inputs in a fixed order, writes each setting with
''' _ConfigIniItemschreiben, calls _Strobo_ini_Laden and then clicks the cancel button. Delay values
''' are stored in tenths and shown divided by 10.
''' </summary>
Public Class UserStroboConfig
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub UserStroboConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: _INIT runs last, so the controls are filled only after the two
        ' preceding calls have run.
        _SettingsLadenFallsLeer()
        Call _Sprache_setzen()
        Call _INIT()
    End Sub
    Public Sub _Sprache_setzen()
        ' An error in one text lookup or assignment does not stop the remaining pairs from being
        ' processed.
        On Error Resume Next

        ' Each text is read from _BELLATIA_Sprache right after its own Sprache_lesen call, so keep
        ' each pair together.
        Call Sprache_lesen("Strobo_lblStrobo_KonfigAutoMan")
        lblStrobo_KonfigAutoMan.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblAuto")
        lblAuto.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblMan")
        lblMan.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblStrobo_KonfigStrom")
        lblStrobo_KonfigStrom.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblStrobo_KonfigManFrequenz")
        lblStrobo_KonfigManFrequenz.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblStrobo_KonfigModus")
        lblStrobo_KonfigModus.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblStrobo_KonfigFreezePos")
        lblStrobo_KonfigFreezePos.Text = _BELLATIA_Sprache.Text


        Call Sprache_lesen("Strobo_lblStrobo_KonfigSchaerfe")
        lblStrobo_KonfigSchaerfe.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblStrobo_KonfigMinVerz")
        lblStrobo_KonfigMinVerz.Text = _BELLATIA_Sprache.Text


        Call Sprache_lesen("Strobo_lblStrobo_KonfigVerz")
        lblStrobo_KonfigVerz.Text = _BELLATIA_Sprache.Text


        Call Sprache_lesen("Strobo_lblStrobo_KonfigMaxVerz")
        lblStrobo_KonfigMaxVerz.Text = _BELLATIA_Sprache.Text


        Call Sprache_lesen("Strobo_btnStrobo_KonfigSave")
        btnStrobo_KonfigSave.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_btnStrobo_KonfigConfigCancel")
        btnStrobo_KonfigConfigCancel.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_btnStrobo_KonfigWerkseinstellung")
        btnStrobo_KonfigWerkseinstellung.Text = _BELLATIA_Sprache.Text


        Call Sprache_lesen("Strobo_lblStrobo_StartLivebild")
        lblStrobo_StartLivebild.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("Strobo_lblStrobo_StartVideo")
        lblStrobo_StartVideo.Text = _BELLATIA_Sprache.Text

    End Sub
    Public Sub _INIT()
        ' A stored value of 1 selects automatic; any other value selects manual. Save writes back
        ' only "1" or "2".
        If _Strobo.Strobo_KonfigAutoMan = 1 Then
            radAuto.Checked = True
        Else
            radManual.Checked = True
        End If
        ' Minimum and Maximum are set before Value, because assigning a Value outside the bar's
        ' range throws ArgumentOutOfRangeException.
        TrackBarKonfigStrom.Minimum = 0
        TrackBarKonfigStrom.Maximum = 100
        TrackBarKonfigStrom.Value = _Strobo.Strobo_KonfigStrom
        ' Called directly because ValueChanged does not fire when the stored value equals the
        ' bar's current value, for example 0. Without this call the text box could stay empty.
        Call TrackBarKonfigStrom_ValueChanged(Nothing, Nothing)

        txtStrobo_KonfigManFrequenz.Text = _Strobo.Strobo_KonfigManFrequenz

        If _Strobo.Strobo_KonfigModus = 1 Then
            radFreeze.Checked = True
        Else
            radSlomo.Checked = True
        End If


        TrackBarFreezePos.Minimum = 0
        TrackBarFreezePos.Maximum = 100
        TrackBarFreezePos.Value = _Strobo.Strobo_KonfigFreezePos
        Call TrackBarFreezePos_ValueChanged(Nothing, Nothing)

        ' Sharpness is limited to 1..10, so a stored value outside this range throws on the next
        ' line.
        TrackBarKonfigSchaerfe.Minimum = 1
        TrackBarKonfigSchaerfe.Maximum = 10
        TrackBarKonfigSchaerfe.Value = _Strobo.Strobo_KonfigSchaerfe
        Call TrackBarKonfigSchaerfe_ValueChanged(Nothing, Nothing)
        ' Delays are stored in tenths: a stored 8 is shown as 0.8. Save multiplies by 10 again.
        txtStrobo_KonfigMinVerz.Text = _Strobo.Strobo_KonfigMinVerz / 10
        txtStrobo_KonfigMaxVerz.Text = _Strobo.Strobo_KonfigMaxVerz / 10
        txtStrobo_KonfigVerz.Text = _Strobo.Strobo_KonfigVerz / 10


        ' The lists are cleared first, so calling _INIT again does not duplicate the three
        ' entries.
        Call Cmb_StartLive.Items.Clear()
        Call Cmb_StartLive.Items.Add("No Light")
        Call Cmb_StartLive.Items.Add("Continuous Light")
        Call Cmb_StartLive.Items.Add("Stroboscopy Light")


        Call Cmb_StartVideo.Items.Clear()
        Call Cmb_StartVideo.Items.Add("No Light")
        Call Cmb_StartVideo.Items.Add("Continuous Light")
        Call Cmb_StartVideo.Items.Add("Stroboscopy Light")

        ' Each stored text is assigned as shown; save writes the combo Text back unchanged.
        Cmb_StartLive.Text = _Strobo.Strobo_AutostartLiveBild
        Cmb_StartVideo.Text = _Strobo.Strobo_AutostartVideo
    End Sub
    ''' <summary>
    ''' The checks run in order, and the first failing one corrects a field and exits without
    ''' writing anything, so the user must press save again. Example: min 0.05 is below 0.1, so min
    ''' is reset to the stored value divided by 10.
    ''' </summary>
    Private Sub btnStrobo_KonfigSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrobo_KonfigSave.Click
        If CDbl(txtStrobo_KonfigMinVerz.Text) < 0.1 Then
            txtStrobo_KonfigMinVerz.Text = _Strobo.Strobo_KonfigMinVerz / 10
            Exit Sub
        End If
        ' A maximum above 10.9 is replaced by 1 rather than by the stored value.
        If CDbl(txtStrobo_KonfigMaxVerz.Text) > 10.9 Then
            txtStrobo_KonfigMaxVerz.Text = 1
            Exit Sub
        End If
        ' The maximum must be strictly greater than the minimum; if they are equal, both fields
        ' are reset.
        If CDbl(txtStrobo_KonfigMaxVerz.Text) <= CDbl(txtStrobo_KonfigMinVerz.Text) Then
            txtStrobo_KonfigMinVerz.Text = _Strobo.Strobo_KonfigMinVerz / 10
            txtStrobo_KonfigMaxVerz.Text = _Strobo.Strobo_KonfigMaxVerz / 10
            Exit Sub
        End If
        ' The delay is clamped into [min, max], one bound per click. With min 0.1, max 1 and delay
        ' 1.5, the first check passes and the next one sets the delay to 1.
        If CDbl(txtStrobo_KonfigVerz.Text) < CDbl(txtStrobo_KonfigMinVerz.Text) Then
            txtStrobo_KonfigVerz.Text = txtStrobo_KonfigMinVerz.Text
            Exit Sub
        End If
        If CDbl(txtStrobo_KonfigVerz.Text) > CDbl(txtStrobo_KonfigMaxVerz.Text) Then
            txtStrobo_KonfigVerz.Text = txtStrobo_KonfigMaxVerz.Text
            Exit Sub
        End If
        ' The frequency must be numeric and, after CLng rounding, lie within 80..1100 inclusive.
        ' For example, 79.6 rounds to 80 and passes.
        If Not IsNumeric(txtStrobo_KonfigManFrequenz.Text) Then
            txtStrobo_KonfigManFrequenz.Text = _Strobo.Strobo_KonfigManFrequenz
            Exit Sub
        End If
        If CLng(txtStrobo_KonfigManFrequenz.Text) < 80 Then
            txtStrobo_KonfigManFrequenz.Text = _Strobo.Strobo_KonfigManFrequenz
            Exit Sub
        End If
        If CLng(txtStrobo_KonfigManFrequenz.Text) > 1100 Then
            txtStrobo_KonfigManFrequenz.Text = _Strobo.Strobo_KonfigManFrequenz
            Exit Sub
        End If
        If radAuto.Checked = True Then
            _ConfigIniItemschreiben("Strobo_KonfigAutoMan", "1")
        Else
            _ConfigIniItemschreiben("Strobo_KonfigAutoMan", "2")
        End If


        ' The current is taken from the text box that TrackBarKonfigStrom_ValueChanged keeps equal
        ' to the bar value.
        _ConfigIniItemschreiben("Strobo_KonfigStrom", txtStrobo_KonfigStrom.Text)

        _ConfigIniItemschreiben("Strobo_KonfigManFrequenz", txtStrobo_KonfigManFrequenz.Text)
        If radFreeze.Checked = True Then
            _ConfigIniItemschreiben("Strobo_KonfigModus", "1")

        Else
            _ConfigIniItemschreiben("Strobo_KonfigModus", "2")
        End If


        ' The raw bar value (0..100) is saved, not the derived distance shown in
        ' txtStrobo_KonfigFreezePos, because _INIT loads the stored value straight into the bar.
        Call _ConfigIniItemschreiben("Strobo_KonfigFreezePos", TrackBarFreezePos.Value)
        Call _ConfigIniItemschreiben("Strobo_KonfigSchaerfe", txtStrobo_KonfigSchaerfe.Text)

        ' Converts back to tenths, the inverse of _INIT. For example, 0.8 is written as 8.
        Call _ConfigIniItemschreiben("Strobo_KonfigMinVerz", txtStrobo_KonfigMinVerz.Text * 10)
        Call _ConfigIniItemschreiben("Strobo_KonfigMaxVerz", txtStrobo_KonfigMaxVerz.Text * 10)
        Call _ConfigIniItemschreiben("Strobo_KonfigVerz", txtStrobo_KonfigVerz.Text * 10)

        Call _ConfigIniItemschreiben("Strobo_AutostartLiveBild", Cmb_StartLive.Text)
        Call _ConfigIniItemschreiben("Strobo_AutostartVideo", Cmb_StartVideo.Text)

        ' This runs only after every entry has been written, so anything it reads sees the new
        ' values.
        Call _Strobo_ini_Laden()

        ' Raises the cancel button's Click event, so whatever handles that click runs after a
        ' successful save.
        btnStrobo_KonfigConfigCancel.PerformClick()
    End Sub

    Private Sub txtStrobo_KonfigMinVerz_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigMinVerz.LostFocus
        ' A dot is turned into a comma before the numeric check, so "0.5" becomes "0,5". Text that
        ' still is not numeric reverts to the stored tenths divided by 10.
        txtStrobo_KonfigMinVerz.Text = Replace(txtStrobo_KonfigMinVerz.Text, ".", ",")
        If Not IsNumeric(txtStrobo_KonfigMinVerz.Text) Then txtStrobo_KonfigMinVerz.Text = _Strobo.Strobo_KonfigMinVerz / 10
    End Sub

    Private Sub txtStrobo_KonfigVerz_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigVerz.LostFocus
        ' Same handling as the minimum field, using the stored delay for the fallback.
        txtStrobo_KonfigVerz.Text = Replace(txtStrobo_KonfigVerz.Text, ".", ",")
        If Not IsNumeric(txtStrobo_KonfigVerz.Text) Then txtStrobo_KonfigVerz.Text = _Strobo.Strobo_KonfigVerz / 10
    End Sub

    Private Sub txtStrobo_KonfigMaxVerz_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigMaxVerz.LostFocus
        ' Same handling as the minimum field, using the stored maximum for the fallback.
        txtStrobo_KonfigMaxVerz.Text = Replace(txtStrobo_KonfigMaxVerz.Text, ".", ",")
        If Not IsNumeric(txtStrobo_KonfigMaxVerz.Text) Then txtStrobo_KonfigMaxVerz.Text = _Strobo.Strobo_KonfigMaxVerz / 10
    End Sub

    Private Sub btnStrobo_KonfigConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrobo_KonfigConfigCancel.Click

    End Sub

    Private Sub TrackBarKonfigStrom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarKonfigStrom.Scroll

    End Sub

    Private Sub TrackBarKonfigStrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarKonfigStrom.ValueChanged
        ' Save reads this text, not the bar, so the two must stay in step.
        txtStrobo_KonfigStrom.Text = TrackBarKonfigStrom.Value
    End Sub

    Private Sub TrackBarFreezePos_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarFreezePos.Scroll
    End Sub

    ''' <summary>
    ''' Shows the distance from the centre position 50, doubled, so the text ranges from 0 to 100.
    ''' For example, 30 shows 40, 75 shows 50 and 50 shows 0. Positions on either side of the centre
    ''' with equal distance show the same number.
    ''' </summary>
    Private Sub TrackBarFreezePos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarFreezePos.ValueChanged
        If TrackBarFreezePos.Value < 50 Then
            txtStrobo_KonfigFreezePos.Text = (50 - TrackBarFreezePos.Value) * 2
        ElseIf TrackBarFreezePos.Value > 50 Then
            txtStrobo_KonfigFreezePos.Text = (TrackBarFreezePos.Value - 50) * 2
        ElseIf TrackBarFreezePos.Value = 50 Then
            txtStrobo_KonfigFreezePos.Text = "0"
        End If
    End Sub

    Private Sub TrackBarKonfigSchaerfe_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarKonfigSchaerfe.Scroll

    End Sub

    Private Sub TrackBarKonfigSchaerfe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarKonfigSchaerfe.ValueChanged
        ' The text box mirrors the bar and is what save writes for sharpness.
        txtStrobo_KonfigSchaerfe.Text = TrackBarKonfigSchaerfe.Value
    End Sub

    Private Sub txtStrobo_KonfigManFrequenz_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigManFrequenz.LostFocus


    End Sub

    Private Sub txtStrobo_KonfigManFrequenz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigManFrequenz.TextChanged

    End Sub

    Private Sub txtStrobo_KonfigMinVerz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigMinVerz.TextChanged

    End Sub

    ''' <summary>
    ''' Only sets the controls to defaults; nothing is written until save is pressed. Changing the
    ''' bar values raises ValueChanged, which updates the linked text boxes, so FreezePos 0 shows
    ''' 100. The two autostart combo boxes are left unchanged.
    ''' </summary>
    Private Sub btnStrobo_KonfigWerkseinstellung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrobo_KonfigWerkseinstellung.Click
        radAuto.Checked = True
        TrackBarKonfigStrom.Value = 100
        txtStrobo_KonfigManFrequenz.Text = "80"
        radSlomo.Checked = True
        TrackBarFreezePos.Value = 0
        TrackBarKonfigSchaerfe.Value = 7
        ' The comma form matches what the LostFocus handlers produce from dotted input.
        txtStrobo_KonfigMinVerz.Text = "0,1"
        txtStrobo_KonfigMaxVerz.Text = "1"
        txtStrobo_KonfigVerz.Text = "0,8"

    End Sub

    Private Sub lblStrobo_KonfigMaxVerz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStrobo_KonfigMaxVerz.Click

    End Sub

    Private Sub lblStrobo_KonfigMinVerz_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStrobo_KonfigMinVerz_Info.Click

    End Sub

    Private Sub txtStrobo_KonfigVerz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigVerz.TextChanged

    End Sub

    Private Sub txtStrobo_KonfigMaxVerz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrobo_KonfigMaxVerz.TextChanged

    End Sub
End Class
