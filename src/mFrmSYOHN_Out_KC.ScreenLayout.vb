Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------
    Private Sub sub画面項目セット処理()

        ' Element 0 of gudt項目Data carries the screen title in mstrMemo1 and is not a field, which
        ' is why the field loop starts at 1. RTrim removes only trailing spaces.
        gHeaderTitle = RTrim(gudt項目Data(C_タイトル).mstrMemo1)

        ' The same counter drives both loops in this method. It first walks the field entries from
        ' 1 to C_ダミー3 and then the two option groups. It needs no reset between them, because each
        ' For statement sets its own start value.
        Dim i As Integer
        ' intStartLine collects the smallest Top and intEndLine the largest bottom edge over every
        ' shown row and option group. 780 is the seed that the first shown row has to undercut. If
        ' nothing at all is shown, both end as 780 after the final addition, and the panel becomes
        ' 782 high.
        intStartLine = 780 'Int画面の一番下の位置
        ' Starting at zero lets the first shown row or group replace the seed, since any real
        ' bottom edge is larger. Both seeds are read again only after both loops have finished,
        ' when the panel height is worked out.
        intEndLine = 0

        ' Each pass reads the element of gudt項目Data whose index equals the Case value. An index
        ' with no matching Case does nothing.
        For i = 1 To C_ダミー3
            ' Every leading-dot member inside this block reads the current configuration element.
            ' The element is only read here and never written, so calling the method again with
            ' unchanged data lays out the same rows in the same places.
            With gudt項目Data(i)
                ' A Case constant outside 1 to C_ダミー3 would never match, because i only walks that
                ' range. Each Case body touches only the controls of its own row, so rows can be
                ' edited one at a time without affecting the others.
                Select Case i
                    ' Row 1 is the date range. It has text boxes and name labels and no combo
                    ' boxes.
                    Case C_日付
                        ' Only mintFlag = 1 shows a row. No branch hides controls for other
                        ' values, so a row that is switched off keeps the state it had before this
                        ' method ran.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl01日付.Left = .mintPosX
                            ' Every part of a row is placed at mintPosX plus a fixed offset: the
                            ' From box at C_Left_FrTx, the From name at C_Left_FrNm, the から label
                            ' at C_Left_Kara, the To box at C_Left_ToTx and the To name at
                            ' C_Left_ToNm. Changing one offset moves that part on every row.
                            txt01日付From.Left = .mintPosX + C_Left_FrTx
                            lbl01日付NmFrom.Left = .mintPosX + C_Left_FrNm
                            ' The から label is positioned on every shown row, even when
                            ' mintToTxtFlag is not 1. Only its visibility separates a single-value
                            ' row from a range row, so turning the To side on later needs no new
                            ' layout.
                            lbl01日付から.Left = .mintPosX + C_Left_Kara
                            txt01日付To.Left = .mintPosX + C_Left_ToTx
                            ' The To name label sits at its own offset beside the To box,
                            ' mirroring the From name label beside the From box.
                            lbl01日付NmTo.Left = .mintPosX + C_Left_ToNm
                            ' The note label shares the From box's left edge.
                            lbl01日付Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl01日付.Top = .mintPosY
                            ' Every part except the note shares this one Top, so the caption,
                            ' boxes, separator and name labels line up on a single horizontal
                            ' line.
                            txt01日付From.Top = .mintPosY
                            lbl01日付NmFrom.Top = .mintPosY
                            lbl01日付から.Top = .mintPosY
                            txt01日付To.Top = .mintPosY
                            lbl01日付NmTo.Top = .mintPosY
                            ' The note sits 22 pixels below the row's Top, as a second line under
                            ' the From box.
                            lbl01日付Note.Top = .mintPosY + C_Top_Note

                            ''''チェックマーク
                            If .mintIndex = 1 Then
                                ' mTxtBox takes the From box of a row with mintIndex 1 whatever
                                ' gintIni店舗 holds. A row with mintIndex 3 takes it only when
                                ' gintIni店舗 is neither 0 nor 99999, which is the same condition
                                ' under which the store boxes are disabled in Case 3. If several
                                ' rows match, the one with the higher Case number is kept, because
                                ' the loop runs upward and each match overwrites the last.
                                mTxtBox = txt01日付From
                            ' With tab indexes stepping by 2, index 3 is the row right after index
                            ' 1. It becomes the mTxtBox target when the store row is locked,
                            ' because the store row claims index 1 only under gintIni店舗 0 or
                            ' 99999.
                            ElseIf .mintIndex = 3 Then
                                ' The empty Then branch means that for 0 or 99999 a row with index
                                ' 3 leaves mTxtBox as it was.
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    ' This assignment runs under exactly the condition that
                                    ' disables the store boxes further down. So the row at index 3
                                    ' takes over from a store box that cannot be edited.
                                    mTxtBox = txt01日付From
                                End If
                            End If

                            'TabIndex
                            txt01日付From.TabIndex = .mintIndex
                            ' CBool turns any nonzero mintTabStop into True and 0 into False. The
                            ' From and To boxes always get the same setting.
                            txt01日付From.TabStop = CBool(.mintTabStop)
                            ' The To box takes mintIndex + 1, so each row uses two tab positions.
                            ' Configured indexes must therefore step by at least 2, as in 1, 3, 5.
                            ' Rows set to 1 and 2 would give the first row's To box and the second
                            ' row's From box the same TabIndex.
                            txt01日付To.TabIndex = .mintIndex + 1
                            ' TabStop False keeps both boxes out of Tab navigation, but their
                            ' TabIndex values still hold their places in the form's order.
                            txt01日付To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl01日付.Text = .mstrName.Trim

                            'オブジェクトを見えるようにする
                            lbl01日付.Visible = True
                            ' The From side is made visible and enabled first. The To block and
                            ' the note branch below then add to or undo this, so these three steps
                            ' must keep their order.
                            lbl01日付NmFrom.Visible = True
                            ' Visible and Enabled are both set. A row that an earlier run left
                            ' hidden or disabled therefore comes back fully usable on its From
                            ' side.
                            txt01日付From.Visible = True
                            lbl01日付.Enabled = True
                            lbl01日付NmFrom.Enabled = True
                            ' This method never disables the date boxes, so enabling the From box
                            ' here is the last word on its Enabled state in this run.
                            txt01日付From.Enabled = True

                            ' Without mintToTxtFlag = 1 the row stays a single-value input. The から
                            ' label, To box and To name keep their previous state.
                            If .mintToTxtFlag = 1 Then
                                ' The から label, To box and To name label are all switched by one
                                ' flag, so the separator never appears on this row without a To
                                ' box beside it.
                                lbl01日付NmTo.Visible = True
                                lbl01日付から.Visible = True
                                txt01日付To.Visible = True
                                lbl01日付NmTo.Enabled = True
                                lbl01日付から.Enabled = True
                                ' Nothing in this block writes the To box's Text, so whatever it
                                ' showed before stays.
                                txt01日付To.Enabled = True
                            End If

                            ' This branch runs after the To side was shown and switches the name
                            ' labels back off. So with mintNoteFlag = 1 the note replaces them
                            ' even when mintToTxtFlag is 1. Placed above the To block, it would
                            ' let the To name label come back.
                            If .mintNoteFlag = 1 Then
                                ' The note label is switched on only through this branch. With any
                                ' other mintNoteFlag it keeps the state it had before this method
                                ' ran.
                                lbl01日付Note.Visible = True
                                lbl01日付Note.Enabled = True
                                ' The note text is rewritten on every run with mintNoteFlag 1, so
                                ' a changed configuration shows its new note without any further
                                ' step.
                                lbl01日付Note.Text = .mstrNoteContents
                                ' Only the name labels are removed here. The date boxes stay
                                ' visible and enabled, so the note replaces the names but not the
                                ' input.
                                lbl01日付NmFrom.Visible = False
                                lbl01日付NmFrom.Enabled = False
                                lbl01日付NmTo.Visible = False
                                lbl01日付NmTo.Enabled = False
                            End If

                            ' Both ends of the range get one byte limit from the same field, so
                            ' From and To always accept the same length.
                            txt01日付From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt01日付To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            ' MaxLength gets the same configured value as NnsMaxByte, so both
                            ' limits change together when the configuration changes.
                            txt01日付From.MaxLength = .mintNnsMaxByte
                            ' The limits are set even while the To box is hidden, so showing it on
                            ' a later run needs no second pass.
                            txt01日付To.MaxLength = .mintNnsMaxByte
                            ' Both boxes of the row carry the same Tag, here the row's Case
                            ' number. No default text is written into the date boxes, so they keep
                            ' whatever text they already hold.
                            txt01日付From.Tag = C_日付
                            txt01日付To.Tag = C_日付

                            ' Only the From box is measured, its Top for the upper limit and Top +
                            ' Height for the lower one. The other parts share its Top. The note
                            ' label 22 pixels lower is not counted.
                            If intStartLine > txt01日付From.Top Then
                                ' Rows that are switched off never reach these checks, so they
                                ' never enlarge the panel, even if their controls are still
                                ' visible from an earlier state.
                                intStartLine = txt01日付From.Top
                            End If

                            ' Example: rows at Top 10 and 40 with boxes 20 high leave intStartLine
                            ' at 10 and intEndLine at 60.
                            If intEndLine < txt01日付From.Top + txt01日付From.Height Then
                                ' Height is whatever the box already has. This method sets Top and
                                ' Left, and one Width, but never the Height of a text box.
                                intEndLine = txt01日付From.Top + txt01日付From.Height
                            End If

                        End If

                    ' The time row uses the date row's layout. Its caption is taken as stored,
                    ' without trimming, and no default text is written into its boxes.
                    Case C_時間
                        ' As on the date row, nothing below runs unless mintFlag is 1. Otherwise
                        ' the time row's controls keep their earlier placement and state.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl02時間.Left = .mintPosX
                            txt02時間From.Left = .mintPosX + C_Left_FrTx
                            lbl02時間NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl02時間から.Left = .mintPosX + C_Left_Kara
                            txt02時間To.Left = .mintPosX + C_Left_ToTx
                            lbl02時間NmTo.Left = .mintPosX + C_Left_ToNm
                            ' The note shares the From box's left edge, as on every row.
                            lbl02時間Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl02時間.Top = .mintPosY
                            txt02時間From.Top = .mintPosY
                            lbl02時間NmFrom.Top = .mintPosY
                            lbl02時間から.Top = .mintPosY
                            txt02時間To.Top = .mintPosY
                            lbl02時間NmTo.Top = .mintPosY
                            lbl02時間Note.Top = .mintPosY + C_Top_Note

                            ' The claim rule is the same as on the date row. The Or operands in
                            ' the next condition come in the other order, which changes nothing.
                            If .mintIndex = 1 Then
                                mTxtBox = txt02時間From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 99999 Or gintIni店舗 = 0 Then
                                Else
                                    mTxtBox = txt02時間From
                                End If
                            End If

                            'TabIndex
                            txt02時間From.TabIndex = .mintIndex
                            ' The To box gets mintIndex + 1 on the next line, so the time row also
                            ' takes two consecutive tab positions.
                            txt02時間From.TabStop = CBool(.mintTabStop)
                            txt02時間To.TabIndex = .mintIndex + 1
                            txt02時間To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl02時間.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl02時間.Visible = True
                            lbl02時間NmFrom.Visible = True
                            txt02時間From.Visible = True
                            lbl02時間.Enabled = True
                            lbl02時間NmFrom.Enabled = True
                            txt02時間From.Enabled = True

                            ' Inside this block the assignments can come in any order, because
                            ' each property is set once and nothing reads it in between.
                            If .mintToTxtFlag = 1 Then
                                lbl02時間NmTo.Visible = True
                                txt02時間To.Visible = True
                                lbl02時間から.Visible = True
                                lbl02時間NmTo.Enabled = True
                                lbl02時間から.Enabled = True
                                txt02時間To.Enabled = True

                            End If

                            ' Because this branch comes after the To block, it can also hide the
                            ' To name label that the block just showed.
                            If .mintNoteFlag = 1 Then
                                lbl02時間Note.Visible = True
                                lbl02時間Note.Enabled = True
                                lbl02時間Note.Text = .mstrNoteContents
                                lbl02時間NmFrom.Visible = False
                                lbl02時間NmFrom.Enabled = False
                                lbl02時間NmTo.Visible = False
                                lbl02時間NmTo.Enabled = False
                            End If

                            ' Limits are set whether or not the boxes are visible.
                            txt02時間From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt02時間To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt02時間From.MaxLength = .mintNnsMaxByte
                            txt02時間To.MaxLength = .mintNnsMaxByte
                            ' The Tag again matches the loop index.
                            txt02時間From.Tag = C_時間
                            txt02時間To.Tag = C_時間

                            ' The time row feeds the same upper and lower limits as every other
                            ' shown row.
                            If intStartLine > txt02時間From.Top Then
                                intStartLine = txt02時間From.Top
                            End If

                            If intEndLine < txt02時間From.Top + txt02時間From.Height Then
                                intEndLine = txt02時間From.Top + txt02時間From.Height
                            End If

                        End If

                    ' The store row adds the combos cbo03店舗_F and cbo03店舗_T at C_Left_FrCm and
                    ' C_Left_ToCm. It is the only row whose enabled state and default depend on
                    ' gintIni店舗 and gintIni処理店舗.
                    Case C_店舗
                        ' Only mintFlag = 1 brings the store row on screen. The gintIni店舗 lock and
                        ' the default values below are skipped as well when the row is off.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl03店舗.Left = .mintPosX
                            txt03店舗From.Left = .mintPosX + C_Left_FrTx
                            ' The From combo has its own offset C_Left_FrCm and shares mintPosY
                            ' with the text box, so the two sit side by side on the same line.
                            cbo03店舗_F.Left = .mintPosX + C_Left_FrCm
                            lbl03店舗NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl03店舗から.Left = .mintPosX + C_Left_Kara
                            txt03店舗To.Left = .mintPosX + C_Left_ToTx
                            ' The To combo mirrors the From combo at C_Left_ToCm.
                            cbo03店舗_T.Left = .mintPosX + C_Left_ToCm
                            lbl03店舗NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl03店舗Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl03店舗.Top = .mintPosY
                            ' Combos and text boxes share the row's Top. Only the note sits lower.
                            cbo03店舗_F.Top = .mintPosY
                            txt03店舗From.Top = .mintPosY
                            lbl03店舗NmFrom.Top = .mintPosY
                            lbl03店舗から.Top = .mintPosY
                            cbo03店舗_T.Top = .mintPosY
                            txt03店舗To.Top = .mintPosY
                            lbl03店舗NmTo.Top = .mintPosY
                            lbl03店舗Note.Top = .mintPosY + C_Top_Note

                            ' For the store row the rule is turned around. mintIndex 1 claims
                            ' mTxtBox only when gintIni店舗 is 0 or 99999, and index 3 never claims
                            ' it here.
                            If gintIni店舗 = 99999 Or gintIni店舗 = 0 Then
                                ' A store row configured at any index other than 1 never claims
                                ' mTxtBox. With gintIni店舗 outside 0 and 99999 it never claims it
                                ' at all.
                                If .mintIndex = 1 Then
                                    mTxtBox = txt03店舗From
                                End If
                            End If

                            'TabIndex
                            txt03店舗From.TabIndex = .mintIndex
                            ' The tab settings apply to the text boxes only. The combos' TabIndex
                            ' and TabStop are left as they were.
                            txt03店舗From.TabStop = CBool(.mintTabStop)
                            txt03店舗To.TabIndex = .mintIndex + 1
                            txt03店舗To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl03店舗.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl03店舗.Visible = True
                            ' The From combo is shown and enabled together with the From text box.
                            ' Both stay that way unless the note branch or the lock below changes
                            ' them.
                            cbo03店舗_F.Visible = True
                            txt03店舗From.Visible = True
                            lbl03店舗NmFrom.Visible = True
                            lbl03店舗.Enabled = True
                            cbo03店舗_F.Enabled = True
                            txt03店舗From.Enabled = True
                            lbl03店舗NmFrom.Enabled = True

                            ' The To combo appears only together with the To text box, under the
                            ' same flag.
                            If .mintToTxtFlag = 1 Then
                                lbl03店舗から.Visible = True
                                cbo03店舗_T.Visible = True
                                txt03店舗To.Visible = True
                                lbl03店舗NmTo.Visible = True
                                lbl03店舗から.Enabled = True
                                cbo03店舗_T.Enabled = True
                                txt03店舗To.Enabled = True
                                ' Nothing so far depends on gintIni店舗. The lock that follows is
                                ' what can take these controls back out of use.
                                lbl03店舗NmTo.Enabled = True
                            End If

                            ' With a note, the name labels and both combos are hidden. The text
                            ' boxes stay, so the row keeps a From/To text range with the note
                            ' beneath it.
                            If .mintNoteFlag = 1 Then
                                ' The note branch runs before the lock. A locked row with a note
                                ' therefore ends with both text boxes visible but disabled, and
                                ' both combos hidden.
                                lbl03店舗NmFrom.Visible = False
                                lbl03店舗NmFrom.Enabled = False
                                cbo03店舗_F.Visible = False
                                cbo03店舗_F.Enabled = False
                                lbl03店舗NmTo.Visible = False
                                lbl03店舗NmTo.Enabled = False
                                cbo03店舗_T.Visible = False
                                cbo03店舗_T.Enabled = False
                                lbl03店舗Note.Visible = True
                                lbl03店舗Note.Enabled = True
                                lbl03店舗Note.Text = .mstrNoteContents
                            End If

                            '自動設定処理
                            '通常処理
                            If gintIni店舗 = 99999 Or gintIni店舗 = 0 Then
                            Else
                                ' Any other gintIni店舗 disables both store boxes and both combos.
                                ' This has to come after the enabling block above, otherwise that
                                ' block would switch them back on. The boxes stay visible and show
                                ' the preset range written below.
                                txt03店舗From.Enabled = False
                                ' The From and To boxes are locked together, so neither end of a
                                ' preset range can be edited.
                                txt03店舗To.Enabled = False
                                cbo03店舗_F.Enabled = False
                                ' The combos are disabled but stay visible, unless the note branch
                                ' above already hid them.
                                cbo03店舗_T.Enabled = False
                            End If

                            ' When gintIni処理店舗 is 99999, the configured defaults go into both the
                            ' text boxes and the combos. Any other value fills From and To with
                            ' that single value, for example 12 gives the range 12 to 12. In that
                            ' case the combos keep whatever text they had.
                            If gintIni処理店舗 = 99999 Then
                                ' CStr writes the configured numbers as plain digits. For example,
                                ' defaults 1 and 999 appear as "1" and "999".
                                txt03店舗From.Text = CStr(.mlngInitFrom)
                                txt03店舗To.Text = CStr(.mlngInitTo)

                                ' Only in this branch do the combos receive defaults, matching the
                                ' text boxes one for one.
                                cbo03店舗_F.Text = CStr(.mlngInitFrom)
                                cbo03店舗_T.Text = CStr(.mlngInitTo)
                            Else
                                ' mlngInitFrom and mlngInitTo are not read in this branch.
                                txt03店舗From.Text = CStr(gintIni処理店舗)
                                txt03店舗To.Text = CStr(gintIni処理店舗)
                            End If
                            ' The store boxes get one byte limit shared by both ends, as on every
                            ' row.
                            txt03店舗From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt03店舗To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt03店舗From.MaxLength = .mintNnsMaxByte
                            txt03店舗To.MaxLength = .mintNnsMaxByte
                            ' The combos get the same length limit as the text boxes.
                            cbo03店舗_F.MaxLength = .mintNnsMaxByte
                            cbo03店舗_T.MaxLength = .mintNnsMaxByte

                            ' Both store boxes carry Tag 3.
                            txt03店舗From.Tag = C_店舗
                            txt03店舗To.Tag = C_店舗

                            ' The store row's From box is the part that is measured. The combos
                            ' share its Top and so never change the limits on their own.
                            If intStartLine > txt03店舗From.Top Then
                                intStartLine = txt03店舗From.Top
                            End If

                            If intEndLine < txt03店舗From.Top + txt03店舗From.Height Then
                                intEndLine = txt03店舗From.Top + txt03店舗From.Height
                            End If

                        End If

                    ' Like the store row, this row pairs each text box with a combo placed at the
                    ' combo offsets.
                    Case C_大分類
                        ' This row has no lock. It is laid out only when its mintFlag is 1, like
                        ' every other row.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl04大分類.Left = .mintPosX
                            txt04大分類From.Left = .mintPosX + C_Left_FrTx
                            ' As on the store row, the combo sits at C_Left_FrCm on the same line
                            ' as the From box.
                            cbo04大分類_F.Left = .mintPosX + C_Left_FrCm
                            lbl04大分類NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl04大分類から.Left = .mintPosX + C_Left_Kara
                            txt04大分類To.Left = .mintPosX + C_Left_ToTx
                            cbo04大分類_T.Left = .mintPosX + C_Left_ToCm
                            lbl04大分類NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl04大分類Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl04大分類.Top = .mintPosY
                            txt04大分類From.Top = .mintPosY
                            cbo04大分類_F.Top = .mintPosY
                            lbl04大分類NmFrom.Top = .mintPosY
                            lbl04大分類から.Top = .mintPosY
                            txt04大分類To.Top = .mintPosY
                            cbo04大分類_T.Top = .mintPosY
                            lbl04大分類NmTo.Top = .mintPosY
                            lbl04大分類Note.Top = .mintPosY + C_Top_Note


                            ' The mTxtBox rule is the same as on the date row. The From box can be
                            ' claimed here even if the note branch below then hides it.
                            If .mintIndex = 1 Then
                                mTxtBox = txt04大分類From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 99999 Or gintIni店舗 = 0 Then
                                Else
                                    mTxtBox = txt04大分類From
                                End If
                            End If

                            'TabIndex
                            txt04大分類From.TabIndex = .mintIndex
                            txt04大分類From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the next tab position even while it stays hidden.
                            txt04大分類To.TabIndex = .mintIndex + 1
                            txt04大分類To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl04大分類.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl04大分類.Visible = True
                            ' The text box and combo on the From side become visible together.
                            txt04大分類From.Visible = True
                            cbo04大分類_F.Visible = True
                            lbl04大分類NmFrom.Visible = True
                            lbl04大分類.Enabled = True
                            txt04大分類From.Enabled = True
                            cbo04大分類_F.Enabled = True
                            lbl04大分類NmFrom.Enabled = True

                            ' All four To-side controls share one flag.
                            If .mintToTxtFlag = 1 Then
                                lbl04大分類から.Visible = True
                                lbl04大分類NmTo.Visible = True
                                txt04大分類To.Visible = True
                                cbo04大分類_T.Visible = True
                                lbl04大分類から.Enabled = True
                                txt04大分類To.Enabled = True
                                cbo04大分類_T.Enabled = True
                                lbl04大分類NmTo.Enabled = True
                            End If

                            ' With a note, this row hides its text boxes, combos and name labels.
                            ' The caption and note remain, along with the から label if it was
                            ' shown.
                            If .mintNoteFlag = 1 Then
                                lbl04大分類Note.Visible = True
                                lbl04大分類Note.Enabled = True
                                lbl04大分類Note.Text = .mstrNoteContents
                                ' Here the boxes are disabled as well as hidden, so they cannot
                                ' take focus while the note is shown.
                                txt04大分類From.Visible = False
                                txt04大分類From.Enabled = False
                                cbo04大分類_F.Visible = False
                                cbo04大分類_F.Enabled = False
                                lbl04大分類NmFrom.Visible = False
                                lbl04大分類NmFrom.Enabled = False

                                ' These lines run even when mintToTxtFlag is not 1, so a note
                                ' always leaves the To side hidden.
                                txt04大分類To.Visible = False
                                txt04大分類To.Enabled = False
                                cbo04大分類_T.Visible = False
                                cbo04大分類_T.Enabled = False
                                lbl04大分類NmTo.Visible = False
                                lbl04大分類NmTo.Enabled = False


                            End If

                            ' Defaults are written even when the note branch hid the boxes, so a
                            ' hidden box still holds mlngInitFrom or mlngInitTo as text.
                            txt04大分類From.Text = CStr(.mlngInitFrom)
                            ' The combo receives the same text as its text box, so both start from
                            ' mlngInitFrom.
                            cbo04大分類_F.Text = CStr(.mlngInitFrom)

                            txt04大分類To.Text = CStr(.mlngInitTo)
                            ' The To combo likewise mirrors txt04大分類To.
                            cbo04大分類_T.Text = CStr(.mlngInitTo)

                            txt04大分類From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt04大分類To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt04大分類From.MaxLength = .mintNnsMaxByte
                            ' Each combo gets the same limit as its text box.
                            cbo04大分類_F.MaxLength = .mintNnsMaxByte
                            txt04大分類To.MaxLength = .mintNnsMaxByte
                            cbo04大分類_T.MaxLength = .mintNnsMaxByte
                            txt04大分類From.Tag = C_大分類
                            txt04大分類To.Tag = C_大分類

                            ' The measurement reads the From box's Top and Height even when the
                            ' note branch hid it, so a note row still counts toward the panel
                            ' size.
                            If intStartLine > txt04大分類From.Top Then
                                intStartLine = txt04大分類From.Top
                            End If

                            If intEndLine < txt04大分類From.Top + txt04大分類From.Height Then
                                intEndLine = txt04大分類From.Top + txt04大分類From.Height
                            End If

                        End If

                    ' This row uses the same box-and-combo layout as the preceding one, with Tag
                    ' 5.
                    Case C_分類
                        ' Like the row above, this row is laid out only with mintFlag 1 and pairs
                        ' each text box with a combo.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl05分類.Left = .mintPosX
                            txt05分類From.Left = .mintPosX + C_Left_FrTx
                            cbo05分類_F.Left = .mintPosX + C_Left_FrCm
                            lbl05分類NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl05分類から.Left = .mintPosX + C_Left_Kara
                            txt05分類To.Left = .mintPosX + C_Left_ToTx
                            cbo05分類_T.Left = .mintPosX + C_Left_ToCm
                            lbl05分類NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl05分類Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl05分類.Top = .mintPosY
                            txt05分類From.Top = .mintPosY
                            cbo05分類_F.Top = .mintPosY
                            lbl05分類NmFrom.Top = .mintPosY
                            lbl05分類から.Top = .mintPosY
                            txt05分類To.Top = .mintPosY
                            cbo05分類_T.Top = .mintPosY
                            lbl05分類NmTo.Top = .mintPosY
                            lbl05分類Note.Top = .mintPosY + C_Top_Note


                            ' The rule is the same: index 1 always claims mTxtBox, and index 3
                            ' claims it only when gintIni店舗 is neither 0 nor 99999.
                            If .mintIndex = 1 Then
                                mTxtBox = txt05分類From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt05分類From
                                End If
                            End If

                            'TabIndex
                            txt05分類From.TabIndex = .mintIndex
                            txt05分類From.TabStop = CBool(.mintTabStop)
                            txt05分類To.TabIndex = .mintIndex + 1
                            txt05分類To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl05分類.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl05分類.Visible = True
                            ' The From name label, combo and text box are shown first. The note
                            ' branch then decides whether they stay.
                            lbl05分類NmFrom.Visible = True
                            cbo05分類_F.Visible = True
                            txt05分類From.Visible = True
                            lbl05分類.Enabled = True
                            txt05分類From.Enabled = True
                            cbo05分類_F.Enabled = True
                            lbl05分類NmFrom.Enabled = True

                            ' The To side appears only with mintToTxtFlag 1.
                            If .mintToTxtFlag = 1 Then
                                lbl05分類から.Visible = True
                                txt05分類To.Visible = True
                                cbo05分類_T.Visible = True
                                lbl05分類NmTo.Visible = True
                                lbl05分類から.Enabled = True
                                txt05分類To.Enabled = True
                                cbo05分類_T.Enabled = True
                                lbl05分類NmTo.Enabled = True
                            End If

                            ' As on the row above, a note hides and disables both boxes, both
                            ' combos and both name labels.
                            If .mintNoteFlag = 1 Then
                                lbl05分類Note.Visible = True
                                lbl05分類Note.Enabled = True
                                lbl05分類Note.Text = .mstrNoteContents
                                txt05分類From.Visible = False
                                txt05分類From.Enabled = False
                                cbo05分類_F.Visible = False
                                cbo05分類_F.Enabled = False
                                lbl05分類NmFrom.Visible = False
                                lbl05分類NmFrom.Enabled = False

                                txt05分類To.Visible = False
                                txt05分類To.Enabled = False
                                cbo05分類_T.Visible = False
                                cbo05分類_T.Enabled = False
                                lbl05分類NmTo.Visible = False
                                lbl05分類NmTo.Enabled = False
                            End If

                            ' As in the row above, defaults go into the boxes and combos whether
                            ' or not the note hid them.
                            txt05分類From.Text = CStr(.mlngInitFrom)
                            ' The combo gets the same From default as its text box.
                            cbo05分類_F.Text = CStr(.mlngInitFrom)

                            txt05分類To.Text = CStr(.mlngInitTo)
                            cbo05分類_T.Text = CStr(.mlngInitTo)

                            txt05分類From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt05分類To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt05分類From.MaxLength = .mintNnsMaxByte
                            ' The combo shares its text box's limit.
                            cbo05分類_F.MaxLength = .mintNnsMaxByte
                            txt05分類To.MaxLength = .mintNnsMaxByte
                            cbo05分類_T.MaxLength = .mintNnsMaxByte
                            txt05分類From.Tag = C_分類
                            txt05分類To.Tag = C_分類

                            ' A hidden From box still counts toward the panel limits, because its
                            ' Top and Height are read whatever its visibility.
                            If intStartLine > txt05分類From.Top Then
                                intStartLine = txt05分類From.Top
                            End If

                            If intEndLine < txt05分類From.Top + txt05分類From.Height Then
                                intEndLine = txt05分類From.Top + txt05分類From.Height
                            End If

                        End If

                    ' This row uses the box-and-combo layout again, with Tag 6.
                    Case C_部門
                        ' This row is laid out only with mintFlag 1, using the box-and-combo
                        ' layout.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl06部門.Left = .mintPosX
                            txt06部門From.Left = .mintPosX + C_Left_FrTx
                            cbo06部門_F.Left = .mintPosX + C_Left_FrCm
                            lbl06部門NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl06部門から.Left = .mintPosX + C_Left_Kara
                            txt06部門To.Left = .mintPosX + C_Left_ToTx
                            cbo06部門_T.Left = .mintPosX + C_Left_ToCm
                            lbl06部門NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl06部門Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl06部門.Top = .mintPosY
                            txt06部門From.Top = .mintPosY
                            cbo06部門_F.Top = .mintPosY
                            lbl06部門NmFrom.Top = .mintPosY
                            lbl06部門から.Top = .mintPosY
                            txt06部門To.Top = .mintPosY
                            cbo06部門_T.Top = .mintPosY
                            lbl06部門NmTo.Top = .mintPosY
                            lbl06部門Note.Top = .mintPosY + C_Top_Note

                            If .mintIndex = 1 Then
                                ' The mTxtBox rule is the same as on the other rows.
                                mTxtBox = txt06部門From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt06部門From
                                End If
                            End If

                            'TabIndex
                            txt06部門From.TabIndex = .mintIndex
                            txt06部門From.TabStop = CBool(.mintTabStop)
                            txt06部門To.TabIndex = .mintIndex + 1
                            txt06部門To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl06部門.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl06部門.Visible = True
                            ' The From text box and its combo appear together.
                            txt06部門From.Visible = True
                            cbo06部門_F.Visible = True
                            lbl06部門NmFrom.Visible = True
                            lbl06部門.Enabled = True
                            txt06部門From.Enabled = True
                            cbo06部門_F.Enabled = True
                            lbl06部門NmFrom.Enabled = True

                            ' The To side is switched by mintToTxtFlag, as on every row.
                            If .mintToTxtFlag = 1 Then
                                lbl06部門から.Visible = True
                                txt06部門To.Visible = True
                                cbo06部門_T.Visible = True
                                lbl06部門NmTo.Visible = True
                                lbl06部門から.Enabled = True
                                txt06部門To.Enabled = True
                                cbo06部門_T.Enabled = True
                                lbl06部門NmTo.Enabled = True
                            End If

                            ' With a note, the From text box stays visible next to the note. The
                            ' combos, name labels, から label and To box are hidden.
                            If .mintNoteFlag = 1 Then
                                lbl06部門Note.Visible = True
                                lbl06部門Note.Enabled = True
                                lbl06部門Note.Text = .mstrNoteContents
                                cbo06部門_F.Visible = False
                                cbo06部門_F.Enabled = False
                                lbl06部門NmFrom.Visible = False
                                lbl06部門NmFrom.Enabled = False
                                ' The から label is hidden here too, so even a range row shows only
                                ' the From box next to the note.
                                lbl06部門から.Visible = False
                                txt06部門To.Visible = False
                                ' The To box is both hidden and disabled, while the From box stays
                                ' visible and enabled.
                                txt06部門To.Enabled = False
                                cbo06部門_T.Visible = False
                                cbo06部門_T.Enabled = False
                                lbl06部門NmTo.Visible = False
                                lbl06部門NmTo.Enabled = False
                            End If

                            ' Both ends get defaults even with a note, so the hidden To box still
                            ' holds mlngInitTo.
                            txt06部門From.Text = CStr(.mlngInitFrom)
                            cbo06部門_F.Text = CStr(.mlngInitFrom)

                            txt06部門To.Text = CStr(.mlngInitTo)
                            cbo06部門_T.Text = CStr(.mlngInitTo)

                            txt06部門From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt06部門To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt06部門From.MaxLength = .mintNnsMaxByte
                            cbo06部門_F.MaxLength = .mintNnsMaxByte
                            ' The To box shares the From side's limit.
                            txt06部門To.MaxLength = .mintNnsMaxByte
                            cbo06部門_T.MaxLength = .mintNnsMaxByte
                            txt06部門From.Tag = C_部門
                            txt06部門To.Tag = C_部門

                            ' This row is measured on its From box, like every row.
                            If intStartLine > txt06部門From.Top Then
                                intStartLine = txt06部門From.Top
                            End If

                            If intEndLine < txt06部門From.Top + txt06部門From.Height Then
                                intEndLine = txt06部門From.Top + txt06部門From.Height
                            End If

                        End If

                    ' The combos on this row are placed and length-limited, but only the text
                    ' boxes receive default text.
                    Case C_仕入
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl07仕入.Left = .mintPosX
                            txt07仕入From.Left = .mintPosX + C_Left_FrTx
                            cbo07仕入_F.Left = .mintPosX + C_Left_FrCm
                            lbl07仕入NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl07仕入から.Left = .mintPosX + C_Left_Kara
                            txt07仕入To.Left = .mintPosX + C_Left_ToTx
                            cbo07仕入_T.Left = .mintPosX + C_Left_ToCm
                            lbl07仕入NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl07仕入Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl07仕入.Top = .mintPosY
                            txt07仕入From.Top = .mintPosY
                            cbo07仕入_F.Top = .mintPosY
                            lbl07仕入NmFrom.Top = .mintPosY
                            lbl07仕入から.Top = .mintPosY
                            txt07仕入To.Top = .mintPosY
                            cbo07仕入_T.Top = .mintPosY
                            lbl07仕入NmTo.Top = .mintPosY
                            lbl07仕入Note.Top = .mintPosY + C_Top_Note


                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt07仕入From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt07仕入From
                                End If
                            End If

                            'TabIndex
                            txt07仕入From.TabIndex = .mintIndex
                            txt07仕入From.TabStop = CBool(.mintTabStop)
                            txt07仕入To.TabIndex = .mintIndex + 1
                            txt07仕入To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl07仕入.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl07仕入.Visible = True
                            ' The box, combo and name label on the From side appear together.
                            txt07仕入From.Visible = True
                            cbo07仕入_F.Visible = True
                            lbl07仕入NmFrom.Visible = True
                            lbl07仕入.Enabled = True
                            txt07仕入From.Enabled = True
                            cbo07仕入_F.Enabled = True
                            lbl07仕入NmFrom.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl07仕入から.Visible = True
                                txt07仕入To.Visible = True
                                cbo07仕入_T.Visible = True
                                lbl07仕入NmTo.Visible = True
                                lbl07仕入から.Enabled = True
                                txt07仕入To.Enabled = True
                                cbo07仕入_T.Enabled = True
                                lbl07仕入NmTo.Enabled = True
                            End If

                            ' With a note, the name labels, combos and から label are hidden. Both
                            ' text boxes stay in place.
                            If .mintNoteFlag = 1 Then
                                lbl07仕入Note.Visible = True
                                lbl07仕入Note.Enabled = True
                                lbl07仕入Note.Text = .mstrNoteContents
                                lbl07仕入NmFrom.Visible = False
                                lbl07仕入NmFrom.Enabled = False
                                cbo07仕入_F.Visible = False
                                ' The から label is hidden while both boxes stay visible, so a note
                                ' row shows two boxes with no separator between them.
                                lbl07仕入から.Visible = False
                                lbl07仕入NmTo.Visible = False
                                lbl07仕入NmTo.Enabled = False
                                ' Only Visible changes for the combos here. Their Enabled value
                                ' stays as it was set above.
                                cbo07仕入_T.Visible = False
                            End If

                            ' Only the text boxes are filled here, so the combos keep any text set
                            ' before.
                            txt07仕入From.Text = CStr(.mlngInitFrom)

                            ' The To box receives mlngInitTo even when the To side is not shown.
                            txt07仕入To.Text = CStr(.mlngInitTo)

                            txt07仕入From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt07仕入To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt07仕入From.MaxLength = .mintNnsMaxByte
                            cbo07仕入_F.MaxLength = .mintNnsMaxByte
                            txt07仕入To.MaxLength = .mintNnsMaxByte
                            cbo07仕入_T.MaxLength = .mintNnsMaxByte
                            txt07仕入From.Tag = C_仕入
                            txt07仕入To.Tag = C_仕入

                            ' This row is measured on its From box.
                            If intStartLine > txt07仕入From.Top Then
                                intStartLine = txt07仕入From.Top
                            End If

                            If intEndLine < txt07仕入From.Top + txt07仕入From.Height Then
                                intEndLine = txt07仕入From.Top + txt07仕入From.Height
                            End If

                        End If

                    ' This row uses the box-and-combo layout, with Tag 8.
                    Case C_メーカー
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl08メーカー.Left = .mintPosX
                            txt08メーカーFrom.Left = .mintPosX + C_Left_FrTx
                            cbo08メーカー_F.Left = .mintPosX + C_Left_FrCm
                            lbl08メーカーNmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl08メーカーから.Left = .mintPosX + C_Left_Kara
                            txt08メーカーTo.Left = .mintPosX + C_Left_ToTx
                            cbo08メーカー_T.Left = .mintPosX + C_Left_ToCm
                            lbl08メーカーNmTo.Left = .mintPosX + C_Left_ToNm
                            lbl08メーカーNote.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl08メーカー.Top = .mintPosY
                            txt08メーカーFrom.Top = .mintPosY
                            cbo08メーカー_F.Top = .mintPosY
                            lbl08メーカーNmFrom.Top = .mintPosY
                            lbl08メーカーから.Top = .mintPosY
                            txt08メーカーTo.Top = .mintPosY
                            cbo08メーカー_T.Top = .mintPosY
                            lbl08メーカーNmTo.Top = .mintPosY
                            lbl08メーカーNote.Top = .mintPosY + C_Top_Note

                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt08メーカーFrom
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt08メーカーFrom
                                End If
                            End If

                            'TabIndex
                            txt08メーカーFrom.TabIndex = .mintIndex
                            txt08メーカーFrom.TabStop = CBool(.mintTabStop)
                            txt08メーカーTo.TabIndex = .mintIndex + 1
                            txt08メーカーTo.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl08メーカー.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl08メーカー.Visible = True
                            ' The From box, combo and name label are shown before the note branch
                            ' runs.
                            txt08メーカーFrom.Visible = True
                            cbo08メーカー_F.Visible = True
                            lbl08メーカーNmFrom.Visible = True
                            lbl08メーカー.Enabled = True
                            txt08メーカーFrom.Enabled = True
                            cbo08メーカー_F.Enabled = True
                            lbl08メーカーNmFrom.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl08メーカーから.Visible = True
                                txt08メーカーTo.Visible = True
                                cbo08メーカー_T.Visible = True
                                lbl08メーカーNmTo.Visible = True
                                lbl08メーカーから.Enabled = True
                                txt08メーカーTo.Enabled = True
                                cbo08メーカー_T.Enabled = True
                                lbl08メーカーNmTo.Enabled = True
                            End If

                            ' With a note, both text boxes and the name labels are hidden. The
                            ' note takes their place under the caption.
                            If .mintNoteFlag = 1 Then

                                lbl08メーカーNote.Visible = True
                                lbl08メーカーNote.Enabled = True
                                lbl08メーカーNote.Text = .mstrNoteContents
                                ' Only Visible changes for the boxes and combos here. Their
                                ' Enabled value stays as it was set above.
                                txt08メーカーFrom.Visible = False
                                cbo08メーカー_F.Visible = False
                                lbl08メーカーNmFrom.Visible = False
                                lbl08メーカーNmFrom.Enabled = False
                                lbl08メーカーから.Visible = False
                                txt08メーカーTo.Visible = False
                                cbo08メーカー_T.Visible = False
                                lbl08メーカーNmTo.Visible = False
                                lbl08メーカーNmTo.Enabled = False

                            End If

                            ' Defaults go into the boxes and combos whether or not the note hid
                            ' them.
                            txt08メーカーFrom.Text = CStr(.mlngInitFrom)
                            cbo08メーカー_F.Text = CStr(.mlngInitFrom)

                            txt08メーカーTo.Text = CStr(.mlngInitTo)
                            cbo08メーカー_T.Text = CStr(.mlngInitTo)

                            txt08メーカーFrom.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt08メーカーTo.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt08メーカーFrom.MaxLength = .mintNnsMaxByte
                            ' The combo shares its text box's limit.
                            cbo08メーカー_F.MaxLength = .mintNnsMaxByte
                            txt08メーカーTo.MaxLength = .mintNnsMaxByte
                            cbo08メーカー_T.MaxLength = .mintNnsMaxByte
                            txt08メーカーFrom.Tag = C_メーカー
                            txt08メーカーTo.Tag = C_メーカー

                            ' The From box is measured even when the note branch hid it.
                            If intStartLine > txt08メーカーFrom.Top Then
                                intStartLine = txt08メーカーFrom.Top
                            End If

                            If intEndLine < txt08メーカーFrom.Top + txt08メーカーFrom.Height Then
                                intEndLine = txt08メーカーFrom.Top + txt08メーカーFrom.Height
                            End If

                        End If

                    ' This row uses the box-and-combo layout, with Tag 9.
                    Case C_クラス
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl09クラス.Left = .mintPosX
                            txt09クラスFrom.Left = .mintPosX + C_Left_FrTx
                            cbo09クラス_F.Left = .mintPosX + C_Left_FrCm
                            lbl09クラスNmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl09クラスから.Left = .mintPosX + C_Left_Kara
                            txt09クラスTo.Left = .mintPosX + C_Left_ToTx
                            cbo09クラス_T.Left = .mintPosX + C_Left_ToCm
                            lbl09クラスNmTo.Left = .mintPosX + C_Left_ToNm
                            lbl09クラスNote.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl09クラス.Top = .mintPosY
                            txt09クラスFrom.Top = .mintPosY
                            cbo09クラス_F.Top = .mintPosY
                            lbl09クラスNmFrom.Top = .mintPosY
                            lbl09クラスから.Top = .mintPosY
                            txt09クラスTo.Top = .mintPosY
                            cbo09クラス_T.Top = .mintPosY
                            lbl09クラスNmTo.Top = .mintPosY
                            lbl09クラスNote.Top = .mintPosY + C_Top_Note

                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt09クラスFrom
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt09クラスFrom
                                End If
                            End If

                            'TabIndex
                            txt09クラスFrom.TabIndex = .mintIndex
                            txt09クラスFrom.TabStop = CBool(.mintTabStop)
                            txt09クラスTo.TabIndex = .mintIndex + 1
                            txt09クラスTo.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl09クラス.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl09クラス.Visible = True
                            ' The From box, combo and name label appear together.
                            txt09クラスFrom.Visible = True
                            cbo09クラス_F.Visible = True
                            lbl09クラスNmFrom.Visible = True
                            lbl09クラス.Enabled = True
                            txt09クラスFrom.Enabled = True
                            cbo09クラス_F.Enabled = True
                            lbl09クラスNmFrom.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl09クラスから.Visible = True
                                txt09クラスTo.Visible = True
                                cbo09クラス_T.Visible = True
                                lbl09クラスNmTo.Visible = True
                                lbl09クラスから.Enabled = True
                                txt09クラスTo.Enabled = True
                                cbo09クラス_T.Enabled = True
                                lbl09クラスNmTo.Enabled = True
                            End If

                            ' With a note, both text boxes, the name labels and the から label are
                            ' hidden.
                            If .mintNoteFlag = 1 Then

                                lbl09クラスNote.Visible = True
                                lbl09クラスNote.Enabled = True
                                lbl09クラスNote.Text = .mstrNoteContents
                                ' Only Visible changes for the boxes and combos here. Their
                                ' Enabled value stays as it was set above.
                                txt09クラスFrom.Visible = False
                                cbo09クラス_F.Visible = False
                                lbl09クラスNmFrom.Visible = False
                                lbl09クラスNmFrom.Enabled = False
                                lbl09クラスから.Visible = False
                                txt09クラスTo.Visible = False
                                cbo09クラス_T.Visible = False
                                lbl09クラスNmTo.Visible = False
                                lbl09クラスNmTo.Enabled = False

                            End If

                            ' The From default goes into both the box and the combo.
                            txt09クラスFrom.Text = CStr(.mlngInitFrom)
                            cbo09クラス_F.Text = CStr(.mlngInitFrom)

                            txt09クラスTo.Text = CStr(.mlngInitTo)
                            cbo09クラス_T.Text = CStr(.mlngInitTo)

                            txt09クラスFrom.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt09クラスTo.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt09クラスFrom.MaxLength = .mintNnsMaxByte
                            ' The combo shares its text box's limit.
                            cbo09クラス_F.MaxLength = .mintNnsMaxByte
                            txt09クラスTo.MaxLength = .mintNnsMaxByte
                            cbo09クラス_T.MaxLength = .mintNnsMaxByte
                            txt09クラスFrom.Tag = C_クラス
                            txt09クラスTo.Tag = C_クラス

                            ' The From box is measured even when the note branch hid it.
                            If intStartLine > txt09クラスFrom.Top Then
                                intStartLine = txt09クラスFrom.Top
                            End If

                            If intEndLine < txt09クラスFrom.Top + txt09クラスFrom.Height Then
                                intEndLine = txt09クラスFrom.Top + txt09クラスFrom.Height
                            End If

                        End If

                    ' The product row has text boxes only. Its Tag is the constant C_商品 rather
                    ' than a literal number.
                    Case C_商品
                        ' This row is laid out only with mintFlag 1. It has no combos, so only
                        ' text boxes and labels are placed.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl10商品.Left = .mintPosX
                            txt10商品From.Left = .mintPosX + C_Left_FrTx
                            lbl10商品NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl10商品から.Left = .mintPosX + C_Left_Kara
                            txt10商品To.Left = .mintPosX + C_Left_ToTx
                            lbl10商品NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl10商品Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl10商品.Top = .mintPosY
                            txt10商品From.Top = .mintPosY
                            lbl10商品NmFrom.Top = .mintPosY
                            lbl10商品から.Top = .mintPosY
                            txt10商品To.Top = .mintPosY
                            lbl10商品NmTo.Top = .mintPosY
                            lbl10商品Note.Top = .mintPosY + C_Top_Note

                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt10商品From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt10商品From
                                End If
                            End If

                            'TabIndex
                            txt10商品From.TabIndex = .mintIndex
                            txt10商品From.TabStop = CBool(.mintTabStop)
                            txt10商品To.TabIndex = .mintIndex + 1
                            txt10商品To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl10商品.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl10商品.Visible = True
                            lbl10商品NmFrom.Visible = True
                            ' The From box and name label are shown before the note branch runs.
                            txt10商品From.Visible = True
                            lbl10商品.Enabled = True
                            lbl10商品NmFrom.Enabled = True
                            txt10商品From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl10商品NmTo.Visible = True
                                lbl10商品から.Visible = True
                                txt10商品To.Visible = True
                                lbl10商品NmTo.Enabled = True
                                lbl10商品から.Enabled = True
                                txt10商品To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl10商品Note.Visible = True
                                lbl10商品Note.Enabled = True
                                lbl10商品Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay visible and
                                ' enabled.
                                lbl10商品NmFrom.Visible = False
                                lbl10商品NmFrom.Enabled = False
                                lbl10商品NmTo.Visible = False
                                lbl10商品NmTo.Enabled = False
                            End If

                            ' Unlike the date and time rows, this row writes its configured
                            ' defaults into both boxes on every run, replacing any text they held.
                            txt10商品From.Text = CStr(.mlngInitFrom)
                            txt10商品To.Text = CStr(.mlngInitTo)

                            txt10商品From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt10商品To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt10商品From.MaxLength = .mintNnsMaxByte
                            txt10商品To.MaxLength = .mintNnsMaxByte
                            ' The Tag matches the loop index.
                            txt10商品From.Tag = C_商品
                            txt10商品To.Tag = C_商品

                            If intStartLine > txt10商品From.Top Then
                                intStartLine = txt10商品From.Top
                            End If

                            ' This row is measured on its From box.
                            If intEndLine < txt10商品From.Top + txt10商品From.Height Then
                                intEndLine = txt10商品From.Top + txt10商品From.Height
                            End If

                        End If

                    ' From this row on, the name and note labels are positioned after the boxes.
                    ' The order has no effect, because each property is set once.
                    Case C_担当
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl11担当.Left = .mintPosX
                            txt11担当From.Left = .mintPosX + C_Left_FrTx
                            lbl11担当から.Left = .mintPosX + C_Left_Kara
                            txt11担当To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl11担当.Top = .mintPosY
                            txt11担当From.Top = .mintPosY
                            lbl11担当から.Top = .mintPosY
                            txt11担当To.Top = .mintPosY
                            lbl11担当NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl11担当NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl11担当Note.Left = .mintPosX + C_Left_FrTx
                            lbl11担当NmFrom.Top = .mintPosY
                            lbl11担当NmTo.Top = .mintPosY
                            lbl11担当Note.Top = .mintPosY + C_Top_Note

                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt11担当From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt11担当From
                                End If
                            End If

                            'TabIndex
                            txt11担当From.TabIndex = .mintIndex
                            txt11担当From.TabStop = CBool(.mintTabStop)
                            txt11担当To.TabIndex = .mintIndex + 1
                            txt11担当To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl11担当.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl11担当.Visible = True
                            lbl11担当NmFrom.Visible = True
                            ' The From box and name label are shown before the note branch runs.
                            txt11担当From.Visible = True
                            lbl11担当.Enabled = True
                            lbl11担当NmFrom.Enabled = True
                            txt11担当From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl11担当NmTo.Visible = True
                                lbl11担当から.Visible = True
                                txt11担当To.Visible = True
                                lbl11担当NmTo.Enabled = True
                                lbl11担当から.Enabled = True
                                txt11担当To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl11担当Note.Visible = True
                                lbl11担当Note.Enabled = True
                                lbl11担当Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl11担当NmFrom.Visible = False
                                lbl11担当NmFrom.Enabled = False
                                lbl11担当NmTo.Visible = False
                                lbl11担当NmTo.Enabled = False
                            End If

                            ' Defaults replace any text the boxes held, on every run that shows
                            ' the row.
                            txt11担当From.Text = CStr(.mlngInitFrom)
                            txt11担当To.Text = CStr(.mlngInitTo)

                            txt11担当From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt11担当To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt11担当From.MaxLength = .mintNnsMaxByte
                            txt11担当To.MaxLength = .mintNnsMaxByte
                            txt11担当From.Tag = C_担当
                            txt11担当To.Tag = C_担当

                            ' This row is measured on its From box.
                            If intStartLine > txt11担当From.Top Then
                                intStartLine = txt11担当From.Top
                            End If

                            If intEndLine < txt11担当From.Top + txt11担当From.Height Then
                                intEndLine = txt11担当From.Top + txt11担当From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout with Tag 12.
                    Case C_顧客
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl12顧客.Left = .mintPosX
                            txt12顧客From.Left = .mintPosX + C_Left_FrTx
                            lbl12顧客から.Left = .mintPosX + C_Left_Kara
                            txt12顧客To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl12顧客.Top = .mintPosY
                            txt12顧客From.Top = .mintPosY
                            lbl12顧客から.Top = .mintPosY
                            txt12顧客To.Top = .mintPosY
                            lbl12顧客NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl12顧客NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl12顧客Note.Left = .mintPosX + C_Left_FrTx
                            lbl12顧客NmFrom.Top = .mintPosY
                            lbl12顧客NmTo.Top = .mintPosY
                            lbl12顧客Note.Top = .mintPosY + C_Top_Note

                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt12顧客From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt12顧客From
                                End If
                            End If

                            'TabIndex
                            txt12顧客From.TabIndex = .mintIndex
                            ' Both boxes follow one TabStop setting.
                            txt12顧客From.TabStop = CBool(.mintTabStop)
                            txt12顧客To.TabIndex = .mintIndex + 1
                            txt12顧客To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl12顧客.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl12顧客.Visible = True
                            lbl12顧客NmFrom.Visible = True
                            txt12顧客From.Visible = True
                            lbl12顧客.Enabled = True
                            lbl12顧客NmFrom.Enabled = True
                            txt12顧客From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl12顧客NmTo.Visible = True
                                lbl12顧客から.Visible = True
                                txt12顧客To.Visible = True
                                lbl12顧客NmTo.Enabled = True
                                lbl12顧客から.Enabled = True
                                txt12顧客To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl12顧客Note.Visible = True
                                lbl12顧客Note.Enabled = True
                                lbl12顧客Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl12顧客NmFrom.Visible = False
                                lbl12顧客NmFrom.Enabled = False
                                lbl12顧客NmTo.Visible = False
                                lbl12顧客NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt12顧客From.Text = CStr(.mlngInitFrom)
                            txt12顧客To.Text = CStr(.mlngInitTo)

                            txt12顧客From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt12顧客To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt12顧客From.MaxLength = .mintNnsMaxByte
                            txt12顧客To.MaxLength = .mintNnsMaxByte
                            txt12顧客From.Tag = C_顧客
                            txt12顧客To.Tag = C_顧客

                            ' This row is measured on its From box.
                            If intStartLine > txt12顧客From.Top Then
                                intStartLine = txt12顧客From.Top
                            End If

                            If intEndLine < txt12顧客From.Top + txt12顧客From.Height Then
                                intEndLine = txt12顧客From.Top + txt12顧客From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout with Tag 13.
                    Case C_客層
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl13客層.Left = .mintPosX
                            txt13客層From.Left = .mintPosX + C_Left_FrTx
                            lbl13客層から.Left = .mintPosX + C_Left_Kara
                            txt13客層To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl13客層.Top = .mintPosY
                            txt13客層From.Top = .mintPosY
                            lbl13客層から.Top = .mintPosY
                            txt13客層To.Top = .mintPosY
                            lbl13客層NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl13客層NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl13客層Note.Left = .mintPosX + C_Left_FrTx
                            lbl13客層NmFrom.Top = .mintPosY
                            lbl13客層NmTo.Top = .mintPosY
                            lbl13客層Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt13客層From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt13客層From
                                End If
                            End If

                            'TabIndex
                            txt13客層From.TabIndex = .mintIndex
                            ' Both boxes follow one TabStop setting.
                            txt13客層From.TabStop = CBool(.mintTabStop)
                            txt13客層To.TabIndex = .mintIndex + 1
                            txt13客層To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl13客層.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl13客層.Visible = True
                            lbl13客層NmFrom.Visible = True
                            txt13客層From.Visible = True
                            lbl13客層.Enabled = True
                            lbl13客層NmFrom.Enabled = True
                            txt13客層From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl13客層NmTo.Visible = True
                                lbl13客層から.Visible = True
                                txt13客層To.Visible = True
                                lbl13客層NmTo.Enabled = True
                                lbl13客層から.Enabled = True
                                txt13客層To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl13客層Note.Visible = True
                                lbl13客層Note.Enabled = True
                                lbl13客層Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl13客層NmFrom.Visible = False
                                lbl13客層NmFrom.Enabled = False
                                lbl13客層NmTo.Visible = False
                                lbl13客層NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt13客層From.Text = CStr(.mlngInitFrom)
                            txt13客層To.Text = CStr(.mlngInitTo)

                            txt13客層From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt13客層To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt13客層From.MaxLength = .mintNnsMaxByte
                            txt13客層To.MaxLength = .mintNnsMaxByte
                            txt13客層From.Tag = C_客層
                            txt13客層To.Tag = C_客層

                            ' This row is measured on its From box.
                            If intStartLine > txt13客層From.Top Then
                                intStartLine = txt13客層From.Top
                            End If

                            If intEndLine < txt13客層From.Top + txt13客層From.Height Then
                                intEndLine = txt13客層From.Top + txt13客層From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_酒級.
                    Case C_酒級
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl14酒級.Left = .mintPosX
                            txt14酒級From.Left = .mintPosX + C_Left_FrTx
                            lbl14酒級から.Left = .mintPosX + C_Left_Kara
                            txt14酒級To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl14酒級.Top = .mintPosY
                            txt14酒級From.Top = .mintPosY
                            lbl14酒級から.Top = .mintPosY
                            txt14酒級To.Top = .mintPosY
                            lbl14酒級NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl14酒級NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl14酒級Note.Left = .mintPosX + C_Left_FrTx
                            lbl14酒級NmFrom.Top = .mintPosY
                            lbl14酒級NmTo.Top = .mintPosY
                            lbl14酒級Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt14酒級From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt14酒級From
                                End If
                            End If

                            'TabIndex
                            txt14酒級From.TabIndex = .mintIndex
                            txt14酒級From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt14酒級To.TabIndex = .mintIndex + 1
                            txt14酒級To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl14酒級.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl14酒級.Visible = True
                            lbl14酒級NmFrom.Visible = True
                            txt14酒級From.Visible = True
                            lbl14酒級.Enabled = True
                            lbl14酒級NmFrom.Enabled = True
                            txt14酒級From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl14酒級NmTo.Visible = True
                                lbl14酒級から.Visible = True
                                txt14酒級To.Visible = True
                                lbl14酒級NmTo.Enabled = True
                                lbl14酒級から.Enabled = True
                                txt14酒級To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl14酒級Note.Visible = True
                                lbl14酒級Note.Enabled = True
                                lbl14酒級Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl14酒級NmFrom.Visible = False
                                lbl14酒級NmFrom.Enabled = False
                                lbl14酒級NmTo.Visible = False
                                lbl14酒級NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt14酒級From.Text = CStr(.mlngInitFrom)
                            txt14酒級To.Text = CStr(.mlngInitTo)

                            txt14酒級From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt14酒級To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt14酒級From.MaxLength = .mintNnsMaxByte
                            txt14酒級To.MaxLength = .mintNnsMaxByte
                            txt14酒級From.Tag = C_酒級
                            txt14酒級To.Tag = C_酒級

                            ' This row is measured on its From box.
                            If intStartLine > txt14酒級From.Top Then
                                intStartLine = txt14酒級From.Top
                            End If

                            If intEndLine < txt14酒級From.Top + txt14酒級From.Height Then
                                intEndLine = txt14酒級From.Top + txt14酒級From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_レジ番号.
                    Case C_レジ番号
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl15レジ番号.Left = .mintPosX
                            txt15レジ番号From.Left = .mintPosX + C_Left_FrTx
                            lbl15レジ番号から.Left = .mintPosX + C_Left_Kara
                            txt15レジ番号To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl15レジ番号.Top = .mintPosY
                            txt15レジ番号From.Top = .mintPosY
                            lbl15レジ番号から.Top = .mintPosY
                            txt15レジ番号To.Top = .mintPosY
                            lbl15レジ番号NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl15レジ番号NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl15レジ番号Note.Left = .mintPosX + C_Left_FrTx
                            lbl15レジ番号NmFrom.Top = .mintPosY
                            lbl15レジ番号NmTo.Top = .mintPosY
                            lbl15レジ番号Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt15レジ番号From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt15レジ番号From
                                End If
                            End If

                            'TabIndex
                            txt15レジ番号From.TabIndex = .mintIndex
                            txt15レジ番号From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt15レジ番号To.TabIndex = .mintIndex + 1
                            txt15レジ番号To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl15レジ番号.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl15レジ番号.Visible = True
                            lbl15レジ番号NmFrom.Visible = True
                            txt15レジ番号From.Visible = True
                            lbl15レジ番号.Enabled = True
                            lbl15レジ番号NmFrom.Enabled = True
                            txt15レジ番号From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl15レジ番号NmTo.Visible = True
                                lbl15レジ番号から.Visible = True
                                txt15レジ番号To.Visible = True
                                lbl15レジ番号NmTo.Enabled = True
                                lbl15レジ番号から.Enabled = True
                                txt15レジ番号To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl15レジ番号Note.Visible = True
                                lbl15レジ番号Note.Enabled = True
                                lbl15レジ番号Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl15レジ番号NmFrom.Visible = False
                                lbl15レジ番号NmFrom.Enabled = False
                                lbl15レジ番号NmTo.Visible = False
                                lbl15レジ番号NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt15レジ番号From.Text = CStr(.mlngInitFrom)
                            txt15レジ番号To.Text = CStr(.mlngInitTo)

                            txt15レジ番号From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt15レジ番号To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt15レジ番号From.MaxLength = .mintNnsMaxByte
                            txt15レジ番号To.MaxLength = .mintNnsMaxByte
                            txt15レジ番号From.Tag = C_レジ番号
                            txt15レジ番号To.Tag = C_レジ番号

                            ' This row is measured on its From box.
                            If intStartLine > txt15レジ番号From.Top Then
                                intStartLine = txt15レジ番号From.Top
                            End If

                            If intEndLine < txt15レジ番号From.Top + txt15レジ番号From.Height Then
                                intEndLine = txt15レジ番号From.Top + txt15レジ番号From.Height
                            End If

                        End If

                    ' This row positions its name and note labels together with the boxes, like
                    ' the date row. Its Tag is 16.
                    Case C_棚番号
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl16棚番号.Left = .mintPosX
                            txt16棚番号From.Left = .mintPosX + C_Left_FrTx
                            lbl16棚番号NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl16棚番号から.Left = .mintPosX + C_Left_Kara
                            txt16棚番号To.Left = .mintPosX + C_Left_ToTx
                            lbl16棚番号NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl16棚番号Note.Left = .mintPosX + C_Left_FrTx
                            'Ｙ軸設定
                            lbl16棚番号.Top = .mintPosY
                            txt16棚番号From.Top = .mintPosY
                            lbl16棚番号NmFrom.Top = .mintPosY
                            lbl16棚番号から.Top = .mintPosY
                            txt16棚番号To.Top = .mintPosY
                            lbl16棚番号NmTo.Top = .mintPosY
                            lbl16棚番号Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt16棚番号From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt16棚番号From
                                End If
                            End If

                            'TabIndex
                            txt16棚番号From.TabIndex = .mintIndex
                            txt16棚番号From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt16棚番号To.TabIndex = .mintIndex + 1
                            txt16棚番号To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl16棚番号.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl16棚番号.Visible = True
                            lbl16棚番号NmFrom.Visible = True
                            txt16棚番号From.Visible = True
                            lbl16棚番号.Enabled = True
                            lbl16棚番号NmFrom.Enabled = True
                            txt16棚番号From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl16棚番号NmTo.Visible = True
                                lbl16棚番号から.Visible = True
                                txt16棚番号To.Visible = True
                                lbl16棚番号NmTo.Enabled = True
                                lbl16棚番号から.Enabled = True
                                txt16棚番号To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl16棚番号Note.Visible = True
                                lbl16棚番号Note.Enabled = True
                                lbl16棚番号Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl16棚番号NmFrom.Visible = False
                                lbl16棚番号NmFrom.Enabled = False
                                lbl16棚番号NmTo.Visible = False
                                lbl16棚番号NmTo.Enabled = False
                            End If

                            ' Unlike the date row it resembles in layout, this row writes defaults
                            ' into its boxes.
                            txt16棚番号From.Text = CStr(.mlngInitFrom)
                            txt16棚番号To.Text = CStr(.mlngInitTo)

                            txt16棚番号From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt16棚番号To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt16棚番号From.MaxLength = .mintNnsMaxByte
                            txt16棚番号To.MaxLength = .mintNnsMaxByte
                            txt16棚番号From.Tag = C_棚番号
                            txt16棚番号To.Tag = C_棚番号

                            ' This row is measured on its From box.
                            If intStartLine > txt16棚番号From.Top Then
                                intStartLine = txt16棚番号From.Top
                            End If

                            If intEndLine < txt16棚番号From.Top + txt16棚番号From.Height Then
                                intEndLine = txt16棚番号From.Top + txt16棚番号From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout with Tag 17.
                    Case C_端末番号
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl17端末番号.Left = .mintPosX
                            txt17端末番号From.Left = .mintPosX + C_Left_FrTx
                            lbl17端末番号から.Left = .mintPosX + C_Left_Kara
                            txt17端末番号To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl17端末番号.Top = .mintPosY
                            txt17端末番号From.Top = .mintPosY
                            lbl17端末番号から.Top = .mintPosY
                            txt17端末番号To.Top = .mintPosY
                            lbl17端末番号NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl17端末番号NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl17端末番号Note.Left = .mintPosX + C_Left_FrTx
                            lbl17端末番号NmFrom.Top = .mintPosY
                            lbl17端末番号NmTo.Top = .mintPosY
                            lbl17端末番号Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt17端末番号From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt17端末番号From
                                End If
                            End If

                            'TabIndex
                            txt17端末番号From.TabIndex = .mintIndex
                            txt17端末番号From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt17端末番号To.TabIndex = .mintIndex + 1
                            txt17端末番号To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl17端末番号.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl17端末番号.Visible = True
                            lbl17端末番号NmFrom.Visible = True
                            txt17端末番号From.Visible = True
                            lbl17端末番号.Enabled = True
                            lbl17端末番号NmFrom.Enabled = True
                            txt17端末番号From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl17端末番号NmTo.Visible = True
                                lbl17端末番号から.Visible = True
                                txt17端末番号To.Visible = True
                                lbl17端末番号NmTo.Enabled = True
                                lbl17端末番号から.Enabled = True
                                txt17端末番号To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl17端末番号Note.Visible = True
                                lbl17端末番号Note.Enabled = True
                                lbl17端末番号Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl17端末番号NmFrom.Visible = False
                                lbl17端末番号NmFrom.Enabled = False
                                lbl17端末番号NmTo.Visible = False
                                lbl17端末番号NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt17端末番号From.Text = CStr(.mlngInitFrom)
                            txt17端末番号To.Text = CStr(.mlngInitTo)

                            txt17端末番号From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt17端末番号To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt17端末番号From.MaxLength = .mintNnsMaxByte
                            txt17端末番号To.MaxLength = .mintNnsMaxByte
                            txt17端末番号From.Tag = C_端末番号
                            txt17端末番号To.Tag = C_端末番号

                            ' This row is measured on its From box.
                            If intStartLine > txt17端末番号From.Top Then
                                intStartLine = txt17端末番号From.Top
                            End If

                            If intEndLine < txt17端末番号From.Top + txt17端末番号From.Height Then
                                intEndLine = txt17端末番号From.Top + txt17端末番号From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_区分.
                    Case C_区分
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl18区分.Left = .mintPosX
                            txt18区分From.Left = .mintPosX + C_Left_FrTx
                            lbl18区分から.Left = .mintPosX + C_Left_Kara
                            txt18区分To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl18区分.Top = .mintPosY
                            txt18区分From.Top = .mintPosY
                            lbl18区分から.Top = .mintPosY
                            txt18区分To.Top = .mintPosY
                            lbl18区分NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl18区分NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl18区分Note.Left = .mintPosX + C_Left_FrTx
                            lbl18区分NmFrom.Top = .mintPosY
                            lbl18区分NmTo.Top = .mintPosY
                            lbl18区分Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt18区分From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt18区分From
                                End If
                            End If

                            'TabIndex
                            txt18区分From.TabIndex = .mintIndex
                            txt18区分From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt18区分To.TabIndex = .mintIndex + 1
                            txt18区分To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl18区分.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl18区分.Visible = True
                            lbl18区分NmFrom.Visible = True
                            txt18区分From.Visible = True
                            lbl18区分.Enabled = True
                            lbl18区分NmFrom.Enabled = True
                            txt18区分From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl18区分NmTo.Visible = True
                                lbl18区分から.Visible = True
                                txt18区分To.Visible = True
                                lbl18区分NmTo.Enabled = True
                                lbl18区分から.Enabled = True
                                txt18区分To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl18区分Note.Visible = True
                                lbl18区分Note.Enabled = True
                                lbl18区分Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl18区分NmFrom.Visible = False
                                lbl18区分NmFrom.Enabled = False
                                lbl18区分NmTo.Visible = False
                                lbl18区分NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt18区分From.Text = CStr(.mlngInitFrom)
                            txt18区分To.Text = CStr(.mlngInitTo)

                            txt18区分From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt18区分To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt18区分From.MaxLength = .mintNnsMaxByte
                            txt18区分To.MaxLength = .mintNnsMaxByte
                            txt18区分From.Tag = C_区分
                            txt18区分To.Tag = C_区分

                            ' This row is measured on its From box.
                            If intStartLine > txt18区分From.Top Then
                                intStartLine = txt18区分From.Top
                            End If

                            If intEndLine < txt18区分From.Top + txt18区分From.Height Then
                                intEndLine = txt18区分From.Top + txt18区分From.Height
                            End If
                        End If
                    ' This row follows the text-box-only layout. Its Tag is the constant C_振替区分.
                    Case C_振替区分
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl19振替区分.Left = .mintPosX
                            txt19振替区分From.Left = .mintPosX + C_Left_FrTx
                            lbl19振替区分から.Left = .mintPosX + C_Left_Kara
                            txt19振替区分To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl19振替区分.Top = .mintPosY
                            txt19振替区分From.Top = .mintPosY
                            lbl19振替区分から.Top = .mintPosY
                            txt19振替区分To.Top = .mintPosY
                            lbl19振替区分NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl19振替区分NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl19振替区分Note.Left = .mintPosX + C_Left_FrTx
                            lbl19振替区分NmFrom.Top = .mintPosY
                            lbl19振替区分NmTo.Top = .mintPosY
                            lbl19振替区分Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt19振替区分From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt19振替区分From
                                End If
                            End If

                            'TabIndex
                            txt19振替区分From.TabIndex = .mintIndex
                            txt19振替区分From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt19振替区分To.TabIndex = .mintIndex + 1
                            txt19振替区分To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl19振替区分.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl19振替区分.Visible = True
                            lbl19振替区分NmFrom.Visible = True
                            txt19振替区分From.Visible = True
                            lbl19振替区分.Enabled = True
                            lbl19振替区分NmFrom.Enabled = True
                            txt19振替区分From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl19振替区分NmTo.Visible = True
                                lbl19振替区分から.Visible = True
                                txt19振替区分To.Visible = True
                                lbl19振替区分NmTo.Enabled = True
                                lbl19振替区分から.Enabled = True
                                txt19振替区分To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl19振替区分Note.Visible = True
                                lbl19振替区分Note.Enabled = True
                                lbl19振替区分Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl19振替区分NmFrom.Visible = False
                                lbl19振替区分NmFrom.Enabled = False
                                lbl19振替区分NmTo.Visible = False
                                lbl19振替区分NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt19振替区分From.Text = CStr(.mlngInitFrom)
                            txt19振替区分To.Text = CStr(.mlngInitTo)

                            txt19振替区分From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt19振替区分To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt19振替区分From.MaxLength = .mintNnsMaxByte
                            txt19振替区分To.MaxLength = .mintNnsMaxByte
                            txt19振替区分From.Tag = C_振替区分
                            txt19振替区分To.Tag = C_振替区分

                            ' This row is measured on its From box.
                            If intStartLine > txt19振替区分From.Top Then
                                intStartLine = txt19振替区分From.Top
                            End If

                            If intEndLine < txt19振替区分From.Top + txt19振替区分From.Height Then
                                intEndLine = txt19振替区分From.Top + txt19振替区分From.Height
                            End If
                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_伝票番号.
                    Case C_伝票番号
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl20伝票番号.Left = .mintPosX
                            txt20伝票番号From.Left = .mintPosX + C_Left_FrTx
                            lbl20伝票番号から.Left = .mintPosX + C_Left_Kara
                            txt20伝票番号To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl20伝票番号.Top = .mintPosY
                            txt20伝票番号From.Top = .mintPosY
                            lbl20伝票番号から.Top = .mintPosY
                            txt20伝票番号To.Top = .mintPosY
                            lbl20伝票番号NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl20伝票番号NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl20伝票番号Note.Left = .mintPosX + C_Left_FrTx
                            lbl20伝票番号NmFrom.Top = .mintPosY
                            lbl20伝票番号NmTo.Top = .mintPosY
                            lbl20伝票番号Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt20伝票番号From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt20伝票番号From
                                End If
                            End If

                            'TabIndex
                            txt20伝票番号From.TabIndex = .mintIndex
                            txt20伝票番号From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt20伝票番号To.TabIndex = .mintIndex + 1
                            txt20伝票番号To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl20伝票番号.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl20伝票番号.Visible = True
                            lbl20伝票番号NmFrom.Visible = True
                            txt20伝票番号From.Visible = True
                            lbl20伝票番号.Enabled = True
                            lbl20伝票番号NmFrom.Enabled = True
                            txt20伝票番号From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl20伝票番号NmTo.Visible = True
                                lbl20伝票番号から.Visible = True
                                txt20伝票番号To.Visible = True
                                lbl20伝票番号NmTo.Enabled = True
                                lbl20伝票番号から.Enabled = True
                                txt20伝票番号To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl20伝票番号Note.Visible = True
                                lbl20伝票番号Note.Enabled = True
                                lbl20伝票番号Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl20伝票番号NmFrom.Visible = False
                                lbl20伝票番号NmFrom.Enabled = False
                                lbl20伝票番号NmTo.Visible = False
                                lbl20伝票番号NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt20伝票番号From.Text = CStr(.mlngInitFrom)
                            txt20伝票番号To.Text = CStr(.mlngInitTo)

                            txt20伝票番号From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt20伝票番号To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt20伝票番号From.MaxLength = .mintNnsMaxByte
                            txt20伝票番号To.MaxLength = .mintNnsMaxByte
                            txt20伝票番号From.Tag = C_伝票番号
                            txt20伝票番号To.Tag = C_伝票番号

                            ' This row is measured on its From box.
                            If intStartLine > txt20伝票番号From.Top Then
                                intStartLine = txt20伝票番号From.Top
                            End If

                            If intEndLine < txt20伝票番号From.Top + txt20伝票番号From.Height Then
                                intEndLine = txt20伝票番号From.Top + txt20伝票番号From.Height
                            End If
                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_特売.
                    Case C_特売
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl21特売.Left = .mintPosX
                            txt21特売From.Left = .mintPosX + C_Left_FrTx
                            lbl21特売から.Left = .mintPosX + C_Left_Kara
                            txt21特売To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl21特売.Top = .mintPosY
                            txt21特売From.Top = .mintPosY
                            lbl21特売から.Top = .mintPosY
                            txt21特売To.Top = .mintPosY
                            lbl21特売NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl21特売NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl21特売Note.Left = .mintPosX + C_Left_FrTx
                            lbl21特売NmFrom.Top = .mintPosY
                            lbl21特売NmTo.Top = .mintPosY
                            lbl21特売Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt21特売From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt21特売From
                                End If
                            End If

                            'TabIndex
                            txt21特売From.TabIndex = .mintIndex
                            txt21特売From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt21特売To.TabIndex = .mintIndex + 1
                            txt21特売To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl21特売.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl21特売.Visible = True
                            lbl21特売NmFrom.Visible = True
                            txt21特売From.Visible = True
                            lbl21特売.Enabled = True
                            lbl21特売NmFrom.Enabled = True
                            txt21特売From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl21特売NmTo.Visible = True
                                lbl21特売から.Visible = True
                                txt21特売To.Visible = True
                                lbl21特売NmTo.Enabled = True
                                lbl21特売から.Enabled = True
                                txt21特売To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl21特売Note.Visible = True
                                lbl21特売Note.Enabled = True
                                lbl21特売Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl21特売NmFrom.Visible = False
                                lbl21特売NmFrom.Enabled = False
                                lbl21特売NmTo.Visible = False
                                lbl21特売NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt21特売From.Text = CStr(.mlngInitFrom)
                            txt21特売To.Text = CStr(.mlngInitTo)

                            txt21特売From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt21特売To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt21特売From.MaxLength = .mintNnsMaxByte
                            txt21特売To.MaxLength = .mintNnsMaxByte
                            txt21特売From.Tag = C_特売
                            txt21特売To.Tag = C_特売

                            ' This row is measured on its From box.
                            If intStartLine > txt21特売From.Top Then
                                intStartLine = txt21特売From.Top
                            End If

                            If intEndLine < txt21特売From.Top + txt21特売From.Height Then
                                intEndLine = txt21特売From.Top + txt21特売From.Height
                            End If
                        End If

                    ' This row follows the text-box-only layout with Tag 22.
                    Case C_委託
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl22委託.Left = .mintPosX
                            txt22委託From.Left = .mintPosX + C_Left_FrTx
                            lbl22委託から.Left = .mintPosX + C_Left_Kara
                            txt22委託To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl22委託.Top = .mintPosY
                            txt22委託From.Top = .mintPosY
                            lbl22委託から.Top = .mintPosY
                            txt22委託To.Top = .mintPosY
                            lbl22委託NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl22委託NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl22委託Note.Left = .mintPosX + C_Left_FrTx
                            lbl22委託NmFrom.Top = .mintPosY
                            lbl22委託NmTo.Top = .mintPosY
                            lbl22委託Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt22委託From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt22委託From
                                End If
                            End If

                            'TabIndex
                            txt22委託From.TabIndex = .mintIndex
                            txt22委託From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt22委託To.TabIndex = .mintIndex + 1
                            txt22委託To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl22委託.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl22委託.Visible = True
                            lbl22委託NmFrom.Visible = True
                            txt22委託From.Visible = True
                            lbl22委託.Enabled = True
                            lbl22委託NmFrom.Enabled = True
                            txt22委託From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl22委託NmTo.Visible = True
                                lbl22委託から.Visible = True
                                txt22委託To.Visible = True
                                lbl22委託NmTo.Enabled = True
                                lbl22委託から.Enabled = True
                                txt22委託To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl22委託Note.Visible = True
                                lbl22委託Note.Enabled = True
                                lbl22委託Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl22委託NmFrom.Visible = False
                                lbl22委託NmFrom.Enabled = False
                                lbl22委託NmTo.Visible = False
                                lbl22委託NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt22委託From.Text = CStr(.mlngInitFrom)
                            txt22委託To.Text = CStr(.mlngInitTo)

                            txt22委託From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt22委託To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt22委託From.MaxLength = .mintNnsMaxByte
                            txt22委託To.MaxLength = .mintNnsMaxByte
                            txt22委託From.Tag = C_委託
                            txt22委託To.Tag = C_委託

                            ' This row is measured on its From box.
                            If intStartLine > txt22委託From.Top Then
                                intStartLine = txt22委託From.Top
                            End If

                            If intEndLine < txt22委託From.Top + txt22委託From.Height Then
                                intEndLine = txt22委託From.Top + txt22委託From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_移動先店舗.
                    Case C_移動先店舗
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl23移動先店舗.Left = .mintPosX
                            txt23移動先店舗From.Left = .mintPosX + C_Left_FrTx
                            lbl23移動先店舗から.Left = .mintPosX + C_Left_Kara
                            txt23移動先店舗To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl23移動先店舗.Top = .mintPosY
                            txt23移動先店舗From.Top = .mintPosY
                            lbl23移動先店舗から.Top = .mintPosY
                            txt23移動先店舗To.Top = .mintPosY
                            lbl23移動先店舗NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl23移動先店舗NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl23移動先店舗Note.Left = .mintPosX + C_Left_FrTx
                            lbl23移動先店舗NmFrom.Top = .mintPosY
                            lbl23移動先店舗NmTo.Top = .mintPosY
                            lbl23移動先店舗Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt23移動先店舗From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt23移動先店舗From
                                End If
                            End If

                            'TabIndex
                            txt23移動先店舗From.TabIndex = .mintIndex
                            txt23移動先店舗From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt23移動先店舗To.TabIndex = .mintIndex + 1
                            txt23移動先店舗To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl23移動先店舗.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl23移動先店舗.Visible = True
                            lbl23移動先店舗NmFrom.Visible = True
                            txt23移動先店舗From.Visible = True
                            lbl23移動先店舗.Enabled = True
                            lbl23移動先店舗NmFrom.Enabled = True
                            txt23移動先店舗From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl23移動先店舗NmTo.Visible = True
                                lbl23移動先店舗から.Visible = True
                                txt23移動先店舗To.Visible = True
                                lbl23移動先店舗NmTo.Enabled = True
                                lbl23移動先店舗から.Enabled = True
                                txt23移動先店舗To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl23移動先店舗Note.Visible = True
                                lbl23移動先店舗Note.Enabled = True
                                lbl23移動先店舗Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl23移動先店舗NmFrom.Visible = False
                                lbl23移動先店舗NmFrom.Enabled = False
                                lbl23移動先店舗NmTo.Visible = False
                                lbl23移動先店舗NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt23移動先店舗From.Text = CStr(.mlngInitFrom)
                            txt23移動先店舗To.Text = CStr(.mlngInitTo)

                            txt23移動先店舗From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt23移動先店舗To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt23移動先店舗From.MaxLength = .mintNnsMaxByte
                            txt23移動先店舗To.MaxLength = .mintNnsMaxByte
                            txt23移動先店舗From.Tag = C_移動先店舗
                            txt23移動先店舗To.Tag = C_移動先店舗

                            ' This row is measured on its From box.
                            If intStartLine > txt23移動先店舗From.Top Then
                                intStartLine = txt23移動先店舗From.Top
                            End If

                            If intEndLine < txt23移動先店舗From.Top + txt23移動先店舗From.Height Then
                                intEndLine = txt23移動先店舗From.Top + txt23移動先店舗From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_年月.
                    Case C_年月
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl24年月.Left = .mintPosX
                            txt24年月From.Left = .mintPosX + C_Left_FrTx
                            lbl24年月から.Left = .mintPosX + C_Left_Kara
                            txt24年月To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl24年月.Top = .mintPosY
                            txt24年月From.Top = .mintPosY
                            lbl24年月から.Top = .mintPosY
                            txt24年月To.Top = .mintPosY
                            lbl24年月NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl24年月NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl24年月Note.Left = .mintPosX + C_Left_FrTx
                            lbl24年月NmFrom.Top = .mintPosY
                            lbl24年月NmTo.Top = .mintPosY
                            lbl24年月Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt24年月From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt24年月From
                                End If
                            End If

                            'TabIndex
                            txt24年月From.TabIndex = .mintIndex
                            txt24年月From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt24年月To.TabIndex = .mintIndex + 1
                            txt24年月To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl24年月.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl24年月.Visible = True
                            lbl24年月NmFrom.Visible = True
                            txt24年月From.Visible = True
                            lbl24年月.Enabled = True
                            lbl24年月NmFrom.Enabled = True
                            txt24年月From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl24年月NmTo.Visible = True
                                lbl24年月から.Visible = True
                                txt24年月To.Visible = True
                                lbl24年月NmTo.Enabled = True
                                lbl24年月から.Enabled = True
                                txt24年月To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl24年月Note.Visible = True
                                lbl24年月Note.Enabled = True
                                lbl24年月Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl24年月NmFrom.Visible = False
                                lbl24年月NmFrom.Enabled = False
                                lbl24年月NmTo.Visible = False
                                lbl24年月NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt24年月From.Text = CStr(.mlngInitFrom)
                            txt24年月To.Text = CStr(.mlngInitTo)

                            txt24年月From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt24年月To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt24年月From.MaxLength = .mintNnsMaxByte
                            txt24年月To.MaxLength = .mintNnsMaxByte
                            txt24年月From.Tag = C_年月
                            txt24年月To.Tag = C_年月

                            ' This row is measured on its From box.
                            If intStartLine > txt24年月From.Top Then
                                intStartLine = txt24年月From.Top
                            End If

                            If intEndLine < txt24年月From.Top + txt24年月From.Height Then
                                intEndLine = txt24年月From.Top + txt24年月From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_伝票日付.
                    Case C_伝票日付
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl25伝票日付.Left = .mintPosX
                            txt25伝票日付From.Left = .mintPosX + C_Left_FrTx
                            lbl25伝票日付から.Left = .mintPosX + C_Left_Kara
                            txt25伝票日付To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl25伝票日付.Top = .mintPosY
                            txt25伝票日付From.Top = .mintPosY
                            lbl25伝票日付から.Top = .mintPosY
                            txt25伝票日付To.Top = .mintPosY
                            lbl25伝票日付NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl25伝票日付NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl25伝票日付Note.Left = .mintPosX + C_Left_FrTx
                            lbl25伝票日付NmFrom.Top = .mintPosY
                            lbl25伝票日付NmTo.Top = .mintPosY
                            lbl25伝票日付Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt25伝票日付From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt25伝票日付From
                                End If
                            End If

                            'TabIndex
                            txt25伝票日付From.TabIndex = .mintIndex
                            txt25伝票日付From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt25伝票日付To.TabIndex = .mintIndex + 1
                            txt25伝票日付To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl25伝票日付.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl25伝票日付.Visible = True
                            lbl25伝票日付NmFrom.Visible = True
                            txt25伝票日付From.Visible = True
                            lbl25伝票日付.Enabled = True
                            lbl25伝票日付NmFrom.Enabled = True
                            txt25伝票日付From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl25伝票日付NmTo.Visible = True
                                lbl25伝票日付から.Visible = True
                                txt25伝票日付To.Visible = True
                                lbl25伝票日付NmTo.Enabled = True
                                lbl25伝票日付から.Enabled = True
                                txt25伝票日付To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl25伝票日付Note.Visible = True
                                lbl25伝票日付Note.Enabled = True
                                lbl25伝票日付Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl25伝票日付NmFrom.Visible = False
                                lbl25伝票日付NmFrom.Enabled = False
                                lbl25伝票日付NmTo.Visible = False
                                lbl25伝票日付NmTo.Enabled = False
                            End If

                            ' Defaults are written on every run that shows the row.
                            txt25伝票日付From.Text = CStr(.mlngInitFrom)
                            txt25伝票日付To.Text = CStr(.mlngInitTo)

                            txt25伝票日付From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt25伝票日付To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt25伝票日付From.MaxLength = .mintNnsMaxByte
                            txt25伝票日付To.MaxLength = .mintNnsMaxByte
                            txt25伝票日付From.Tag = C_伝票日付
                            txt25伝票日付To.Tag = C_伝票日付

                            ' This row is measured on its From box.
                            If intStartLine > txt25伝票日付From.Top Then
                                intStartLine = txt25伝票日付From.Top
                            End If

                            If intEndLine < txt25伝票日付From.Top + txt25伝票日付From.Height Then
                                intEndLine = txt25伝票日付From.Top + txt25伝票日付From.Height
                            End If

                        End If

                    ' No default text is written into this row's boxes, so they keep any text set
                    ' before.
                    Case C_入荷日付
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl26入荷日付.Left = .mintPosX
                            txt26入荷日付From.Left = .mintPosX + C_Left_FrTx
                            lbl26入荷日付から.Left = .mintPosX + C_Left_Kara
                            txt26入荷日付To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl26入荷日付.Top = .mintPosY
                            txt26入荷日付From.Top = .mintPosY
                            lbl26入荷日付から.Top = .mintPosY
                            txt26入荷日付To.Top = .mintPosY
                            lbl26入荷日付NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl26入荷日付NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl26入荷日付Note.Left = .mintPosX + C_Left_FrTx
                            lbl26入荷日付NmFrom.Top = .mintPosY
                            lbl26入荷日付NmTo.Top = .mintPosY
                            lbl26入荷日付Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt26入荷日付From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt26入荷日付From
                                End If
                            End If

                            'TabIndex
                            txt26入荷日付From.TabIndex = .mintIndex
                            txt26入荷日付From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt26入荷日付To.TabIndex = .mintIndex + 1
                            txt26入荷日付To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl26入荷日付.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl26入荷日付.Visible = True
                            lbl26入荷日付NmFrom.Visible = True
                            txt26入荷日付From.Visible = True
                            lbl26入荷日付.Enabled = True
                            lbl26入荷日付NmFrom.Enabled = True
                            txt26入荷日付From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl26入荷日付NmTo.Visible = True
                                lbl26入荷日付から.Visible = True
                                txt26入荷日付To.Visible = True
                                lbl26入荷日付NmTo.Enabled = True
                                lbl26入荷日付から.Enabled = True
                                txt26入荷日付To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl26入荷日付Note.Visible = True
                                lbl26入荷日付Note.Enabled = True
                                lbl26入荷日付Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl26入荷日付NmFrom.Visible = False
                                lbl26入荷日付NmFrom.Enabled = False
                                lbl26入荷日付NmTo.Visible = False
                                lbl26入荷日付NmTo.Enabled = False
                            End If

                            ' The limits are the only content-related settings here, since no Text
                            ' is written.
                            txt26入荷日付From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt26入荷日付To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt26入荷日付From.MaxLength = .mintNnsMaxByte
                            txt26入荷日付To.MaxLength = .mintNnsMaxByte
                            txt26入荷日付From.Tag = C_入荷日付
                            txt26入荷日付To.Tag = C_入荷日付

                            ' This row is measured on its From box.
                            If intStartLine > txt26入荷日付From.Top Then
                                intStartLine = txt26入荷日付From.Top
                            End If

                            If intEndLine < txt26入荷日付From.Top + txt26入荷日付From.Height Then
                                intEndLine = txt26入荷日付From.Top + txt26入荷日付From.Height
                            End If

                        End If

                    ' As with the row above, no default text is written here. Its Tag is the
                    ' constant C_発注日付.
                    Case C_発注日付
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl27発注日付.Left = .mintPosX
                            txt27発注日付From.Left = .mintPosX + C_Left_FrTx
                            lbl27発注日付から.Left = .mintPosX + C_Left_Kara
                            txt27発注日付To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl27発注日付.Top = .mintPosY
                            txt27発注日付From.Top = .mintPosY
                            lbl27発注日付から.Top = .mintPosY
                            txt27発注日付To.Top = .mintPosY
                            lbl27発注日付NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl27発注日付NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl27発注日付Note.Left = .mintPosX + C_Left_FrTx
                            lbl27発注日付NmFrom.Top = .mintPosY
                            lbl27発注日付NmTo.Top = .mintPosY
                            lbl27発注日付Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt27発注日付From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt27発注日付From
                                End If
                            End If

                            'TabIndex
                            txt27発注日付From.TabIndex = .mintIndex
                            txt27発注日付From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt27発注日付To.TabIndex = .mintIndex + 1
                            txt27発注日付To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl27発注日付.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl27発注日付.Visible = True
                            lbl27発注日付NmFrom.Visible = True
                            txt27発注日付From.Visible = True
                            lbl27発注日付.Enabled = True
                            lbl27発注日付NmFrom.Enabled = True
                            txt27発注日付From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl27発注日付NmTo.Visible = True
                                lbl27発注日付から.Visible = True
                                txt27発注日付To.Visible = True
                                lbl27発注日付NmTo.Enabled = True
                                lbl27発注日付から.Enabled = True
                                txt27発注日付To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl27発注日付Note.Visible = True
                                lbl27発注日付Note.Enabled = True
                                lbl27発注日付Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl27発注日付NmFrom.Visible = False
                                lbl27発注日付NmFrom.Enabled = False
                                lbl27発注日付NmTo.Visible = False
                                lbl27発注日付NmTo.Enabled = False
                            End If

                            ' The limits are set, but the boxes keep whatever text they held.
                            txt27発注日付From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt27発注日付To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt27発注日付From.MaxLength = .mintNnsMaxByte
                            txt27発注日付To.MaxLength = .mintNnsMaxByte
                            txt27発注日付From.Tag = C_発注日付
                            txt27発注日付To.Tag = C_発注日付

                            ' This row is measured on its From box.
                            If intStartLine > txt27発注日付From.Top Then
                                intStartLine = txt27発注日付From.Top
                            End If

                            If intEndLine < txt27発注日付From.Top + txt27発注日付From.Height Then
                                intEndLine = txt27発注日付From.Top + txt27発注日付From.Height
                            End If

                        End If

                    ' This row also widens its From box, which no other row does.
                    Case C_ダミー1
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl28ダミー1.Left = .mintPosX
                            txt28ダミー1From.Left = .mintPosX + C_Left_FrTx
                            lbl28ダミー1NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl28ダミー1から.Left = .mintPosX + C_Left_Kara
                            txt28ダミー1To.Left = .mintPosX + C_Left_ToTx
                            lbl28ダミー1NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl28ダミー1Note.Left = .mintPosX + C_Left_FrTx
                            ' The From box width is 305 plus the width of the から label, for
                            ' example 325 for a label 20 wide. It is set every time the row is
                            ' shown, whether or not the To side is used.
                            txt28ダミー1From.Width = 305 + lbl28ダミー1から.Width
                            'Ｙ軸設定
                            lbl28ダミー1.Top = .mintPosY
                            ' The widened From box keeps the shared Top, so it still lines up with
                            ' the rest of the row.
                            txt28ダミー1From.Top = .mintPosY
                            lbl28ダミー1NmFrom.Top = .mintPosY
                            lbl28ダミー1から.Top = .mintPosY
                            txt28ダミー1To.Top = .mintPosY
                            lbl28ダミー1NmTo.Top = .mintPosY
                            lbl28ダミー1Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt28ダミー1From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt28ダミー1From
                                End If
                            End If
                            'TabIndex
                            txt28ダミー1From.TabIndex = .mintIndex
                            txt28ダミー1From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt28ダミー1To.TabIndex = .mintIndex + 1
                            txt28ダミー1To.TabStop = CBool(.mintTabStop)
                            'lbl設定
                            lbl28ダミー1.Text = .mstrName
                            'オブジェクトを見えるようにする
                            lbl28ダミー1.Visible = True
                            ' The From box and name label are shown before the To and note
                            ' branches run.
                            txt28ダミー1From.Visible = True
                            lbl28ダミー1NmFrom.Visible = True
                            lbl28ダミー1.Enabled = True
                            txt28ダミー1From.Enabled = True
                            lbl28ダミー1NmFrom.Enabled = True
                            ' The To side depends on mintToTxtFlag. The To box keeps its offset
                            ' C_Left_ToTx whatever width the From box was given.
                            If .mintToTxtFlag = 1 Then
                                lbl28ダミー1から.Visible = True
                                txt28ダミー1To.Visible = True
                                lbl28ダミー1NmTo.Visible = True
                                lbl28ダミー1から.Enabled = True
                                txt28ダミー1To.Enabled = True
                                lbl28ダミー1NmTo.Enabled = True
                            End If
                            If .mintNoteFlag = 1 Then
                                lbl28ダミー1Note.Visible = True
                                lbl28ダミー1Note.Enabled = True
                                lbl28ダミー1Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl28ダミー1NmFrom.Visible = False
                                lbl28ダミー1NmFrom.Enabled = False
                                lbl28ダミー1NmTo.Visible = False
                                lbl28ダミー1NmTo.Enabled = False
                            End If
                            ' No default text is written for this row, so both boxes keep earlier
                            ' text.
                            txt28ダミー1From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt28ダミー1To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt28ダミー1From.MaxLength = .mintNnsMaxByte
                            txt28ダミー1To.MaxLength = .mintNnsMaxByte
                            txt28ダミー1From.Tag = C_ダミー1
                            txt28ダミー1To.Tag = C_ダミー1
                            ' This row is measured on its From box. Width changes the box's right
                            ' edge only, not the Top or Height read here.
                            If intStartLine > txt28ダミー1From.Top Then
                                intStartLine = txt28ダミー1From.Top
                            End If
                            If intEndLine < txt28ダミー1From.Top + txt28ダミー1From.Height Then
                                intEndLine = txt28ダミー1From.Top + txt28ダミー1From.Height
                            End If
                        End If

                    ' This row follows the text-box-only layout. Its Tag is the constant C_ダミー2.
                    Case C_ダミー2
                        ' This row is laid out only with mintFlag 1.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl29ダミー2.Left = .mintPosX
                            txt29ダミー2From.Left = .mintPosX + C_Left_FrTx
                            lbl29ダミー2から.Left = .mintPosX + C_Left_Kara
                            txt29ダミー2To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl29ダミー2.Top = .mintPosY
                            txt29ダミー2From.Top = .mintPosY
                            lbl29ダミー2から.Top = .mintPosY
                            txt29ダミー2To.Top = .mintPosY
                            lbl29ダミー2NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl29ダミー2NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl29ダミー2Note.Left = .mintPosX + C_Left_FrTx
                            lbl29ダミー2NmFrom.Top = .mintPosY
                            lbl29ダミー2NmTo.Top = .mintPosY
                            lbl29ダミー2Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt29ダミー2From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt29ダミー2From
                                End If
                            End If

                            'TabIndex
                            txt29ダミー2From.TabIndex = .mintIndex
                            txt29ダミー2From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt29ダミー2To.TabIndex = .mintIndex + 1
                            txt29ダミー2To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl29ダミー2.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl29ダミー2.Visible = True
                            lbl29ダミー2NmFrom.Visible = True
                            txt29ダミー2From.Visible = True
                            lbl29ダミー2.Enabled = True
                            lbl29ダミー2NmFrom.Enabled = True
                            txt29ダミー2From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl29ダミー2NmTo.Visible = True
                                lbl29ダミー2から.Visible = True
                                txt29ダミー2To.Visible = True
                                lbl29ダミー2NmTo.Enabled = True
                                lbl29ダミー2から.Enabled = True
                                txt29ダミー2To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl29ダミー2Note.Visible = True
                                lbl29ダミー2Note.Enabled = True
                                lbl29ダミー2Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl29ダミー2NmFrom.Visible = False
                                lbl29ダミー2NmFrom.Enabled = False
                                lbl29ダミー2NmTo.Visible = False
                                lbl29ダミー2NmTo.Enabled = False
                            End If

                            ' No default text is written for this row, so both boxes keep earlier
                            ' text.
                            txt29ダミー2From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt29ダミー2To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt29ダミー2From.MaxLength = .mintNnsMaxByte
                            txt29ダミー2To.MaxLength = .mintNnsMaxByte
                            txt29ダミー2From.Tag = C_ダミー2
                            txt29ダミー2To.Tag = C_ダミー2

                            ' This row is measured on its From box.
                            If intStartLine > txt29ダミー2From.Top Then
                                intStartLine = txt29ダミー2From.Top
                            End If

                            If intEndLine < txt29ダミー2From.Top + txt29ダミー2From.Height Then
                                intEndLine = txt29ダミー2From.Top + txt29ダミー2From.Height
                            End If

                        End If

                    ' This row follows the text-box-only layout.
                    Case C_ダミー3
                        ' This last field row is laid out only with mintFlag 1. Because the loop
                        ' ends here, its mTxtBox claim, if any, is the one that stands.
                        If .mintFlag = 1 Then
                            'パネルへのオブジェクト設置
                            lbl30ダミー3.Left = .mintPosX
                            txt30ダミー3From.Left = .mintPosX + C_Left_FrTx
                            lbl30ダミー3から.Left = .mintPosX + C_Left_Kara
                            txt30ダミー3To.Left = .mintPosX + C_Left_ToTx
                            'Ｙ軸設定
                            lbl30ダミー3.Top = .mintPosY
                            txt30ダミー3From.Top = .mintPosY
                            lbl30ダミー3から.Top = .mintPosY
                            txt30ダミー3To.Top = .mintPosY
                            lbl30ダミー3NmFrom.Left = .mintPosX + C_Left_FrNm
                            lbl30ダミー3NmTo.Left = .mintPosX + C_Left_ToNm
                            lbl30ダミー3Note.Left = .mintPosX + C_Left_FrTx
                            lbl30ダミー3NmFrom.Top = .mintPosY
                            lbl30ダミー3NmTo.Top = .mintPosY
                            lbl30ダミー3Note.Top = .mintPosY + C_Top_Note
                            If .mintIndex = 1 Then
                                ' The claim rule is the same as on the date row.
                                mTxtBox = txt30ダミー3From
                            ElseIf .mintIndex = 3 Then
                                If gintIni店舗 = 0 Or gintIni店舗 = 99999 Then
                                Else
                                    mTxtBox = txt30ダミー3From
                                End If
                            End If

                            'TabIndex
                            txt30ダミー3From.TabIndex = .mintIndex
                            txt30ダミー3From.TabStop = CBool(.mintTabStop)
                            ' The To box takes the tab position after the From box.
                            txt30ダミー3To.TabIndex = .mintIndex + 1
                            txt30ダミー3To.TabStop = CBool(.mintTabStop)

                            'lbl設定
                            lbl30ダミー3.Text = .mstrName

                            'オブジェクトを見えるようにする
                            lbl30ダミー3.Visible = True
                            lbl30ダミー3NmFrom.Visible = True
                            txt30ダミー3From.Visible = True
                            lbl30ダミー3.Enabled = True
                            lbl30ダミー3NmFrom.Enabled = True
                            txt30ダミー3From.Enabled = True

                            ' The To side depends on mintToTxtFlag.
                            If .mintToTxtFlag = 1 Then
                                lbl30ダミー3NmTo.Visible = True
                                lbl30ダミー3から.Visible = True
                                txt30ダミー3To.Visible = True
                                lbl30ダミー3NmTo.Enabled = True
                                lbl30ダミー3から.Enabled = True
                                txt30ダミー3To.Enabled = True
                            End If

                            If .mintNoteFlag = 1 Then
                                lbl30ダミー3Note.Visible = True
                                lbl30ダミー3Note.Enabled = True
                                lbl30ダミー3Note.Text = .mstrNoteContents
                                ' Only the name labels are removed. Both boxes stay.
                                lbl30ダミー3NmFrom.Visible = False
                                lbl30ダミー3NmFrom.Enabled = False
                                lbl30ダミー3NmTo.Visible = False
                                lbl30ダミー3NmTo.Enabled = False
                            End If

                            ' No default text is written for this row, so both boxes keep earlier
                            ' text.
                            txt30ダミー3From.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt30ダミー3To.NnsMaxByte = .mintNnsMaxByte 'CertNumberについて最大バイト数を設定'2013/02/07
                            txt30ダミー3From.MaxLength = .mintNnsMaxByte
                            txt30ダミー3To.MaxLength = .mintNnsMaxByte
                            txt30ダミー3From.Tag = C_ダミー3
                            txt30ダミー3To.Tag = C_ダミー3

                            ' This row is measured on its From box. After this check the field
                            ' loop has settled its share of both limits.
                            If intStartLine > txt30ダミー3From.Top Then
                                intStartLine = txt30ダミー3From.Top
                            End If

                            If intEndLine < txt30ダミー3From.Top + txt30ダミー3From.Height Then
                                intEndLine = txt30ダミー3From.Top + txt30ダミー3From.Height
                            End If

                        End If

                End Select
            End With
        Next

        '------------------------------------------------------------------------------------------------------------------------
        'ラジオボタン項目配置

        For i = 1 To 2

            ' Element 1 of gudtラジオボタン項目Data drives gbxMain1 and the buttons ending in _1. Element
            ' 2 drives gbxMain2 and the buttons ending in _2. Element 0 is not read here.
            With gudtラジオボタン項目Data(i)

                ' i is only 1 or 2 in this loop, so the ElseIf covers the only other value and no
                ' further branch is needed.
                If i = 1 Then
                    ' A group whose mintFlag is not 1 keeps its earlier state and does not count
                    ' toward the panel height.
                    If .mintFlag = 1 Then
                        ' The group is switched fully on, whatever enabled or visible state an
                        ' earlier run left it in.
                        gbxMain1.Enabled = True
                        gbxMain1.Visible = True
                        ' The group caption is taken from mstrGbxNm as stored, without trimming.
                        gbxMain1.Text = .mstrGbxNm
                        ' rbn1_1 is checked before its own flag is read, so it is selected
                        ' whatever mintRbnFlag1 holds.
                        rbn1_1.Checked = True

                        ' A button whose flag is not 1 keeps its earlier text, visibility and
                        ' enabled state.
                        If .mintRbnFlag1 = 1 Then
                            ' Text, Enabled and Visible are set together, so a flagged button ends
                            ' visible and usable with its configured caption.
                            rbn1_1.Text = .mstrRbnNm1
                            rbn1_1.Enabled = True
                            rbn1_1.Visible = True
                        End If

                        ' Each of the four buttons has its own flag and name field, checked
                        ' independently, so any combination of them can be shown.
                        If .mintRbnFlag2 = 1 Then
                            rbn2_1.Text = .mstrRbnNm2
                            rbn2_1.Enabled = True
                            rbn2_1.Visible = True
                        End If

                        If .mintRbnFlag3 = 1 Then
                            rbn3_1.Text = .mstrRbnNm3
                            rbn3_1.Enabled = True
                            rbn3_1.Visible = True
                        End If

                        ' The fourth button follows the same pattern as the first three.
                        If .mintRbnFlag4 = 1 Then
                            rbn4_1.Text = .mstrRbnNm4
                            rbn4_1.Enabled = True
                            rbn4_1.Visible = True
                        End If

                        ' Position and size come straight from the configuration, and the buttons
                        ' inside are not measured. The group's Top and bottom then feed the same
                        ' limits as the field rows, so a group can be the lowest element and
                        ' decide the panel height.
                        gbxMain1.SetBounds(.mintLocationX, .mintLocationY, .mintSizeWidth, .mintSizeHeight)

                        ' A group placed above every shown row lowers intStartLine. That changes
                        ' the margin added at the end as well as where the measured area begins.
                        If intStartLine > gbxMain1.Top Then
                            intStartLine = gbxMain1.Top
                        End If

                        ' Example: a group at Top 200 with height 60 raises intEndLine to 260 if
                        ' no row reaches lower.
                        If intEndLine < gbxMain1.Top + gbxMain1.Height Then
                            intEndLine = gbxMain1.Top + gbxMain1.Height
                        End If
                    End If

                ElseIf i = 2 Then
                    ' The second group follows the same rules, with rbn1_2 checked before its flag
                    ' is read.
                    If .mintFlag = 1 Then
                        ' The second group sets its caption before making itself visible. The
                        ' order has no effect on the result.
                        gbxMain2.Text = .mstrGbxNm
                        gbxMain2.Visible = True
                        gbxMain2.Enabled = True
                        ' rbn1_2 is checked whatever mintRbnFlag1 holds, as in the first group.
                        rbn1_2.Checked = True

                        ' Each button of the second group is shown only when its own flag is 1,
                        ' the same as in the first group.
                        If .mintRbnFlag1 = 1 Then
                            rbn1_2.Text = .mstrRbnNm1
                            rbn1_2.Enabled = True
                            rbn1_2.Visible = True
                        End If

                        If .mintRbnFlag2 = 1 Then
                            rbn2_2.Text = .mstrRbnNm2
                            rbn2_2.Enabled = True
                            rbn2_2.Visible = True
                        End If

                        If .mintRbnFlag3 = 1 Then
                            rbn3_2.Text = .mstrRbnNm3
                            rbn3_2.Enabled = True
                            rbn3_2.Visible = True
                        End If

                        ' The fourth button of the second group follows the same pattern.
                        If .mintRbnFlag4 = 1 Then
                            rbn4_2.Text = .mstrRbnNm4
                            rbn4_2.Enabled = True
                            rbn4_2.Visible = True
                        End If

                        ' As with the first group, bounds come from the configuration and then
                        ' feed the height limits.
                        gbxMain2.SetBounds(.mintLocationX, .mintLocationY, .mintSizeWidth, .mintSizeHeight)

                        ' gbxMain2 feeds the same limits as everything else, so either group can
                        ' set the top or the bottom of the measured area.
                        If intStartLine > gbxMain2.Top Then
                            intStartLine = gbxMain2.Top
                        End If

                        ' Example: gbxMain1 ending at 260 and gbxMain2 at Top 270 with height 50
                        ' leave intEndLine at 320 if no row reaches lower.
                        If intEndLine < gbxMain2.Top + gbxMain2.Height Then
                            intEndLine = gbxMain2.Top + gbxMain2.Height
                        End If
                    End If
                End If
            End With
        Next

        '帳票項目及びラジオボタンのY軸最終座標計算
        intEndLine = intEndLine + intStartLine

        'パネルの高さ設定
        pnlHead.Height = intEndLine + 2

        ' Before this line, intEndLine became the lowest row bottom plus the highest row Top, and
        ' pnlHead.Height that sum plus 2. For example, a highest Top of 10 and a lowest bottom of
        ' 120 give 130 and a panel 132 high. That leaves the same 10 pixels below the lowest row
        ' as above the highest, plus 2. The grid then starts 5 pixels below the panel.
        dgvBody.Top = pnlHead.Top + pnlHead.Height + 5
        ' The grid reaches down to 5 pixels above lblMemo1, so every pixel the header panel grows
        ' comes off the grid's height. lblMemo1 must already be in its final place when this line
        ' runs.
        dgvBody.Height = lblMemo1.Top - dgvBody.Top - 5

    End Sub

End Class
