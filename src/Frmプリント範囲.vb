''' <summary>
''' Builds the print-range entry screen from definition arrays that must be filled before Load
''' (gudt項目Data, the radio and check group data, Fkey), and passes user actions back through events.
''' Load places each text item and the five button groups. Enter, Validating and Validated track
''' each text box against its value at focus-in, check the format, refresh staff and customer names
''' over mcnnMate, and raise change events. Function keys map to numbers 1–24: Shift+F1 changes the
''' staff, F12 runs the From–To range checks and then raises Out with mblnERR_On set, and any other
''' enabled key just raises Out.
''' </summary>
Public Class Frmプリント範囲
    '********************************************************************************
    '*  [処理概要]  プリント範囲（条件入力）画面
    '*              画面定義（項目Data・チェック／ラジオ定義）から画面を組み立て、
    '*              入力とファンクションキーをイベントで呼び元へ渡す。
    '********************************************************************************
    Public Event Frmプリント範囲_Out(ByVal e As Integer)
    ''' <summary>
    ''' TxtIn and Txtchg carry the text box Tag. The radio and check events carry the button number
    ''' 1–8, taken from the control name.
    ''' </summary>
    Public Event Frmプリント範囲_TxtIn(ByVal e As Integer)
    Public Event Frmプリント範囲_Txtchg(ByVal e As Integer)
    Public Event Frmプリント範囲_Rbn1Chg(ByVal e As Integer)
    Public Event Frmプリント範囲_Rbn2Chg(ByVal e As Integer)
    Public Event Frmプリント範囲_Rbn3Chg(ByVal e As Integer)
    Public Event Frmプリント範囲_Chk1Chg(ByVal e As Integer)
    Public Event Frmプリント範囲_Chk2chg(ByVal e As Integer)
    Public Event Frmプリント範囲_ShownGo()

    Public mcnnMate As Npgsql.NpgsqlConnection
    Public gobjCommDB As clsCommDB
    Public mstr画面定義_File As String
    Public gudtCommandData() As udtCommandData
    Public gudtチェックボックス項目Data() As udtグループ項目Data
    Public gudtラジオボックス項目Data() As udtグループ項目Data
    Public gudt項目Data() As udt項目Data
    ''' <summary>
    ''' Indexed 1 to 24 by function-key number, where Shift adds 12. CntFP_cntFkey_Down ignores any
    ''' key whose entry is False, and subFkey_Function copies entries 1–24 to the key bar.
    ''' </summary>
    Public Fkey(24) As Boolean
    Public mblnChk_Cancel As Boolean
    ''' <summary>
    ''' Set by the F12 handler before it raises Out: True when a From–To check failed.
    ''' </summary>
    Public mblnERR_On As Boolean
    Public glngIni担当者 As Long

    Private mstrTxt_In As String                            'Focus In時のテキスト

    ''' <summary>
    ''' Item numbers index gudt項目Data. txt_Validating derives one of them from a text box Tag.
    ''' </summary>
    Private Const C_店舗 As Integer = 1
    Private Const C_年月 As Integer = 2
    Private Const C_日付 As Integer = 3
    Private Const C_得意先 As Integer = 10
    Private Const C_担当者 As Integer = 11
    Private Const C_レポート As Integer = 14
    ''' <summary>
    ''' Function-key numbers as produced by the KeyDown mapping: 12 is F12 and 13 is Shift+F1.
    ''' </summary>
    Private Const C_F実行 As Integer = 12
    Private Const C_F担当 As Integer = 13

    Private Sub Frmプリント範囲_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The staff code is copied here, so sub担当者変更 changes only this form's copy.
        glngIni担当者 = mdlH0908YK.glngIni担当者

        '----------------------------
        '項目の配置
        '----------------------------
        subItem_Set(C_店舗, lbl店舗, txt店舗From, lbl店舗To, txt店舗To, Nothing, Nothing)
        subItem_Set(C_年月, lbl年月, txt年月From, Nothing, Nothing, Nothing, Nothing)
        subItem_Set(C_日付, lbl日付, txt日付From, lbl日付To, txt日付To, Nothing, Nothing)
        subItem_Set(C_得意先, lbl得意先, txt得意先From, lbl得意先To, txt得意先To, lbl得意先NmFrom, lbl得意先NmTo)
        subItem_Set(C_担当者, lbl担当者, txt担当者From, lbl担当者To, txt担当者To, lbl担当者NmFrom, lbl担当者NmTo)
        subItem_Set(C_レポート, lblレポート, txtレポートFrom, Nothing, Nothing, Nothing, Nothing)

        ' These assignments run after subItem_Set, so they replace the definition's initial values
        ' for these three boxes.
        txt年月From.Text = Format(Now(), "yyyy/MM")
        txt日付From.Text = ""
        txt日付To.Text = ""
        ' Each combo goes 4 pixels to the right of its date box. This only works after subItem_Set
        ' has given the boxes their final positions.
        cbo日付From.Location = New Point(txt日付From.Right + 4, txt日付From.Top)
        cbo日付To.Location = New Point(txt日付To.Right + 4, txt日付To.Top)
        ' Names are filled once for the initial codes, because Validated refreshes them only after
        ' an edit.
        subNm_Disp()

        '----------------------------
        'ラジオボックス・チェックボックス
        '----------------------------
        subGroup_Set(gbxラジオ1, gudtラジオボックス項目Data(1), New ButtonBase() {rbn1_1, rbn1_2, rbn1_3, rbn1_4, rbn1_5, rbn1_6})
        subGroup_Set(gbxラジオ2, gudtラジオボックス項目Data(2), New ButtonBase() {rbn2_1, rbn2_2, rbn2_3, rbn2_4, rbn2_5, rbn2_6})
        subGroup_Set(gbxラジオ3, gudtラジオボックス項目Data(3), New ButtonBase() {rbn3_1, rbn3_2, rbn3_3, rbn3_4, rbn3_5, rbn3_6})
        subGroup_Set(gbxチェック1, gudtチェックボックス項目Data(1), New ButtonBase() {chk1_1, chk1_2, chk1_3, chk1_4, chk1_5, chk1_6})
        subGroup_Set(gbxチェック2, gudtチェックボックス項目Data(2), New ButtonBase() {chk2_1, chk2_2, chk2_3, chk2_4, chk2_5, chk2_6})
    End Sub

    Private Sub Frmプリント範囲_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' Lets the caller run its own start-up once the form is visible.
        RaiseEvent Frmプリント範囲_ShownGo()
    End Sub

    ''' <summary>
    ''' 項目を定義の位置に置く。見出しは座標の左、From、(名称)、To指定時は「～」To(名称)。
    ''' Flag 0の項目は表示しない。
    ''' </summary>
    Private Sub subItem_Set(ByVal intItem As Integer, ByVal lbl As Label, ByVal txtF As TextBox, ByVal lblTo As Label, ByVal txtT As TextBox, ByVal lblNmF As Label, ByVal lblNmT As Label)
        Dim wblnUse As Boolean
        Dim wblnTo As Boolean
        Dim wintX As Integer

        With gudt項目Data(intItem)
            wblnUse = (.mintFlag = 1)
            ' The To part needs both the item in use and mintToTxtFlag = 1.
            wblnTo = wblnUse And .mintToTxtFlag = 1

            lbl.Text = Trim(.mstrName)
            ' The label ends 4 pixels left of the From box. For example, PosX 200 and label width
            ' 80 give X = 116.
            lbl.Location = New Point(.mintPosX - lbl.Width - 4, .mintPosY)
            lbl.Visible = wblnUse
            txtF.Location = New Point(.mintPosX, .mintPosY - 1)
            txtF.Text = .mlngInitFrom
            ' From gets 2n and To gets 2n+1, so tabbing follows mintIndex order with From before
            ' To. For example, mintIndex 3 gives 6 and 7.
            txtF.TabIndex = .mintIndex * 2
            txtF.TabStop = (.mintTabStop = 1)
            txtF.Visible = wblnUse
            ' wintX is a running X position that advances past the From box, then the optional
            ' name label, each time with a 4-pixel gap. The To box is then placed directly at
            ' lblTo.Right.
            wintX = txtF.Right + 4
            If lblNmF IsNot Nothing Then
                lblNmF.Location = New Point(wintX, .mintPosY)
                lblNmF.Visible = wblnUse
                wintX = lblNmF.Right + 4
            End If
            ' lblTo is used without a check, so it must be passed whenever txtT is. Every call in
            ' Load passes both or neither.
            If txtT IsNot Nothing Then
                lblTo.Location = New Point(wintX, .mintPosY)
                lblTo.Visible = wblnTo
                txtT.Location = New Point(lblTo.Right, .mintPosY - 1)
                txtT.Text = .mlngInitTo
                txtT.TabIndex = .mintIndex * 2 + 1
                ' To copies From's tab stop, so the two boxes are reached or skipped together.
                txtT.TabStop = txtF.TabStop
                txtT.Visible = wblnTo
                If lblNmT IsNot Nothing Then
                    lblNmT.Location = New Point(txtT.Right + 4, .mintPosY)
                    lblNmT.Visible = wblnTo
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' グループボックスを定義の位置・大きさに置き、ボタン1～6を表示・選択する。7・8は表示しない。
    ''' </summary>
    Private Sub subGroup_Set(ByVal gbx As GroupBox, ByVal udt As udtグループ項目Data, ByVal btn() As ButtonBase)
        Dim wI As Integer
        ' The structure is boxed once so the reflection reads in fncField all work on the same
        ' copy.
        Dim wobj As Object = udt

        gbx.Text = Trim(udt.mstrGbxNm)
        gbx.Location = New Point(udt.mintLocationX, udt.mintLocationY)
        gbx.Size = New Size(udt.mintSizeWidth, udt.mintSizeHeight)
        gbx.Visible = (udt.mintFlag = 1)
        For wI = 1 To 6
            ' Field names are built from the button number. For example, button 3 reads
            ' mstrchkNm3, mintchkNm3_X, mintchkNm3_Y, mblnchkNm3Flag and mblnchkNm3_Chk.
            btn(wI - 1).Text = Trim(fncField(wobj, "mstrchkNm" & wI))
            btn(wI - 1).Location = New Point(fncField(wobj, "mintchkNm" & wI & "_X"), fncField(wobj, "mintchkNm" & wI & "_Y"))
            btn(wI - 1).Visible = fncField(wobj, "mblnchkNm" & wI & "Flag")
            If TypeOf btn(wI - 1) Is RadioButton Then
                ' A radio button is only ever set to True, never cleared, because checking one
                ' clears its siblings in the same group box. If several are flagged, the last one
                ' wins. Setting Checked also raises CheckedChanged, so the Rbn and Chk events
                ' already reach the caller during Load.
                If fncField(wobj, "mblnchkNm" & wI & "_Chk") Then CType(btn(wI - 1), RadioButton).Checked = True
            Else
                CType(btn(wI - 1), CheckBox).Checked = fncField(wobj, "mblnchkNm" & wI & "_Chk")
            End If
        Next
    End Sub

    Private Function fncField(ByVal obj As Object, ByVal strName As String) As Object
        ' GetField finds only a public instance field with exactly this name. An unknown name
        ' returns Nothing, and the GetValue call then throws.
        Return GetType(udtグループ項目Data).GetField(strName).GetValue(obj)
    End Function

    '********************************************************************************
    '*  [処理概要]  テキストボックス　Focus In・値チェック・変更イベント
    '********************************************************************************
    Private Sub txt_Enter(sender As Object, e As System.EventArgs) Handles txt店舗From.Enter, txt店舗To.Enter, txt年月From.Enter, txt日付From.Enter, txt日付To.Enter,
        txt得意先From.Enter, txt得意先To.Enter, txt担当者From.Enter, txt担当者To.Enter, txtレポートFrom.Enter
        ' This value is the baseline: Validating and Validated do nothing while the text still
        ' equals it.
        mstrTxt_In = CType(sender, TextBox).Text
        ' Each text box Tag must hold integer text, because it is converted with CInt and passed
        ' as the event argument.
        RaiseEvent Frmプリント範囲_TxtIn(CInt(CType(sender, TextBox).Tag))
    End Sub

    '年月はyyyy/MM、日付はyyyy/MM/dd、コードと締日は整数。誤りは項目のメッセージを出しFocusを戻す。
    Private Sub txt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt店舗From.Validating, txt店舗To.Validating, txt年月From.Validating, txt日付From.Validating,
        txt日付To.Validating, txt得意先From.Validating, txt得意先To.Validating, txt担当者From.Validating,
        txt担当者To.Validating, txtレポートFrom.Validating
        Dim wtxt As TextBox = CType(sender, TextBox)
        ' Two consecutive Tags map to one item through integer division. For example, Tags 5 and 6
        ' both give (Tag+1)\2 = 3, which is 日付, and Tags 3 and 4 give 2, which is 年月.
        Dim wintItem As Integer = (CInt(wtxt.Tag) + 1) \ 2
        Dim wbln As Boolean
        Dim wdat As Date
        Dim wlng As Long

        ' An untouched field is never checked, so an invalid initial value passes if the user does
        ' not edit it.
        If wtxt.Text = mstrTxt_In Then Exit Sub
        Select Case wintItem
            Case C_年月
                wbln = Date.TryParseExact(wtxt.Text, "yyyy/MM", Nothing, Globalization.DateTimeStyles.None, wdat)
            Case C_日付
                wbln = Date.TryParseExact(wtxt.Text, "yyyy/MM/dd", Nothing, Globalization.DateTimeStyles.None, wdat)
            Case Else
                ' NumberStyles.None accepts plain digits only, so "-1", " 12" and an empty box all
                ' fail. This branch covers the store, customer, staff and report items.
                wbln = Long.TryParse(wtxt.Text, Globalization.NumberStyles.None, Nothing, wlng)
        End Select
        If wbln = False Then
            MsgBox(Trim(gudt項目Data(wintItem).mstrMemo1))
            ' Cancel keeps the focus in the box until the text is valid or restored.
            e.Cancel = True
        End If
    End Sub

    Private Sub txt_Validated(sender As Object, e As System.EventArgs) Handles txt店舗From.Validated, txt店舗To.Validated, txt年月From.Validated, txt日付From.Validated,
        txt日付To.Validated, txt得意先From.Validated, txt得意先To.Validated, txt担当者From.Validated,
        txt担当者To.Validated, txtレポートFrom.Validated
        Dim wtxt As TextBox = CType(sender, TextBox)

        If wtxt.Text = mstrTxt_In Then Exit Sub
        ' The baseline is updated so a later Validated without an edit raises nothing.
        mstrTxt_In = wtxt.Text
        ' All four name labels are refreshed whichever field changed.
        subNm_Disp()
        RaiseEvent Frmプリント範囲_Txtchg(CInt(wtxt.Tag))
    End Sub

    '担当者・顧客の名称を表示する。マスターに無い時は空白。
    Private Sub subNm_Disp()
        lbl担当者NmFrom.Text = fncNm_Get("tanto", txt担当者From.Text)
        lbl担当者NmTo.Text = fncNm_Get("tanto", txt担当者To.Text)
        lbl得意先NmFrom.Text = fncNm_Get("kmf", txt得意先From.Text)
        lbl得意先NmTo.Text = fncNm_Get("kmf", txt得意先To.Text)
    End Sub

    Private Function fncNm_Get(ByVal strTable As String, ByVal strCd As String) As String
        Dim wlng As Long
        ' Empty or non-numeric text returns "" without querying, for example when a To box is
        ' blank.
        If Long.TryParse(strCd, wlng) = False Then Return ""
        Try
            ' The table name is joined into the SQL text. This form passes only "tanto" and "kmf".
            ' The company comes from gintIni会社 and the code is a parameter.
            Using cmd As New Npgsql.NpgsqlCommand("SELECT nm FROM " & strTable & " WHERE kaisya = @kaisya AND cd = @cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", gintIni会社)
                cmd.Parameters.AddWithValue("cd", wlng)
                Dim wobj As Object = cmd.ExecuteScalar()
                If wobj Is Nothing OrElse IsDBNull(wobj) Then Return ""
                Return CStr(wobj)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '********************************************************************************
    '*  [処理概要]  ラジオボックス・チェックボックス変更イベント
    '********************************************************************************
    Private Sub rbn_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbn1_1.CheckedChanged, rbn1_2.CheckedChanged, rbn1_3.CheckedChanged, rbn1_4.CheckedChanged,
        rbn1_5.CheckedChanged, rbn1_6.CheckedChanged, rbn1_7.CheckedChanged, rbn1_8.CheckedChanged,
        rbn2_1.CheckedChanged, rbn2_2.CheckedChanged, rbn2_3.CheckedChanged, rbn2_4.CheckedChanged,
        rbn2_5.CheckedChanged, rbn2_6.CheckedChanged, rbn2_7.CheckedChanged, rbn2_8.CheckedChanged,
        rbn3_1.CheckedChanged, rbn3_2.CheckedChanged, rbn3_3.CheckedChanged, rbn3_4.CheckedChanged,
        rbn3_5.CheckedChanged, rbn3_6.CheckedChanged, rbn3_7.CheckedChanged, rbn3_8.CheckedChanged
        Dim wrbn As RadioButton = CType(sender, RadioButton)
        ' The name is read by position. For example, "rbn2_5" gives Mid(…,6) = "5" as the number
        ' and Mid(…,4,1) = "2" as the group.
        Dim wintNo As Integer = CInt(Mid(wrbn.Name, 6))

        ' CheckedChanged fires for the button being cleared as well as the one being set. Only the
        ' newly checked button raises an event.
        If wrbn.Checked = False Then Exit Sub
        Select Case Mid(wrbn.Name, 4, 1)
            Case "1"
                RaiseEvent Frmプリント範囲_Rbn1Chg(wintNo)
            Case "2"
                RaiseEvent Frmプリント範囲_Rbn2Chg(wintNo)
            Case "3"
                RaiseEvent Frmプリント範囲_Rbn3Chg(wintNo)
        End Select
    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As System.EventArgs) Handles chk1_1.CheckedChanged, chk1_2.CheckedChanged, chk1_3.CheckedChanged, chk1_4.CheckedChanged,
        chk1_5.CheckedChanged, chk1_6.CheckedChanged, chk1_7.CheckedChanged, chk1_8.CheckedChanged,
        chk2_1.CheckedChanged, chk2_2.CheckedChanged, chk2_3.CheckedChanged, chk2_4.CheckedChanged,
        chk2_5.CheckedChanged, chk2_6.CheckedChanged, chk2_7.CheckedChanged, chk2_8.CheckedChanged
        Dim wchk As CheckBox = CType(sender, CheckBox)
        Dim wintNo As Integer = CInt(Mid(wchk.Name, 6))

        ' A checkbox raises its event on both check and uncheck. Group "1" raises Chk1Chg, and
        ' every other group raises Chk2chg.
        If Mid(wchk.Name, 4, 1) = "1" Then
            RaiseEvent Frmプリント範囲_Chk1Chg(wintNo)
        Else
            RaiseEvent Frmプリント範囲_Chk2chg(wintNo)
        End If
    End Sub

    '********************************************************************************
    '*  [処理概要]  キー制御(KeyDown)　F1～F12：1～12、Shift+F1～F12：13～24
    '********************************************************************************
    Private Sub Frmプリント範囲_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.F1 to Keys.F12 are 112 to 123, so subtracting 111 gives 1–12 and Shift adds 12. For
        ' example, Shift+F12 gives 24.
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            If e.Shift Then
                CntFP.cntFkey_Down_Chk(e.KeyCode - 111 + 12)
            Else
                CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
            End If
            ' Marks the function key as handled so it goes no further.
            e.Handled = True
        End If
    End Sub

    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        ' A key whose Fkey entry is False does nothing, not even raise Out.
        If Fkey(e) = False Then Exit Sub

        Select Case e
            Case C_F担当
                sub担当者変更()
            Case C_F実行
                mblnERR_On = False
                ' The checks run in a fixed order and stop at the first failure, so only one
                ' message appears and focus goes to that item's From box.
                For Each wintItem As Integer In New Integer() {C_店舗, C_日付, C_得意先, C_担当者}
                    If fnc範囲チェック(wintItem) = False Then
                        mblnERR_On = True
                        Exit For
                    End If
                Next
                ' Out is raised whether or not a check failed. The handler has to read mblnERR_On
                ' to tell the two cases apart.
                RaiseEvent Frmプリント範囲_Out(e)
            Case Else
                RaiseEvent Frmプリント範囲_Out(e)
        End Select
    End Sub

    '表示中のFrom～Toの範囲チェック。From ＞ To の時はメッセージを出しFromへ
    Private Function fnc範囲チェック(ByVal intItem As Integer) As Boolean
        Dim wtxtF As TextBox
        Dim wtxtT As TextBox

        ' A hidden item, or one without a To box, always passes.
        If gudt項目Data(intItem).mintFlag <> 1 Or gudt項目Data(intItem).mintToTxtFlag <> 1 Then Return True
        Select Case intItem
            Case C_店舗
                wtxtF = txt店舗From : wtxtT = txt店舗To
            Case C_日付
                wtxtF = txt日付From : wtxtT = txt日付To
            Case C_得意先
                wtxtF = txt得意先From : wtxtT = txt得意先To
            Case Else
                wtxtF = txt担当者From : wtxtT = txt担当者To
        End Select
        ' Slashes are removed so Val compares numbers: yyyy/MM/dd becomes an eight-digit number in
        ' date order, and equal values pass. An empty box gives 0, so an empty From always passes,
        ' and an empty To fails against any positive From.
        If Val(Replace(wtxtF.Text, "/", "")) <= Val(Replace(wtxtT.Text, "/", "")) Then Return True

        ' The display name has '*' and ':' removed before it goes into the message.
        MsgBox(Trim(Replace(Replace(gudt項目Data(intItem).mstrName, "*", ""), ":", "")) & "の範囲指定が正しくありません。（開始＞終了）")
        wtxtF.Focus()
        Return False
    End Function

    '担当者変更（Shift+F1）：担当者マスターにあるコードのみ
    Private Sub sub担当者変更()
        Dim wstr As String

        wstr = InputBox("担当者コードを入力してください。", "担当者")
        ' A cancelled InputBox returns "", which finds no name. A code whose stored name is empty
        ' or null is also rejected here.
        If fncNm_Get("tanto", wstr) <> "" Then
            ' CLng is given text that Long.TryParse inside fncNm_Get already accepted.
            glngIni担当者 = CLng(wstr)
            ' The code is zero-padded to five digits, for example 42 becomes "00042", and written
            ' to header slot 8 before the header is redrawn.
            CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
            CntHP.mcntHP_Disp()
        Else
            MsgBox("担当者コードが登録されていません。")
        End If
    End Sub

    '********************************************************************************
    '*  [処理概要]  ファンクションキー表示
    '********************************************************************************
    Public Sub subFkey_Function()
        Dim wI As Integer
        For wI = 1 To 24
            ' Call this again after changing Fkey so the key bar shows what CntFP_cntFkey_Down
            ' will accept. Entry 0 is not copied.
            CntFP.mcntFPintF_FUNC(wI) = Fkey(wI)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub

    '店舗名称（店舗項目を使う時のみ）
    Public Function fncTenpo_Nm_Get(ByVal intCd As Integer) As String
        ' When the store item is hidden, this returns "" without querying the store master.
        If gudt項目Data(C_店舗).mintFlag <> 1 Then Return ""
        Return gobjTenpo.fncTenpo_Nm_Get(gintIni会社, intCd)
    End Function
End Class
