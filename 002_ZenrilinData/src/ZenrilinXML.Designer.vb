Partial Public Class ZenrilinXML
    Inherits Global.System.Data.DataSet
    
    Private Sub InitClass()
        Me.DataSetName = "ZenrilinXML"
        Me.Prefix = ""
        Me.Namespace = "http://www.vendor.example/zenrilin.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = false
        Me.EnforceConstraints = true
        Me.tablePackage = New PackageDataTable()
        Me.Tables.Add(Me.tablePackage)
        Me.tableARINC429 = New ARINC429DataTable()
        Me.Tables.Add(Me.tableARINC429)
        Me.tableChannel = New ChannelDataTable()
        Me.Tables.Add(Me.tableChannel)
        Me.tableLabel = New LabelDataTable()
        Me.Tables.Add(Me.tableLabel)
        Me.tableLabelDataItem = New LabelDataItemDataTable()
        Me.Tables.Add(Me.tableLabelDataItem)
        Me.tableLabelDIReceive = New LabelDIReceiveDataTable()
        Me.Tables.Add(Me.tableLabelDIReceive)
        Me.tableMILSTD1553 = New MILSTD1553DataTable()
        Me.Tables.Add(Me.tableMILSTD1553)
        Me.tableRT = New RTDataTable()
        Me.Tables.Add(Me.tableRT)
        Me.tableMessage = New MessageDataTable()
        Me.Tables.Add(Me.tableMessage)
        Me.tableWord = New WordDataTable()
        Me.Tables.Add(Me.tableWord)
        Me.tableWordDataItem = New WordDataItemDataTable()
        Me.Tables.Add(Me.tableWordDataItem)
        Me.tableWordDIReceive = New WordDIReceiveDataTable()
        Me.Tables.Add(Me.tableWordDIReceive)
        Me.tableTransmissionDef = New TransmissionDefDataTable()
        Me.Tables.Add(Me.tableTransmissionDef)
        Me.table_Set = New _SetDataTable()
        Me.Tables.Add(Me.table_Set)
        Me.tableMinorCycle = New MinorCycleDataTable()
        Me.Tables.Add(Me.tableMinorCycle)
        Me.tableTransmitItem = New TransmitItemDataTable()
        Me.Tables.Add(Me.tableTransmitItem)
        Me.tableTransmitValue = New TransmitValueDataTable()
        Me.Tables.Add(Me.tableTransmitValue)
        Me.tableRTemRT = New RTemRTDataTable()
        Me.Tables.Add(Me.tableRTemRT)
        Me.tableRTemSet = New RTemSetDataTable()
        Me.Tables.Add(Me.tableRTemSet)
        Me.tableRTemTransmitItem = New RTemTransmitItemDataTable()
        Me.Tables.Add(Me.tableRTemTransmitItem)
        Me.tableRTemTransmitValue = New RTemTransmitValueDataTable()
        Me.Tables.Add(Me.tableRTemTransmitValue)
        Me.tableDisplayDef = New DisplayDefDataTable()
        Me.Tables.Add(Me.tableDisplayDef)
        Me.tablePageGroup = New PageGroupDataTable()
        Me.Tables.Add(Me.tablePageGroup)
        Me.tablePage = New PageDataTable()
        Me.Tables.Add(Me.tablePage)
        Me.tablePageItem = New PageItemDataTable()
        Me.Tables.Add(Me.tablePageItem)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("Package_ARINC429", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableARINC429.ID_0Column})
        Me.tableARINC429.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("ARINC429_Channel", New Global.System.Data.DataColumn() {Me.tableARINC429.IDColumn}, New Global.System.Data.DataColumn() {Me.tableChannel.ID_0Column})
        Me.tableChannel.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Channel_TransmissionDefID_FK", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableChannel.TransmissionDefIDColumn})
        Me.tableChannel.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Channel_Label", New Global.System.Data.DataColumn() {Me.tableChannel.IDColumn}, New Global.System.Data.DataColumn() {Me.tableLabel.ID_0Column})
        Me.tableLabel.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Label_LabelDataItem", New Global.System.Data.DataColumn() {Me.tableLabel.IDColumn}, New Global.System.Data.DataColumn() {Me.tableLabelDataItem.ID_0Column})
        Me.tableLabelDataItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("LabelDataItem_LabelDIReceive", New Global.System.Data.DataColumn() {Me.tableLabelDataItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableLabelDIReceive.ID_0Column})
        Me.tableLabelDIReceive.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Package_MILSTD1553", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMILSTD1553.ID_0Column})
        Me.tableMILSTD1553.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MILSTD1553_TransmissionDefID_FK", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMILSTD1553.TransmissionDefIDColumn})
        Me.tableMILSTD1553.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MILSTD1553_RTemDefID_FK", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMILSTD1553.RTemDefIDColumn})
        Me.tableMILSTD1553.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MILSTD1553_RT", New Global.System.Data.DataColumn() {Me.tableMILSTD1553.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRT.ID_0Column})
        Me.tableRT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("RT_Message", New Global.System.Data.DataColumn() {Me.tableRT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMessage.ID_0Column})
        Me.tableMessage.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Message_Word", New Global.System.Data.DataColumn() {Me.tableMessage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableWord.ID_0Column})
        Me.tableWord.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Word_WordDataItem", New Global.System.Data.DataColumn() {Me.tableWord.IDColumn}, New Global.System.Data.DataColumn() {Me.tableWordDataItem.ID_0Column})
        Me.tableWordDataItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("WordDataItem_WordDIReceive", New Global.System.Data.DataColumn() {Me.tableWordDataItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableWordDIReceive.ID_0Column})
        Me.tableWordDIReceive.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Package_TransmissionDef", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmissionDef.ID_0Column})
        Me.tableTransmissionDef.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("TransmissionDef_Set", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.table_Set.ID_0Column})
        Me.table_Set.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Set_MinorCycle", New Global.System.Data.DataColumn() {Me.table_Set.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMinorCycle.ID_0Column})
        Me.tableMinorCycle.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MinorCycle_TransmitItem", New Global.System.Data.DataColumn() {Me.tableMinorCycle.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.ID_0Column})
        Me.tableTransmitItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Label_TransmitItem_FK", New Global.System.Data.DataColumn() {Me.tableLabel.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.LabelIDColumn})
        Me.tableTransmitItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MsgDestination_TransmitItem_FK", New Global.System.Data.DataColumn() {Me.tableMessage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.MsgDestinationIDColumn})
        Me.tableTransmitItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("MsgSource_TransmitItem_FK", New Global.System.Data.DataColumn() {Me.tableMessage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.MsgSourceIDColumn})
        Me.tableTransmitItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("TransmitItem_TransmitValue", New Global.System.Data.DataColumn() {Me.tableTransmitItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitValue.ID_0Column})
        Me.tableTransmitValue.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("LabelDIReceive_Transmit_FK", New Global.System.Data.DataColumn() {Me.tableLabelDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitValue.LabelDIReceiveIDColumn})
        Me.tableTransmitValue.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("WordDIReceive_TransmitValue_FK", New Global.System.Data.DataColumn() {Me.tableWordDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitValue.WordDIReceiveIDColumn})
        Me.tableTransmitValue.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("TransmissionDef_RTemRT", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemRT.ID_0Column})
        Me.tableRTemRT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("RTemRT_RTemSet", New Global.System.Data.DataColumn() {Me.tableRTemRT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemSet.ID_0Column})
        Me.tableRTemSet.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("RTemSet_RTemTransmitItem", New Global.System.Data.DataColumn() {Me.tableRTemSet.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemTransmitItem.ID_0Column})
        Me.tableRTemTransmitItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("RTemTransmitItem_RTemTransmitValue", New Global.System.Data.DataColumn() {Me.tableRTemTransmitItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemTransmitValue.ID_0Column})
        Me.tableRTemTransmitValue.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Package_DisplayDef", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDisplayDef.ID_0Column})
        Me.tableDisplayDef.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("DisplayDef_PageGroup", New Global.System.Data.DataColumn() {Me.tableDisplayDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageGroup.ID_0Column})
        Me.tablePageGroup.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("PageGroup_Page", New Global.System.Data.DataColumn() {Me.tablePageGroup.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePage.ID_0Column})
        Me.tablePage.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Page_PageItem", New Global.System.Data.DataColumn() {Me.tablePage.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageItem.ID_0Column})
        Me.tablePageItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("LabelDIReceive_PageItem_FK", New Global.System.Data.DataColumn() {Me.tableLabelDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageItem.LabelDIReceiveIDColumn})
        Me.tablePageItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("WordDIReceive_PageItem_FK", New Global.System.Data.DataColumn() {Me.tableWordDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageItem.WordDIReceiveIDColumn})
        Me.tablePageItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationLabelDataItem_LabelDIReceive = New Global.System.Data.DataRelation("LabelDataItem_LabelDIReceive", New Global.System.Data.DataColumn() {Me.tableLabelDataItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableLabelDIReceive.ID_0Column}, false)
        Me.relationLabelDataItem_LabelDIReceive.Nested = true
        Me.Relations.Add(Me.relationLabelDataItem_LabelDIReceive)
        Me.relationLabel_LabelDataItem = New Global.System.Data.DataRelation("Label_LabelDataItem", New Global.System.Data.DataColumn() {Me.tableLabel.IDColumn}, New Global.System.Data.DataColumn() {Me.tableLabelDataItem.ID_0Column}, false)
        Me.relationLabel_LabelDataItem.Nested = true
        Me.Relations.Add(Me.relationLabel_LabelDataItem)
        Me.relationChannel_Label = New Global.System.Data.DataRelation("Channel_Label", New Global.System.Data.DataColumn() {Me.tableChannel.IDColumn}, New Global.System.Data.DataColumn() {Me.tableLabel.ID_0Column}, false)
        Me.relationChannel_Label.Nested = true
        Me.Relations.Add(Me.relationChannel_Label)
        Me.relationARINC429_Channel = New Global.System.Data.DataRelation("ARINC429_Channel", New Global.System.Data.DataColumn() {Me.tableARINC429.IDColumn}, New Global.System.Data.DataColumn() {Me.tableChannel.ID_0Column}, false)
        Me.relationARINC429_Channel.Nested = true
        Me.Relations.Add(Me.relationARINC429_Channel)
        Me.relationWordDataItem_WordDIReceive = New Global.System.Data.DataRelation("WordDataItem_WordDIReceive", New Global.System.Data.DataColumn() {Me.tableWordDataItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableWordDIReceive.ID_0Column}, false)
        Me.relationWordDataItem_WordDIReceive.Nested = true
        Me.Relations.Add(Me.relationWordDataItem_WordDIReceive)
        Me.relationWord_WordDataItem = New Global.System.Data.DataRelation("Word_WordDataItem", New Global.System.Data.DataColumn() {Me.tableWord.IDColumn}, New Global.System.Data.DataColumn() {Me.tableWordDataItem.ID_0Column}, false)
        Me.relationWord_WordDataItem.Nested = true
        Me.Relations.Add(Me.relationWord_WordDataItem)
        Me.relationMessage_Word = New Global.System.Data.DataRelation("Message_Word", New Global.System.Data.DataColumn() {Me.tableMessage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableWord.ID_0Column}, false)
        Me.relationMessage_Word.Nested = true
        Me.Relations.Add(Me.relationMessage_Word)
        Me.relationRT_Message = New Global.System.Data.DataRelation("RT_Message", New Global.System.Data.DataColumn() {Me.tableRT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMessage.ID_0Column}, false)
        Me.relationRT_Message.Nested = true
        Me.Relations.Add(Me.relationRT_Message)
        Me.relationMILSTD1553_RT = New Global.System.Data.DataRelation("MILSTD1553_RT", New Global.System.Data.DataColumn() {Me.tableMILSTD1553.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRT.ID_0Column}, false)
        Me.relationMILSTD1553_RT.Nested = true
        Me.Relations.Add(Me.relationMILSTD1553_RT)
        Me.relationTransmitItem_TransmitValue = New Global.System.Data.DataRelation("TransmitItem_TransmitValue", New Global.System.Data.DataColumn() {Me.tableTransmitItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitValue.ID_0Column}, false)
        Me.relationTransmitItem_TransmitValue.Nested = true
        Me.Relations.Add(Me.relationTransmitItem_TransmitValue)
        Me.relationMinorCycle_TransmitItem = New Global.System.Data.DataRelation("MinorCycle_TransmitItem", New Global.System.Data.DataColumn() {Me.tableMinorCycle.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.ID_0Column}, false)
        Me.relationMinorCycle_TransmitItem.Nested = true
        Me.Relations.Add(Me.relationMinorCycle_TransmitItem)
        Me.relationSet_MinorCycle = New Global.System.Data.DataRelation("Set_MinorCycle", New Global.System.Data.DataColumn() {Me.table_Set.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMinorCycle.ID_0Column}, false)
        Me.relationSet_MinorCycle.Nested = true
        Me.Relations.Add(Me.relationSet_MinorCycle)
        Me.relationRTemTransmitItem_RTemTransmitValue = New Global.System.Data.DataRelation("RTemTransmitItem_RTemTransmitValue", New Global.System.Data.DataColumn() {Me.tableRTemTransmitItem.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemTransmitValue.ID_0Column}, false)
        Me.relationRTemTransmitItem_RTemTransmitValue.Nested = true
        Me.Relations.Add(Me.relationRTemTransmitItem_RTemTransmitValue)
        Me.relationRTemSet_RTemTransmitItem = New Global.System.Data.DataRelation("RTemSet_RTemTransmitItem", New Global.System.Data.DataColumn() {Me.tableRTemSet.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemTransmitItem.ID_0Column}, false)
        Me.relationRTemSet_RTemTransmitItem.Nested = true
        Me.Relations.Add(Me.relationRTemSet_RTemTransmitItem)
        Me.relationRTemRT_RTemSet = New Global.System.Data.DataRelation("RTemRT_RTemSet", New Global.System.Data.DataColumn() {Me.tableRTemRT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemSet.ID_0Column}, false)
        Me.relationRTemRT_RTemSet.Nested = true
        Me.Relations.Add(Me.relationRTemRT_RTemSet)
        Me.relationTransmissionDef_Set = New Global.System.Data.DataRelation("TransmissionDef_Set", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.table_Set.ID_0Column}, false)
        Me.relationTransmissionDef_Set.Nested = true
        Me.Relations.Add(Me.relationTransmissionDef_Set)
        Me.relationTransmissionDef_RTemRT = New Global.System.Data.DataRelation("TransmissionDef_RTemRT", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTemRT.ID_0Column}, false)
        Me.relationTransmissionDef_RTemRT.Nested = true
        Me.Relations.Add(Me.relationTransmissionDef_RTemRT)
        Me.relationPage_PageItem = New Global.System.Data.DataRelation("Page_PageItem", New Global.System.Data.DataColumn() {Me.tablePage.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageItem.ID_0Column}, false)
        Me.relationPage_PageItem.Nested = true
        Me.Relations.Add(Me.relationPage_PageItem)
        Me.relationPageGroup_Page = New Global.System.Data.DataRelation("PageGroup_Page", New Global.System.Data.DataColumn() {Me.tablePageGroup.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePage.ID_0Column}, false)
        Me.relationPageGroup_Page.Nested = true
        Me.Relations.Add(Me.relationPageGroup_Page)
        Me.relationDisplayDef_PageGroup = New Global.System.Data.DataRelation("DisplayDef_PageGroup", New Global.System.Data.DataColumn() {Me.tableDisplayDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageGroup.ID_0Column}, false)
        Me.relationDisplayDef_PageGroup.Nested = true
        Me.Relations.Add(Me.relationDisplayDef_PageGroup)
        Me.relationPackage_ARINC429 = New Global.System.Data.DataRelation("Package_ARINC429", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableARINC429.ID_0Column}, false)
        Me.relationPackage_ARINC429.Nested = true
        Me.Relations.Add(Me.relationPackage_ARINC429)
        Me.relationPackage_MILSTD1553 = New Global.System.Data.DataRelation("Package_MILSTD1553", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMILSTD1553.ID_0Column}, false)
        Me.relationPackage_MILSTD1553.Nested = true
        Me.Relations.Add(Me.relationPackage_MILSTD1553)
        Me.relationPackage_TransmissionDef = New Global.System.Data.DataRelation("Package_TransmissionDef", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmissionDef.ID_0Column}, false)
        Me.relationPackage_TransmissionDef.Nested = true
        Me.Relations.Add(Me.relationPackage_TransmissionDef)
        Me.relationPackage_DisplayDef = New Global.System.Data.DataRelation("Package_DisplayDef", New Global.System.Data.DataColumn() {Me.tablePackage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDisplayDef.ID_0Column}, false)
        Me.relationPackage_DisplayDef.Nested = true
        Me.Relations.Add(Me.relationPackage_DisplayDef)
        Me.relationChannel_TransmissionDefID_FK = New Global.System.Data.DataRelation("Channel_TransmissionDefID_FK", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableChannel.TransmissionDefIDColumn}, false)
        Me.Relations.Add(Me.relationChannel_TransmissionDefID_FK)
        Me.relationMILSTD1553_TransmissionDefID_FK = New Global.System.Data.DataRelation("MILSTD1553_TransmissionDefID_FK", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMILSTD1553.TransmissionDefIDColumn}, false)
        Me.Relations.Add(Me.relationMILSTD1553_TransmissionDefID_FK)
        Me.relationLabelDIReceive_PageItem_FK = New Global.System.Data.DataRelation("LabelDIReceive_PageItem_FK", New Global.System.Data.DataColumn() {Me.tableLabelDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageItem.LabelDIReceiveIDColumn}, false)
        Me.Relations.Add(Me.relationLabelDIReceive_PageItem_FK)
        Me.relationWordDIReceive_PageItem_FK = New Global.System.Data.DataRelation("WordDIReceive_PageItem_FK", New Global.System.Data.DataColumn() {Me.tableWordDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePageItem.WordDIReceiveIDColumn}, false)
        Me.Relations.Add(Me.relationWordDIReceive_PageItem_FK)
        Me.relationLabel_TransmitItem_FK = New Global.System.Data.DataRelation("Label_TransmitItem_FK", New Global.System.Data.DataColumn() {Me.tableLabel.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.LabelIDColumn}, false)
        Me.Relations.Add(Me.relationLabel_TransmitItem_FK)
        Me.relationMsgDestination_TransmitItem_FK = New Global.System.Data.DataRelation("MsgDestination_TransmitItem_FK", New Global.System.Data.DataColumn() {Me.tableMessage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.MsgDestinationIDColumn}, false)
        Me.Relations.Add(Me.relationMsgDestination_TransmitItem_FK)
        Me.relationLabelDIReceive_Transmit_FK = New Global.System.Data.DataRelation("LabelDIReceive_Transmit_FK", New Global.System.Data.DataColumn() {Me.tableLabelDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitValue.LabelDIReceiveIDColumn}, false)
        Me.Relations.Add(Me.relationLabelDIReceive_Transmit_FK)
        Me.relationWordDIReceive_TransmitValue_FK = New Global.System.Data.DataRelation("WordDIReceive_TransmitValue_FK", New Global.System.Data.DataColumn() {Me.tableWordDIReceive.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitValue.WordDIReceiveIDColumn}, false)
        Me.Relations.Add(Me.relationWordDIReceive_TransmitValue_FK)
        Me.relationMsgSource_TransmitItem_FK = New Global.System.Data.DataRelation("MsgSource_TransmitItem_FK", New Global.System.Data.DataColumn() {Me.tableMessage.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTransmitItem.MsgSourceIDColumn}, false)
        Me.Relations.Add(Me.relationMsgSource_TransmitItem_FK)
        Me.relationMILSTD1553_RTemDefID_FK = New Global.System.Data.DataRelation("MILSTD1553_RTemDefID_FK", New Global.System.Data.DataColumn() {Me.tableTransmissionDef.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMILSTD1553.RTemDefIDColumn}, false)
        Me.Relations.Add(Me.relationMILSTD1553_RTemDefID_FK)
    End Sub
    
End Class
