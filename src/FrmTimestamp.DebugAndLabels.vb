' Writes each XML configuration value to the shared gcMessage object as a debug line, resets
' toolbar text boxes to configured defaults when their labels are clicked, and converts the
' configuration's icon API setting into the enum that ClsComFileInfo uses. All output goes through
' the same gcMessage instance. Each caller sets the level, message, detail and exception, then
' calls Output, so all four properties must be assigned before every Output call. Every label
' handler uses the same guard: the default-value menu item must be checked and the related paste
' or execute button must be disabled. Only then is the box reset and a message written. The
' conversion function takes no arguments and reads gcXmlConfig.pUseIconApi directly, so its result
' follows whatever the configuration holds when it is called.
Option Explicit On 
Option Strict On


Partial Public Class FrmTimestamp
    Inherits System.Windows.Forms.Form

#Region "デバック用ルーチン"

#Region "XML設定クラス内容の表示"
  ''' <summary>
  ''' XML設定クラス内容の表示
  ''' </summary>
  Private Sub DebugXmlConfigList()

    ' Every block in this routine repeats one pattern on the reused gcMessage: set level TextLv,
    ' set a label padded with spaces so the values in parentheses line up, clear detail and
    ' exception, then call Output. Clearing detail and exception each time stops text left from an
    ' earlier message being written out again with this one.
    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' String.Format inserts the value through its ToString, and a Nothing argument becomes an
      ' empty string. For example, a home directory value of abc gives "    pHomeDirectory
      ' (abc)", and an unset value gives empty parentheses.
      .pErrorMessage = String.Format("    pConfigFileExist      ({0})", gcXmlConfig.pConfigFileExist)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pHomeDirectory        ({0})", gcXmlConfig.pHomeDirectory)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pChkTimestamp         ({0})", gcXmlConfig.pChkTimestamp)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pChkRename            ({0})", gcXmlConfig.pChkRename)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pChkAttributes        ({0})", gcXmlConfig.pChkAttributes)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pChkCommand           ({0})", gcXmlConfig.pChkCommand)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pTimestampPasteTarget ({0})", gcXmlConfig.pTimestampPasteTarget)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' This label fills the whole padded column, so no space comes before the opening
      ' parenthesis, and its value still lines up with the lines above and below.
      .pErrorMessage = String.Format("    pChkPasteLastwriteTime({0})", gcXmlConfig.pChkPasteLastwriteTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pChkDefaultValue      ({0})", gcXmlConfig.pChkDefaultValue)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pChkDeleteMessage     ({0})", gcXmlConfig.pChkDeleteMessage)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' The pView lines that follow report one setting per file-list column, in the same column
      ' order as the pWidth lines further down. This makes each visibility value easy to compare
      ' with its width.
      .pErrorMessage = String.Format("    pViewNo               ({0})", gcXmlConfig.pViewNo)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewAttrString       ({0})", gcXmlConfig.pViewAttrString)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewFileName         ({0})", gcXmlConfig.pViewFileName)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewExtension        ({0})", gcXmlConfig.pViewExtension)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewFullName         ({0})", gcXmlConfig.pViewFullName)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewSizeB            ({0})", gcXmlConfig.pViewSizeB)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewSizeKB           ({0})", gcXmlConfig.pViewSizeKB)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewCreationTime     ({0})", gcXmlConfig.pViewCreationTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewLastwriteTime    ({0})", gcXmlConfig.pViewLastwriteTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewLastaccessTime   ({0})", gcXmlConfig.pViewLastaccessTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' pCommand is read at the fixed indices 0 through 9, one line per index. The array must hold
      ' at least ten elements; otherwise the index throws, and none of the later lines in this
      ' routine are written.
      .pErrorMessage = String.Format("    pCommand(0)           ({0})", gcXmlConfig.pCommand(0))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(1)           ({0})", gcXmlConfig.pCommand(1))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(2)           ({0})", gcXmlConfig.pCommand(2))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(3)           ({0})", gcXmlConfig.pCommand(3))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(4)           ({0})", gcXmlConfig.pCommand(4))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(5)           ({0})", gcXmlConfig.pCommand(5))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(6)           ({0})", gcXmlConfig.pCommand(6))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(7)           ({0})", gcXmlConfig.pCommand(7))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(8)           ({0})", gcXmlConfig.pCommand(8))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pCommand(9)           ({0})", gcXmlConfig.pCommand(9))
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' pUseIconApi is printed as stored in the configuration, before any conversion.
      ' ChEnumUseIconApi below maps it to the ClsComFileInfo enum, so the value printed here can
      ' differ from the one that enum receives.
      .pErrorMessage = String.Format("    pUseIconApi           ({0})", gcXmlConfig.pUseIconApi)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' pSolusion is listed under its name as it stands. It comes before the window size and
      ' splitter distance lines, which also report layout values.
      .pErrorMessage = String.Format("    pSolusion             ({0})", gcXmlConfig.pSolusion)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWindowSize           ({0})", gcXmlConfig.pWindowSize)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pSplitterDistance     ({0})", gcXmlConfig.pSplitterDistance)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthFileImage       ({0})", gcXmlConfig.pWidthFileImage)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthNo              ({0})", gcXmlConfig.pWidthNo)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthAttrString      ({0})", gcXmlConfig.pWidthAttrString)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthFileName        ({0})", gcXmlConfig.pWidthFileName)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthExtension       ({0})", gcXmlConfig.pWidthExtension)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthFullName        ({0})", gcXmlConfig.pWidthFullName)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthSizeB           ({0})", gcXmlConfig.pWidthSizeB)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthSizeKB          ({0})", gcXmlConfig.pWidthSizeKB)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthCreationTime    ({0})", gcXmlConfig.pWidthCreationTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthLastwriteTime   ({0})", gcXmlConfig.pWidthLastwriteTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pWidthLastaccessTime  ({0})", gcXmlConfig.pWidthLastaccessTime)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' Each font is written as two lines, name then size, instead of one formatted object.
      ' pFontLabel must refer to an object here, because its Name is read directly without a
      ' Nothing check.
      .pErrorMessage = String.Format("    pFontLabelName        ({0})", gcXmlConfig.pFontLabel.Name)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pFontLabelSize        ({0})", gcXmlConfig.pFontLabel.Size)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' The text-box font follows the same two-line pattern as the label font and has the same
      ' requirement that pFontText is set.
      .pErrorMessage = String.Format("    pFontTextName         ({0})", gcXmlConfig.pFontText.Name)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pFontTextSize         ({0})", gcXmlConfig.pFontText.Size)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' The two toolbar button settings are printed next to each other so their states can be
      ' compared in the output.
      .pErrorMessage = String.Format("    pViewTsBtnCopy        ({0})", gcXmlConfig.pViewTsBtnCopy)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pViewTsBtnClear       ({0})", gcXmlConfig.pViewTsBtnClear)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      ' The colour settings come last. Each is written with whatever its ToString produces, so the
      ' exact text depends on the property's type and not on this routine.
      .pErrorMessage = String.Format("    pBackColorEnabled     ({0})", gcXmlConfig.pBackColorEnabled)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pBackColorDisabled    ({0})", gcXmlConfig.pBackColorDisabled)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

    With gcMessage
      .pErrorLevel = ClsMessage.eErrorLevel.TextLv
      .pErrorMessage = String.Format("    pForeColor            ({0})", gcXmlConfig.pForeColor)
      .pErrorDetail = ""
      .pErrorException = ""
      .Output()
    End With

  End Sub
#End Region

#End Region

#Region "ツールバールーチン"

#Region "コンボボックスに初期値を設定する"

#Region "日付時刻クリア"

  ''' <summary>
  ''' 作成日時LABELクリック
  ''' </summary>
  Private Sub TsLblCreationTime_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles TsLblCreationTime.Click

    ' The reset happens only when both conditions hold: the default-value menu item is checked and
    ' the time paste button is disabled. In any other state the click changes nothing and writes
    ' no message. With the menu item checked but the paste button enabled, for example, the box
    ' keeps its current text.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnTimePaste.Enabled = False Then
        ' Under Option Strict On an assignment to Text cannot rely on an implicit narrowing
        ' conversion, so eDefaultCreationTime must already be usable as a String.
        Me.TsTxtCreationTime.Text = gcXmlConfig.eDefaultCreationTime              '作成日時設定
        With gcMessage
          ' These confirmation messages use the MessageText level, not the TextLv level of the
          ' debug listing. Detail and exception are cleared so nothing from an earlier message is
          ' carried over.
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("作成日時をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

  ''' <summary>
  ''' 更新日時LABELクリック
  ''' </summary>
  Private Sub TsLblLastwriteTime_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles TsLblLastwriteTime.Click

    ' The last-write label uses the same guard as the creation-time label, including the same
    ' TsBtnTimePaste check. All three date labels are therefore enabled or blocked together.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnTimePaste.Enabled = False Then
        ' The text is replaced with the configured default whatever the box held before. Nothing
        ' checks or keeps the previous value.
        Me.TsTxtLastwriteTime.Text = gcXmlConfig.eDefaultLastwriteTime            '更新日時設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("更新日時をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

  ''' <summary>
  ''' アクセス日時LABELクリック
  ''' </summary>
  Private Sub TsLblLastaccessTime_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles TsLblLastaccessTime.Click

    ' The access-time label is the third date label using the TsBtnTimePaste guard. While that
    ' button is enabled, none of the three date boxes can be reset from their labels.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnTimePaste.Enabled = False Then
        ' The default comes from gcXmlConfig, so the box gets the same value on every click and
        ' repeated clicks only repeat the message.
        Me.TsTxtLastaccessTime.Text = gcXmlConfig.eDefaultLastaccessTime          'アクセス日時設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("アクセス日時をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

#End Region

#Region "ファイル属性クリア"

  ''' <summary>
  ''' 属性LABELクリック
  ''' </summary>
  Private Sub TsLblAttrString_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles TsLblAttrString.Click

    ' The attribute label is checked against TsBtnAttrPaste, not the time paste button. It can
    ' therefore be reset while the date labels are blocked, and the other way round.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnAttrPaste.Enabled = False Then
        ' The attribute text is replaced as a string. It is not interpreted or validated here
        ' before it reaches the box.
        Me.TsTxtAttrString.Text = gcXmlConfig.eDefaultAttrString                  '属性設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("属性をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

#End Region

#Region "ファイル名変更クリア"

  ''' <summary>
  ''' 先頭ファイル名LABELクリック
  ''' </summary>
  Private Sub TsLblRenameFirst_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles TsLblRenameFirst.Click

    ' The four rename labels share TsBtnRenameExec as their guard. While that button is enabled,
    ' none of the rename boxes can be reset by clicking their labels.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnRenameExec.Enabled = False Then
        ' Only this box is reset. The digit-count, start and step boxes keep their values unless
        ' their own labels are clicked.
        Me.TsTxtRenameFirst.Text = gcXmlConfig.eDefaultRenameFirst                '先頭ファイル名設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("先頭ファイル名をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

  ''' <summary>
  ''' 数字桁数LABELクリック
  ''' </summary>
  Private Sub TsLblRenameLength_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles TsLblRenameLength.Click

    ' The digit count has the same guard as the other rename labels. Clicking this label resets
    ' only the length box.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnRenameExec.Enabled = False Then
        ' The default digit count is written as text. Nothing here checks it against the start
        ' value or step, so any check of those numbers happens wherever the box is read.
        Me.TsTxtRenameLength.Text = gcXmlConfig.eDefaultRenameLength              '数字桁数設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("数字桁数をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

  ''' <summary>
  ''' 初期値LABELクリック
  ''' </summary>
  Private Sub TsLblRenameStart_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles TsLblRenameStart.Click


    ' The start-value label follows the same guard as the other rename labels.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnRenameExec.Enabled = False Then
        ' Resetting the start value leaves the step untouched. A start reset to its default
        ' combined with an edited step is therefore a possible state.
        Me.TsTxtRenameStart.Text = gcXmlConfig.eDefaultRenameStart                '初期値設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("初期値をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

  ''' <summary>
  ''' 増分値LABELクリック
  ''' </summary>
  Private Sub TsLblRenameStep_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles TsLblRenameStep.Click


    ' The step label uses the same TsBtnRenameExec guard as the other three rename labels.
    If MnuToolItemConfigDefaultValue.Checked = True Then
      If Me.TsBtnRenameExec.Enabled = False Then
        ' Like the other resets, this writes the configured default and then reports the clear
        ' with a MessageText message.
        Me.TsTxtRenameStep.Text = gcXmlConfig.eDefaultRenameStep                  '増分値設定
        With gcMessage
          .pErrorLevel = ClsMessage.eErrorLevel.MessageText
          .pErrorMessage = String.Format("増分値をクリアしました.")
          .pErrorDetail = ""
          .pErrorException = ""
          .Output()
        End With
      End If
    End If

  End Sub

#End Region

#End Region

#End Region

#Region "列挙体変換"

  ''' <summary>
  ''' 列挙体変換
  ''' </summary>
  Private Function ChEnumUseIconApi() As ClsComFileInfo.eUseIconApi

    ' Each named member of ClsXmlConfig.eUseIconApi maps to the member of the same name in
    ' ClsComFileInfo.eUseIconApi, and every branch assigns the function name. For example, a
    ' configured WIN32API returns ClsComFileInfo's WIN32API, and a configured Unknown returns
    ' Unknown.
    Select Case gcXmlConfig.pUseIconApi
      Case ClsXmlConfig.eUseIconApi.NETFramework
        ChEnumUseIconApi = ClsComFileInfo.eUseIconApi.NETFramework
      Case ClsXmlConfig.eUseIconApi.WIN32API
        ChEnumUseIconApi = ClsComFileInfo.eUseIconApi.WIN32API
      ' Unknown is passed through as Unknown. Only values that match none of the three named
      ' members fall back to WIN32API.
      Case ClsXmlConfig.eUseIconApi.Unknown
        ChEnumUseIconApi = ClsComFileInfo.eUseIconApi.Unknown
      Case Else
        ' This fallback covers any stored value outside the three named members, such as an
        ' out-of-range number read from the file. In that case the result is always WIN32API,
        ' never Unknown.
        ChEnumUseIconApi = ClsComFileInfo.eUseIconApi.WIN32API
    End Select

  End Function

#End Region


End Class
