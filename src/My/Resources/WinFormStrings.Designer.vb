Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class WinFormStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("COMPortTerminal.WinFormStrings", GetType(WinFormStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property strLblFreqDVBS() As String
            Get
                Return ResourceManager.GetString("strLblFreqDVBS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblFreqDVBT() As String
            Get
                Return ResourceManager.GetString("strLblFreqDVBT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblInputLevel() As String
            Get
                Return ResourceManager.GetString("strLblInputLevel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblInputLocked() As String
            Get
                Return ResourceManager.GetString("strLblInputLocked", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblInputNoLocked() As String
            Get
                Return ResourceManager.GetString("strLblInputNoLocked", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblInputQuality() As String
            Get
                Return ResourceManager.GetString("strLblInputQuality", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblLCN() As String
            Get
                Return ResourceManager.GetString("strLblLCN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblLNBok() As String
            Get
                Return ResourceManager.GetString("strLblLNBok", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblLNBShort() As String
            Get
                Return ResourceManager.GetString("strLblLNBShort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblNoQualityInput() As String
            Get
                Return ResourceManager.GetString("strLblNoQualityInput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblNoSignalInput() As String
            Get
                Return ResourceManager.GetString("strLblNoSignalInput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLblNotInst() As String
            Get
                Return ResourceManager.GetString("strLblNotInst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMessage() As String
            Get
                Return ResourceManager.GetString("strMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgAbstPrgToRem1() As String
            Get
                Return ResourceManager.GetString("strMsgAbstPrgToRem1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgAbstPrgToRem2() As String
            Get
                Return ResourceManager.GetString("strMsgAbstPrgToRem2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgAnswUnknow() As String
            Get
                Return ResourceManager.GetString("strMsgAnswUnknow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgBitStrLoad() As String
            Get
                Return ResourceManager.GetString("strMsgBitStrLoad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgBitStrTimeout() As String
            Get
                Return ResourceManager.GetString("strMsgBitStrTimeout", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgBtnCOMclose() As String
            Get
                Return ResourceManager.GetString("strMsgBtnCOMclose", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgBtnCOMopen() As String
            Get
                Return ResourceManager.GetString("strMsgBtnCOMopen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAMindexErr() As String
            Get
                Return ResourceManager.GetString("strMsgCAMindexErr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAmPriorMissing() As String
            Get
                Return ResourceManager.GetString("strMsgCAmPriorMissing", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAMsort1() As String
            Get
                Return ResourceManager.GetString("strMsgCAMsort1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAMsort2() As String
            Get
                Return ResourceManager.GetString("strMsgCAMsort2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAMunselect1() As String
            Get
                Return ResourceManager.GetString("strMsgCAMunselect1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAMunselect2() As String
            Get
                Return ResourceManager.GetString("strMsgCAMunselect2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCAMunselect3() As String
            Get
                Return ResourceManager.GetString("strMsgCAMunselect3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgChgOutBand() As String
            Get
                Return ResourceManager.GetString("strMsgChgOutBand", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCloseApp() As String
            Get
                Return ResourceManager.GetString("strMsgCloseApp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCmdErrProt() As String
            Get
                Return ResourceManager.GetString("strMsgCmdErrProt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCmdSyncErr() As String
            Get
                Return ResourceManager.GetString("strMsgCmdSyncErr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCodaPiena() As String
            Get
                Return ResourceManager.GetString("strMsgCodaPiena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgCodaReplyPiena() As String
            Get
                Return ResourceManager.GetString("strMsgCodaReplyPiena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgDateSetOK() As String
            Get
                Return ResourceManager.GetString("strMsgDateSetOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgDoPrgSel() As String
            Get
                Return ResourceManager.GetString("strMsgDoPrgSel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgDouleReply() As String
            Get
                Return ResourceManager.GetString("strMsgDouleReply", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgDRover() As String
            Get
                Return ResourceManager.GetString("strMsgDRover", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgErrDecMenu() As String
            Get
                Return ResourceManager.GetString("strMsgErrDecMenu", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgErrRem1() As String
            Get
                Return ResourceManager.GetString("strMsgErrRem1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgErrRem2() As String
            Get
                Return ResourceManager.GetString("strMsgErrRem2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgFileAlrmHeader() As String
            Get
                Return ResourceManager.GetString("strMsgFileAlrmHeader", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgFileError() As String
            Get
                Return ResourceManager.GetString("strMsgFileError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgFreqRange() As String
            Get
                Return ResourceManager.GetString("strMsgFreqRange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgIFFreq() As String
            Get
                Return ResourceManager.GetString("strMsgIFFreq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgIFWrong() As String
            Get
                Return ResourceManager.GetString("strMsgIFWrong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgInPrgOverEESize1() As String
            Get
                Return ResourceManager.GetString("strMsgInPrgOverEESize1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgInPrgOverEESize2() As String
            Get
                Return ResourceManager.GetString("strMsgInPrgOverEESize2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgInPrgOverEESize3() As String
            Get
                Return ResourceManager.GetString("strMsgInPrgOverEESize3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgInputIdError() As String
            Get
                Return ResourceManager.GetString("strMsgInputIdError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgLCNCanotChg() As String
            Get
                Return ResourceManager.GetString("strMsgLCNCanotChg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgLCNExist() As String
            Get
                Return ResourceManager.GetString("strMsgLCNExist", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgLCNnoAssigned() As String
            Get
                Return ResourceManager.GetString("strMsgLCNnoAssigned", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgLoginError() As String
            Get
                Return ResourceManager.GetString("strMsgLoginError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgNoOutput() As String
            Get
                Return ResourceManager.GetString("strMsgNoOutput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgNoPrgPAT() As String
            Get
                Return ResourceManager.GetString("strMsgNoPrgPAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgNotInst() As String
            Get
                Return ResourceManager.GetString("strMsgNotInst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgNoVidAud() As String
            Get
                Return ResourceManager.GetString("strMsgNoVidAud", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgNumInputOver() As String
            Get
                Return ResourceManager.GetString("strMsgNumInputOver", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOLselect() As String
            Get
                Return ResourceManager.GetString("strMsgOLselect", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut1BWmax() As String
            Get
                Return ResourceManager.GetString("strMsgOut1BWmax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut1BWover() As String
            Get
                Return ResourceManager.GetString("strMsgOut1BWover", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut2BWmax() As String
            Get
                Return ResourceManager.GetString("strMsgOut2BWmax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut2BWover() As String
            Get
                Return ResourceManager.GetString("strMsgOut2BWover", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut3BWmax() As String
            Get
                Return ResourceManager.GetString("strMsgOut3BWmax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut3BWover() As String
            Get
                Return ResourceManager.GetString("strMsgOut3BWover", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut4BWmax() As String
            Get
                Return ResourceManager.GetString("strMsgOut4BWmax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOut4BWover() As String
            Get
                Return ResourceManager.GetString("strMsgOut4BWover", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOutBWover() As String
            Get
                Return ResourceManager.GetString("strMsgOutBWover", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOutMaxPrgs() As String
            Get
                Return ResourceManager.GetString("strMsgOutMaxPrgs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOutNotEmty() As String
            Get
                Return ResourceManager.GetString("strMsgOutNotEmty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOutPcksLost1() As String
            Get
                Return ResourceManager.GetString("strMsgOutPcksLost1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgOutPcksLost2() As String
            Get
                Return ResourceManager.GetString("strMsgOutPcksLost2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgNotAdd1() As String
            Get
                Return ResourceManager.GetString("strMsgPrgNotAdd1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgNotAdd2() As String
            Get
                Return ResourceManager.GetString("strMsgPrgNotAdd2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgNotAdd3() As String
            Get
                Return ResourceManager.GetString("strMsgPrgNotAdd3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgNotAdd4() As String
            Get
                Return ResourceManager.GetString("strMsgPrgNotAdd4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgNotExist1() As String
            Get
                Return ResourceManager.GetString("strMsgPrgNotExist1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgNotExist2() As String
            Get
                Return ResourceManager.GetString("strMsgPrgNotExist2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM1() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM2() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM3() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM4() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM5() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM6() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgPrgtoCAM7() As String
            Get
                Return ResourceManager.GetString("strMsgPrgtoCAM7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgReconfig1() As String
            Get
                Return ResourceManager.GetString("strMsgReconfig1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgReconfig2() As String
            Get
                Return ResourceManager.GetString("strMsgReconfig2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgReconfig3() As String
            Get
                Return ResourceManager.GetString("strMsgReconfig3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgReplyAbsent1() As String
            Get
                Return ResourceManager.GetString("strMsgReplyAbsent1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgReplyAbsent2() As String
            Get
                Return ResourceManager.GetString("strMsgReplyAbsent2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgSelOutFreq() As String
            Get
                Return ResourceManager.GetString("strMsgSelOutFreq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgServiceNotFound() As String
            Get
                Return ResourceManager.GetString("strMsgServiceNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgSIDnotFound() As String
            Get
                Return ResourceManager.GetString("strMsgSIDnotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgSRRange() As String
            Get
                Return ResourceManager.GetString("strMsgSRRange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgTOTTDT() As String
            Get
                Return ResourceManager.GetString("strMsgTOTTDT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgUpdateReady1() As String
            Get
                Return ResourceManager.GetString("strMsgUpdateReady1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgUpdateReady2() As String
            Get
                Return ResourceManager.GetString("strMsgUpdateReady2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgUpdateReady3() As String
            Get
                Return ResourceManager.GetString("strMsgUpdateReady3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgUpdateReady4() As String
            Get
                Return ResourceManager.GetString("strMsgUpdateReady4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgWaitCmdQueue() As String
            Get
                Return ResourceManager.GetString("strMsgWaitCmdQueue", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgWrongBoard() As String
            Get
                Return ResourceManager.GetString("strMsgWrongBoard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgWrongInstallFW1() As String
            Get
                Return ResourceManager.GetString("strMsgWrongInstallFW1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgWrongInstallFW2() As String
            Get
                Return ResourceManager.GetString("strMsgWrongInstallFW2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strMsgWrongInstallFW3() As String
            Get
                Return ResourceManager.GetString("strMsgWrongInstallFW3", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
