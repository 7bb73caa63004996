' Serves the localized texts stored in the embedded ShareEnumDefind resources as shared read-only
' String properties, with one property for each resource key. Most keys are grouped by a common
' prefix, and two keys stand alone. Each getter passes its own literal key and the shared culture
' override to one ResourceManager, which is built the first time any text is read and then kept.
' No instance is ever needed, because all state lives in the two shared fields near the end of the
' class. Setting Culture therefore changes what every getter returns afterwards, on every thread.
Imports System.ComponentModel

Namespace My.Resources

  ''' <summary>
  ''' The GeneratedCode attribute names the StronglyTypedResourceBuilder tool as the producer of
  ''' this class, so each property mirrors a row of the matching .resx file and hand edits here are
  ''' replaced when the tool rebuilds it. DebuggerNonUserCode makes the debugger step over these
  ''' members when it is set to debug only user code.
  ''' </summary>
  <Global.System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
   Global.System.Diagnostics.DebuggerNonUserCode()>
  Public Class ShareEnumDefind

    ''' <summary>
    ''' Friend access stops code outside this assembly from creating instances. None is needed,
    ''' since every property and field is Shared and is reached through the class name.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' GetString takes a literal key and the shared culture. When resourceCulture is Nothing, the
    ''' lookup uses the calling thread's CurrentUICulture and then falls back through parent
    ''' cultures to the neutral resources. If no level holds the key, the result is Nothing, not an
    ''' exception, so a deleted .resx row surfaces here only as a Nothing value.
    ''' </summary>
    Public Shared ReadOnly Property EMNullValueHandle_disableExport() As String
      Get
        ' The literal must match the .resx entry exactly, because ResourceManager compares keys
        ' case-sensitively unless IgnoreCase is switched on. A misspelled key still compiles and
        ' shows up only at run time as a Nothing result.
        Return ResourceManager.GetString("EMNullValueHandle_disableExport", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Worked fallback: with Culture left as Nothing and a thread UI culture of fr-FR, this lookup
    ''' tries the fr-FR resources, then fr, then the neutral set in this assembly, and returns the
    ''' first text it finds.
    ''' </summary>
    Public Shared ReadOnly Property EMNullValueHandle_maxValueExport() As String
      Get
        Return ResourceManager.GetString("EMNullValueHandle_maxValueExport", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The returned string is not cached by this class, so two reads of the same property can
    ''' differ if Culture or the thread's UI culture changed between them. Any caching of loaded
    ''' resource sets happens inside ResourceManager itself.
    ''' </summary>
    Public Shared ReadOnly Property EMNullValueHandle_minValueExport() As String
      Get
        Return ResourceManager.GetString("EMNullValueHandle_minValueExport", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The key keeps the spelling userDefind exactly as the property name does. Renaming the
    ''' property, the literal or the .resx row without the other two breaks the match without any
    ''' compile error.
    ''' </summary>
    Public Shared ReadOnly Property EMNullValueHandle_userDefindExport() As String
      Get
        Return ResourceManager.GetString("EMNullValueHandle_userDefindExport", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Callers must allow for Nothing. Concatenating it with &amp; yields the other operand
    ''' unchanged, while calling a member such as Length on it throws NullReferenceException.
    ''' </summary>
    Public Shared ReadOnly Property EMNullValueHandle_zeroExport() As String
      Get
        Return ResourceManager.GetString("EMNullValueHandle_zeroExport", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Keys in this group start with EnumGaugeMission_, without the rs or EM parts used by the
    ''' later groups. Code that assembles keys as text has to reproduce this exact prefix, or
    ''' GetString returns Nothing.
    ''' </summary>
    Public Shared ReadOnly Property EnumGaugeMission_avgTemMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_avgTemMeasure", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_getErrorCode() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_getErrorCode", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_levelMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_levelMeasure", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_ltdModeChanged() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_ltdModeChanged", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_ltdProfileLoad() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_ltdProfileLoad", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_ltdProfileMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_ltdProfileMeasure", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_ltdTopScan() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_ltdTopScan", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_manualCommandMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_manualCommandMeasure", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_measureHalt() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_measureHalt", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Each getter is independent of its neighbours, so adding a row to this group in the .resx
    ''' only becomes readable here once a matching property with the same literal key exists.
    ''' </summary>
    Public Shared ReadOnly Property EnumGaugeMission_measureProgress() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_measureProgress", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_multiManualCmd() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_multiManualCmd", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_multiTemRead() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_multiTemRead", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_nothingMission() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_nothingMission", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_pressMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_pressMeasure", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_servoDensityMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_servoDensityMeasure", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_servoDensityRead() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_servoDensityRead", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumGaugeMission_temMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_temMeasure", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' This is the last of the eighteen EnumGaugeMission_ keys. The order of properties follows the
    ''' key names and has no effect on lookup, since each key is fetched by name.
    ''' </summary>
    Public Shared ReadOnly Property EnumGaugeMission_waterMeasure() As String
      Get
        Return ResourceManager.GetString("EnumGaugeMission_waterMeasure", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The suffixes in this group mix capitalised forms such as All and Cheng with lower-case forms
    ''' such as pitch and huanGongPing. The case is part of the key, so EnumProductClass_all would
    ''' not find the All entry.
    ''' </summary>
    Public Shared ReadOnly Property EnumProductClass_All() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_All", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_Cheng() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_Cheng", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_huanGongPing() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_huanGongPing", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_LNG() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_LNG", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_LPG() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_LPG", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_pitch() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_pitch", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_Run() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_Run", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property EnumProductClass_Yuan() As String
      Get
        Return ResourceManager.GetString("EnumProductClass_Yuan", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Unlike the grouped entries, this key has no prefix followed by an underscore. It is still
    ''' looked up the same way, with the same culture fallback and the same Nothing result when the
    ''' key is absent.
    ''' </summary>
    Public Shared ReadOnly Property rCannotEmptyBindControl() As String
      Get
        Return ResourceManager.GetString("rCannotEmptyBindControl", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The text comes back exactly as stored, and nothing here fills placeholders. If it holds
    ''' composite-format items, the caller supplies the arguments, for example through
    ''' String.Format; a placeholder index beyond the supplied arguments throws FormatException in
    ''' that call, not here.
    ''' </summary>
    Public Shared ReadOnly Property rEnumNotConfigTextInResxFmt() As String
      Get
        Return ResourceManager.GetString("rEnumNotConfigTextInResxFmt", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Three keys form this group. Suffixes such as backup also appear under other prefixes
    ''' (rsEMConnectionBusy_backup, rsEMLogType_backup), and the full prefix keeps these as separate
    ''' rows with separate texts.
    ''' </summary>
    Public Shared ReadOnly Property rsEMCommChannelType_backup() As String
      Get
        Return ResourceManager.GetString("rsEMCommChannelType_backup", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMCommChannelType_main() As String
      Get
        Return ResourceManager.GetString("rsEMCommChannelType_main", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMCommChannelType_virtual() As String
      Get
        Return ResourceManager.GetString("rsEMCommChannelType_virtual", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Editing the text of rsEMConnectionBusy_disable leaves rsEMDataStatus_disable untouched,
    ''' because GetString matches the whole key string, never a suffix alone.
    ''' </summary>
    Public Shared ReadOnly Property rsEMConnectionBusy_backup() As String
      Get
        Return ResourceManager.GetString("rsEMConnectionBusy_backup", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMConnectionBusy_clearHistory() As String
      Get
        Return ResourceManager.GetString("rsEMConnectionBusy_clearHistory", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMConnectionBusy_disable() As String
      Get
        Return ResourceManager.GetString("rsEMConnectionBusy_disable", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMConnectionBusy_none() As String
      Get
        Return ResourceManager.GetString("rsEMConnectionBusy_none", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMConnectionBusy_restore() As String
      Get
        Return ResourceManager.GetString("rsEMConnectionBusy_restore", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMConnectionBusy_shrinkDatabase() As String
      Get
        Return ResourceManager.GetString("rsEMConnectionBusy_shrinkDatabase", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' This group holds a single key. The property still performs a full culture-aware lookup on
    ''' every call, like the others.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDataAction_actionA() As String
      Get
        Return ResourceManager.GetString("rsEMDataAction_actionA", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The six rsEMDataProgress_ keys include emEnd, whose em part is part of the stored key, so a
    ''' lookup for rsEMDataProgress_end finds nothing.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDataProgress_begin() As String
      Get
        Return ResourceManager.GetString("rsEMDataProgress_begin", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataProgress_busy() As String
      Get
        Return ResourceManager.GetString("rsEMDataProgress_busy", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataProgress_emEnd() As String
      Get
        Return ResourceManager.GetString("rsEMDataProgress_emEnd", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataProgress_fail() As String
      Get
        Return ResourceManager.GetString("rsEMDataProgress_fail", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataProgress_initOrCheck() As String
      Get
        Return ResourceManager.GetString("rsEMDataProgress_initOrCheck", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataProgress_waiting() As String
      Get
        Return ResourceManager.GetString("rsEMDataProgress_waiting", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' With twenty-three keys, rsEMDataStatus_ is the largest group in this class. Each of its
    ''' getters resolves the text anew on every call, so a culture change is reflected on the next
    ''' read.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDataStatus_action() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_action", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_changeOver() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_changeOver", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_commonStatus() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_commonStatus", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_disable() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_disable", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The capital C in disConnect belongs to the key. Under the default case-sensitive comparison,
    ''' a key written as rsEMDataStatus_disconnect does not reach this entry.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDataStatus_disConnect() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_disConnect", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_emBusy() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_emBusy", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_exceptionValue() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_exceptionValue", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_fault() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_fault", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_fixed() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_fixed", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_fromGauge() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_fromGauge", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The two-letter suffixes ha, hh, la and ll are separate keys from the upper-case H, HH, L and
    ''' LL used under rsEnumAlertType_. The prefixes and the case differ, so each pair is stored and
    ''' translated independently.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDataStatus_ha() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_ha", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_hh() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_hh", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_la() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_la", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_ll() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_ll", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_manualValue() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_manualValue", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_multiSource() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_multiSource", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' noneValue is an ordinary key like the rest. The text it returns can be any stored string,
    ''' and only a missing key yields Nothing.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDataStatus_noneValue() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_noneValue", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_other() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_other", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_otherAlarm() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_otherAlarm", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_otherImpactStatus() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_otherImpactStatus", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_outRange() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_outRange", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_overtime() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_overtime", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDataStatus_unavailable() As String
      Get
        Return ResourceManager.GetString("rsEMDataStatus_unavailable", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Five rsEMDensitySource_ keys follow. Their suffixes all end in Density, which is part of
    ''' each stored key rather than something appended at lookup time.
    ''' </summary>
    Public Shared ReadOnly Property rsEMDensitySource_himsDensity() As String
      Get
        Return ResourceManager.GetString("rsEMDensitySource_himsDensity", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDensitySource_manualDensity() As String
      Get
        Return ResourceManager.GetString("rsEMDensitySource_manualDensity", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDensitySource_mixDensity() As String
      Get
        Return ResourceManager.GetString("rsEMDensitySource_mixDensity", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDensitySource_otherDensity() As String
      Get
        Return ResourceManager.GetString("rsEMDensitySource_otherDensity", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMDensitySource_servoDensity() As String
      Get
        Return ResourceManager.GetString("rsEMDensitySource_servoDensity", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The six rsEMGaugeDuty_ keys include main, a suffix also used under rsEMCommChannelType_.
    ''' Each prefix selects its own row.
    ''' </summary>
    Public Shared ReadOnly Property rsEMGaugeDuty_alarm() As String
      Get
        Return ResourceManager.GetString("rsEMGaugeDuty_alarm", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMGaugeDuty_ltd() As String
      Get
        Return ResourceManager.GetString("rsEMGaugeDuty_ltd", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMGaugeDuty_main() As String
      Get
        Return ResourceManager.GetString("rsEMGaugeDuty_main", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMGaugeDuty_second() As String
      Get
        Return ResourceManager.GetString("rsEMGaugeDuty_second", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMGaugeDuty_shellTemperature() As String
      Get
        Return ResourceManager.GetString("rsEMGaugeDuty_shellTemperature", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMGaugeDuty_third() As String
      Get
        Return ResourceManager.GetString("rsEMGaugeDuty_third", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The rsEMLogType_ group has thirteen keys. unknown is just another stored key, so when a key
    ''' is missing, callers receive Nothing rather than this entry's text.
    ''' </summary>
    Public Shared ReadOnly Property rsEMLogType_add() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_add", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_backup() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_backup", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_comm() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_comm", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_confirm() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_confirm", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_delete() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_delete", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_fault() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_fault", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_modify() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_modify", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_security() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_security", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_task() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_task", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_timer() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_timer", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_unknown() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_unknown", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_updateSys() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_updateSys", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMLogType_view() As String
      Get
        Return ResourceManager.GetString("rsEMLogType_view", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Four rsEMMediaType_ keys follow. The suffix ending Port is part of three of them, while opc
    ''' stands alone in lower case, and the case must match the .resx row.
    ''' </summary>
    Public Shared ReadOnly Property rsEMMediaType_ethernetPort() As String
      Get
        Return ResourceManager.GetString("rsEMMediaType_ethernetPort", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMMediaType_opc() As String
      Get
        Return ResourceManager.GetString("rsEMMediaType_opc", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMMediaType_serialPort() As String
      Get
        Return ResourceManager.GetString("rsEMMediaType_serialPort", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMMediaType_usbPort() As String
      Get
        Return ResourceManager.GetString("rsEMMediaType_usbPort", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMMessageHandleResult_expire() As String
      Get
        Return ResourceManager.GetString("rsEMMessageHandleResult_expire", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMMessageHandleResult_userCancel() As String
      Get
        Return ResourceManager.GetString("rsEMMessageHandleResult_userCancel", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The upper-case DO in userDO is part of the key. Reading rsEMMessageHandleResult_userDo would
    ''' return Nothing.
    ''' </summary>
    Public Shared ReadOnly Property rsEMMessageHandleResult_userDO() As String
      Get
        Return ResourceManager.GetString("rsEMMessageHandleResult_userDO", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMMessageHandleResult_userWaiting() As String
      Get
        Return ResourceManager.GetString("rsEMMessageHandleResult_userWaiting", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' cReadCoils and cReadCoils1 are two distinct rows; the trailing digit belongs to the key. The
    ''' two texts can differ, and each property returns only its own.
    ''' </summary>
    Public Shared ReadOnly Property rsEMModbusFunction_cReadCoils() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadCoils", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadCoils1() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadCoils1", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadDiscreteInput() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadDiscreteInput", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadDiscreteInput1() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadDiscreteInput1", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadExceptionCode() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadExceptionCode", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadHoldingRegister() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadHoldingRegister", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadHoldingRegister1() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadHoldingRegister1", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadInputRegister() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadInputRegister", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cReadInputRegister1() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadInputRegister1", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' This key sits in the rsEMModbusFunction_ group like the rest and has no special handling.
    ''' Its text is fetched with the same culture and fallback as its neighbours.
    ''' </summary>
    Public Shared ReadOnly Property rsEMModbusFunction_cReadOutOfIndex() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cReadOutOfIndex", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cWriteBatchCoil() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cWriteBatchCoil", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cWriteBatchRegister() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cWriteBatchRegister", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cWriteMultipleCoils() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cWriteMultipleCoils", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cWriteSingleCoil() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cWriteSingleCoil", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cWriteSingleCoil1() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cWriteSingleCoil1", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_cWriteSingleRegister() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_cWriteSingleRegister", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' noneOrAll and noneOrAll1 follow the same rule as the other numbered pairs in this group: two
    ''' keys, two independent texts, and no fallback from one to the other when a row is missing.
    ''' </summary>
    Public Shared ReadOnly Property rsEMModbusFunction_noneOrAll() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_noneOrAll", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMModbusFunction_noneOrAll1() As String
      Get
        Return ResourceManager.GetString("rsEMModbusFunction_noneOrAll1", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The three rsEMTankMount_ keys and the two rsEMTankShellLayer_ keys below use short
    ''' lower-case suffixes that must match the stored rows exactly.
    ''' </summary>
    Public Shared ReadOnly Property rsEMTankMount_ceiling() As String
      Get
        Return ResourceManager.GetString("rsEMTankMount_ceiling", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankMount_floor() As String
      Get
        Return ResourceManager.GetString("rsEMTankMount_floor", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankMount_wall() As String
      Get
        Return ResourceManager.GetString("rsEMTankMount_wall", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankShellLayer_inside() As String
      Get
        Return ResourceManager.GetString("rsEMTankShellLayer_inside", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankShellLayer_outside() As String
      Get
        Return ResourceManager.GetString("rsEMTankShellLayer_outside", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Of the seven rsEMTankTask_ keys, switchin and switchout are written entirely in lower case.
    ''' A lookup that capitalises the second word would miss them.
    ''' </summary>
    Public Shared ReadOnly Property rsEMTankTask_input() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_input", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankTask_lostCheck() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_lostCheck", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankTask_otherOneStepTask() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_otherOneStepTask", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankTask_otherTwoStepTask() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_otherTwoStepTask", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankTask_output() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_output", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankTask_switchin() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_switchin", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEMTankTask_switchout() As String
      Get
        Return ResourceManager.GetString("rsEMTankTask_switchout", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Suffixes such as ALARM_INVALID contain an underscore of their own. GetString treats the
    ''' whole text as one opaque key, so the extra underscore needs no special handling.
    ''' </summary>
    Public Shared ReadOnly Property rsEnumAlertType_ALARM_INVALID() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_ALARM_INVALID", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_ALARM_NONE() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_ALARM_NONE", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_AlarmFault() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_AlarmFault", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_CHANGE() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_CHANGE", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_DATAERROR() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_DATAERROR", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_H() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_H", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_HH() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_HH", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_L() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_L", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_LL() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_LL", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumAlertType_TIMEOUT() As String
      Get
        Return ResourceManager.GetString("rsEnumAlertType_TIMEOUT", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The rsEnumGaugeClass_ keys mix casing styles, for example enrafLeidaGauge, LTDGauge and
    ''' plusModbusGauge. The literal in each getter fixes the exact form to store in the .resx.
    ''' </summary>
    Public Shared ReadOnly Property rsEnumGaugeClass_enrafLeidaGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_enrafLeidaGauge", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumGaugeClass_enrafServoGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_enrafServoGauge", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumGaugeClass_LTDGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_LTDGauge", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumGaugeClass_modbusGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_modbusGauge", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumGaugeClass_opcGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_opcGauge", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumGaugeClass_plusModbusGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_plusModbusGauge", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumGaugeClass_shellTemModbusGauge() As String
      Get
        Return ResourceManager.GetString("rsEnumGaugeClass_shellTemModbusGauge", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' The four rsEnumTankRunState_ keys share the suffixes input and output with rsEMTankTask_. As
    ''' elsewhere, the prefix keeps their texts separate.
    ''' </summary>
    Public Shared ReadOnly Property rsEnumTankRunState_auto() As String
      Get
        Return ResourceManager.GetString("rsEnumTankRunState_auto", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumTankRunState_input() As String
      Get
        Return ResourceManager.GetString("rsEnumTankRunState_input", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumTankRunState_output() As String
      Get
        Return ResourceManager.GetString("rsEnumTankRunState_output", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsEnumTankRunState_still() As String
      Get
        Return ResourceManager.GetString("rsEnumTankRunState_still", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsStatusEnum_Cancellation() As String
      Get
        Return ResourceManager.GetString("rsStatusEnum_Cancellation", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsStatusEnum_Complete() As String
      Get
        Return ResourceManager.GetString("rsStatusEnum_Complete", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsStatusEnum_Invalid() As String
      Get
        Return ResourceManager.GetString("rsStatusEnum_Invalid", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Invalid2 and Natural2 are separate keys from Invalid and Natural. If a numbered row is
    ''' missing, the lookup returns Nothing instead of falling back to the unnumbered entry.
    ''' </summary>
    Public Shared ReadOnly Property rsStatusEnum_Invalid2() As String
      Get
        Return ResourceManager.GetString("rsStatusEnum_Invalid2", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsStatusEnum_Natural() As String
      Get
        Return ResourceManager.GetString("rsStatusEnum_Natural", resourceCulture)
      End Get
    End Property

    Public Shared ReadOnly Property rsStatusEnum_Natural2() As String
      Get
        Return ResourceManager.GetString("rsStatusEnum_Natural2", resourceCulture)
      End Get
    End Property

    ''' <summary>
    ''' Holds Nothing until the ResourceManager getter first runs, then keeps that instance. Nothing
    ''' in this class ever clears it, so the manager built on first use serves every later lookup
    ''' for the life of the process.
    ''' </summary>
    Private Shared resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' Holds Nothing until the Culture setter assigns a value. While it is Nothing, each GetString
    ''' call resolves the calling thread's CurrentUICulture at that moment; once set, the same
    ''' culture is used for every thread.
    ''' </summary>
    Private Shared resourceCulture As Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
      Get
        ' ReferenceEquals compares references directly, which makes this a plain null test. The
        ' manager is created only on the first read of any text, keeping that cost away from code
        ' paths that never touch these resources.
        If Object.ReferenceEquals(resourceMan, Nothing) Then
          ' The base name must equal the manifest name of the embedded neutral .resources in this
          ' assembly. If it does not, construction still succeeds, but the first GetString throws
          ' MissingManifestResourceException. Building into a local first means resourceMan is
          ' only ever assigned a fully constructed instance.
          Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.ShareModule.ShareEnumDefind", GetType(ShareEnumDefind).Assembly)
          ' There is no lock around the check and the assignment, so two threads arriving together
          ' can each build a manager, and the later assignment is the one kept. Both instances
          ' read the same embedded resources with the same base name.
          resourceMan = temp
        End If
        ' Each property getter in this class reaches the manager through this getter, so whichever
        ' text is read first triggers the creation above.
        Return resourceMan
      End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Shared Property Culture() As Global.System.Globalization.CultureInfo
      Get
        ' Returns Nothing until a value has been assigned. While Nothing, lookups follow each
        ' thread's own UI culture, as described at the field.
        Return resourceCulture
      End Get
      Set(value As Global.System.Globalization.CultureInfo)
        ' The value goes into a Shared field, so it applies to all threads and to every later
        ' getter call, not just the current thread. For example, after Culture is set to de-DE, a
        ' thread whose UI culture is ja-JP also receives the de-DE texts, with the usual fallback
        ' to de and then to neutral. Assigning Nothing returns to per-thread behaviour.
        resourceCulture = value
      End Set
    End Property

  End Class
End Namespace
