Partial Public Class ZenrilinXML
    Inherits Global.System.Data.DataSet
    
    Private tablePackage As PackageDataTable
    
    Private tableARINC429 As ARINC429DataTable
    
    Private tableChannel As ChannelDataTable
    
    Private tableLabel As LabelDataTable
    
    Private tableLabelDataItem As LabelDataItemDataTable
    
    Private tableLabelDIReceive As LabelDIReceiveDataTable
    
    Private tableMILSTD1553 As MILSTD1553DataTable
    
    Private tableRT As RTDataTable
    
    Private tableMessage As MessageDataTable
    
    Private tableWord As WordDataTable
    
    Private tableWordDataItem As WordDataItemDataTable
    
    Private tableWordDIReceive As WordDIReceiveDataTable
    
    Private tableTransmissionDef As TransmissionDefDataTable
    
    Private table_Set As _SetDataTable
    
    Private tableMinorCycle As MinorCycleDataTable
    
    Private tableTransmitItem As TransmitItemDataTable
    
    Private tableTransmitValue As TransmitValueDataTable
    
    Private tableRTemRT As RTemRTDataTable
    
    Private tableRTemSet As RTemSetDataTable
    
    Private tableRTemTransmitItem As RTemTransmitItemDataTable
    
    Private tableRTemTransmitValue As RTemTransmitValueDataTable
    
    Private tableDisplayDef As DisplayDefDataTable
    
    Private tablePageGroup As PageGroupDataTable
    
    Private tablePage As PageDataTable
    
    Private tablePageItem As PageItemDataTable
    
    Private relationLabelDataItem_LabelDIReceive As Global.System.Data.DataRelation
    
    Private relationLabel_LabelDataItem As Global.System.Data.DataRelation
    
    Private relationChannel_Label As Global.System.Data.DataRelation
    
    Private relationARINC429_Channel As Global.System.Data.DataRelation
    
    Private relationWordDataItem_WordDIReceive As Global.System.Data.DataRelation
    
    Private relationWord_WordDataItem As Global.System.Data.DataRelation
    
    Private relationMessage_Word As Global.System.Data.DataRelation
    
    Private relationRT_Message As Global.System.Data.DataRelation
    
    Private relationMILSTD1553_RT As Global.System.Data.DataRelation
    
    Private relationTransmitItem_TransmitValue As Global.System.Data.DataRelation
    
    Private relationMinorCycle_TransmitItem As Global.System.Data.DataRelation
    
    Private relationSet_MinorCycle As Global.System.Data.DataRelation
    
    Private relationRTemTransmitItem_RTemTransmitValue As Global.System.Data.DataRelation
    
    Private relationRTemSet_RTemTransmitItem As Global.System.Data.DataRelation
    
    Private relationRTemRT_RTemSet As Global.System.Data.DataRelation
    
    Private relationTransmissionDef_Set As Global.System.Data.DataRelation
    
    Private relationTransmissionDef_RTemRT As Global.System.Data.DataRelation
    
    Private relationPage_PageItem As Global.System.Data.DataRelation
    
    Private relationPageGroup_Page As Global.System.Data.DataRelation
    
    Private relationDisplayDef_PageGroup As Global.System.Data.DataRelation
    
    Private relationPackage_ARINC429 As Global.System.Data.DataRelation
    
    Private relationPackage_MILSTD1553 As Global.System.Data.DataRelation
    
    Private relationPackage_TransmissionDef As Global.System.Data.DataRelation
    
    Private relationPackage_DisplayDef As Global.System.Data.DataRelation
    
    Private relationChannel_TransmissionDefID_FK As Global.System.Data.DataRelation
    
    Private relationMILSTD1553_TransmissionDefID_FK As Global.System.Data.DataRelation
    
    Private relationLabelDIReceive_PageItem_FK As Global.System.Data.DataRelation
    
    Private relationWordDIReceive_PageItem_FK As Global.System.Data.DataRelation
    
    Private relationLabel_TransmitItem_FK As Global.System.Data.DataRelation
    
    Private relationMsgDestination_TransmitItem_FK As Global.System.Data.DataRelation
    
    Private relationLabelDIReceive_Transmit_FK As Global.System.Data.DataRelation
    
    Private relationWordDIReceive_TransmitValue_FK As Global.System.Data.DataRelation
    
    Private relationMsgSource_TransmitItem_FK As Global.System.Data.DataRelation
    
    Private relationMILSTD1553_RTemDefID_FK As Global.System.Data.DataRelation
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    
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
    

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PackageDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Package")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As PackageRow
            Get
                Return CType(Me.Rows(index),PackageRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Created", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Modified", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Author", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Company", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Password", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("HardwareID", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Locked", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("ReadOnly", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Version", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Project", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("MRUPage", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Package_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PackageRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PackageRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PackageRow
        Inherits Global.System.Data.DataRow
        
        Private tablePackage As PackageDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePackage = CType(Me.Table,PackageDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PackageRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PackageRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As PackageRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As PackageRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ARINC429DataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("ARINC429")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As ARINC429Row
            Get
                Return CType(Me.Rows(index),ARINC429Row)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("IsA717", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ARINC429_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ARINC429Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ARINC429Row)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ARINC429Row
        Inherits Global.System.Data.DataRow
        
        Private tableARINC429 As ARINC429DataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableARINC429 = CType(Me.Table,ARINC429DataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ARINC429RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ARINC429Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ARINC429Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ARINC429Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ChannelDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnTransmissionDefID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Channel")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property TransmissionDefIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransmissionDefID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As ChannelRow
            Get
                Return CType(Me.Rows(index),ChannelRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Flow", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("FlowSpeed", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("TransSpeed", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Amplitude", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("ChannelType", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnTransmissionDefID = New Global.System.Data.DataColumn("TransmissionDefID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTransmissionDefID)
            Me.Columns.Add(New Global.System.Data.DataColumn("ChannelNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Extended", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Channel_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ChannelRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ChannelRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ChannelRow
        Inherits Global.System.Data.DataRow
        
        Private tableChannel As ChannelDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableChannel = CType(Me.Table,ChannelDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class ChannelRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ChannelRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ChannelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ChannelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Label")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As LabelRow
            Get
                Return CType(Me.Rows(index),LabelRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Octal", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("EquipID", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("SDISpecified", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("SSM", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Name00", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Name01", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Name10", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Name11", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Logged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Label_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LabelRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LabelRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelRow
        Inherits Global.System.Data.DataRow
        
        Private tableLabel As LabelDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLabel = CType(Me.Table,LabelDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LabelRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As LabelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As LabelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDataItemDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("LabelDataItem")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As LabelDataItemRow
            Get
                Return CType(Me.Rows(index),LabelDataItemRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("ConvType", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("ConvForm", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("MSBPos", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("MSBWeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("FieldLength", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Sign", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Units", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Precision", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("LabelDataItem_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LabelDataItemRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LabelDataItemRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDataItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableLabelDataItem As LabelDataItemDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLabelDataItem = CType(Me.Table,LabelDataItemDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDataItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LabelDataItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As LabelDataItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As LabelDataItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDIReceiveDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("LabelDIReceive")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As LabelDIReceiveRow
            Get
                Return CType(Me.Rows(index),LabelDIReceiveRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("SDI", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("InitialValue", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("LabelDIReceive_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LabelDIReceiveRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LabelDIReceiveRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDIReceiveRow
        Inherits Global.System.Data.DataRow
        
        Private tableLabelDIReceive As LabelDIReceiveDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLabelDIReceive = CType(Me.Table,LabelDIReceiveDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class LabelDIReceiveRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LabelDIReceiveRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As LabelDIReceiveRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As LabelDIReceiveRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class MILSTD1553DataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnTransmissionDefID As Global.System.Data.DataColumn
        
        Private columnRTemDefID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("MILSTD1553")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property TransmissionDefIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransmissionDefID
            End Get
        End Property
        
        Friend ReadOnly Property RTemDefIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTemDefID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As MILSTD1553Row
            Get
                Return CType(Me.Rows(index),MILSTD1553Row)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("BusController", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("RTEmulator", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("BusMonitor", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Amplitude", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            Me.columnTransmissionDefID = New Global.System.Data.DataColumn("TransmissionDefID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTransmissionDefID)
            Me.columnRTemDefID = New Global.System.Data.DataColumn("RTemDefID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRTemDefID)
            Me.Columns.Add(New Global.System.Data.DataColumn("ChannelNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("MILSTD1553_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MILSTD1553Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MILSTD1553Row)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class MILSTD1553Row
        Inherits Global.System.Data.DataRow
        
        Private tableMILSTD1553 As MILSTD1553DataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMILSTD1553 = CType(Me.Table,MILSTD1553DataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class MILSTD1553RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As MILSTD1553Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As MILSTD1553Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As MILSTD1553Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("RT")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As RTRow
            Get
                Return CType(Me.Rows(index),RTRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("RTNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RT_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RTRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RTRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTRow
        Inherits Global.System.Data.DataRow
        
        Private tableRT As RTDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRT = CType(Me.Table,RTDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As RTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As RTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class MessageDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Message")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As MessageRow
            Get
                Return CType(Me.Rows(index),MessageRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Flow", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("SubAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Logged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Message_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MessageRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MessageRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class MessageRow
        Inherits Global.System.Data.DataRow
        
        Private tableMessage As MessageDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMessage = CType(Me.Table,MessageDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class MessageRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As MessageRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As MessageRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As MessageRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Word")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As WordRow
            Get
                Return CType(Me.Rows(index),WordRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Index", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("DoubleWord", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Word_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WordRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WordRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordRow
        Inherits Global.System.Data.DataRow
        
        Private tableWord As WordDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableWord = CType(Me.Table,WordDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As WordRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As WordRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As WordRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDataItemDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("WordDataItem")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As WordDataItemRow
            Get
                Return CType(Me.Rows(index),WordDataItemRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("ConvType", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("ConvForm", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("MSBPos", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("MSBWeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("FieldLength", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Sign", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Units", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Precision", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("WordDataItem_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WordDataItemRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WordDataItemRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDataItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableWordDataItem As WordDataItemDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableWordDataItem = CType(Me.Table,WordDataItemDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDataItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As WordDataItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As WordDataItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As WordDataItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDIReceiveDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("WordDIReceive")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As WordDIReceiveRow
            Get
                Return CType(Me.Rows(index),WordDIReceiveRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("InitialValue", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("WordDIReceive_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WordDIReceiveRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WordDIReceiveRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDIReceiveRow
        Inherits Global.System.Data.DataRow
        
        Private tableWordDIReceive As WordDIReceiveDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableWordDIReceive = CType(Me.Table,WordDIReceiveDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class WordDIReceiveRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As WordDIReceiveRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As WordDIReceiveRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As WordDIReceiveRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmissionDefDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("TransmissionDef")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As TransmissionDefRow
            Get
                Return CType(Me.Rows(index),TransmissionDefRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("TransmissionDef_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TransmissionDefRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TransmissionDefRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmissionDefRow
        Inherits Global.System.Data.DataRow
        
        Private tableTransmissionDef As TransmissionDefDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTransmissionDef = CType(Me.Table,TransmissionDefDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmissionDefRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TransmissionDefRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As TransmissionDefRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As TransmissionDefRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class _SetDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnPeriod As Global.System.Data.DataColumn
        
        Private columnActive As Global.System.Data.DataColumn
        
        Private columnIndex As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnInterwordGap As Global.System.Data.DataColumn
        
        Private columnParity As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Set")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        Friend ReadOnly Property PeriodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPeriod
            End Get
        End Property
        
        Friend ReadOnly Property ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActive
            End Get
        End Property
        
        Friend ReadOnly Property IndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property
        
        Friend ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        Friend ReadOnly Property InterwordGapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterwordGap
            End Get
        End Property
        
        Friend ReadOnly Property ParityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParity
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SetRow
            Get
                Return CType(Me.Rows(index),_SetRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnName)
            Me.columnPeriod = New Global.System.Data.DataColumn("Period", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPeriod)
            Me.columnActive = New Global.System.Data.DataColumn("Active", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnActive)
            Me.columnIndex = New Global.System.Data.DataColumn("Index", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIndex)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnComment)
            Me.columnInterwordGap = New Global.System.Data.DataColumn("InterwordGap", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnInterwordGap)
            Me.columnParity = New Global.System.Data.DataColumn("Parity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnParity)
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Set_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SetRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SetRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmitItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableTransmitItem As TransmitItemDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTransmitItem = CType(Me.Table,TransmitItemDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmitItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TransmitItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As TransmitItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As TransmitItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmitValueDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnLabelDIReceiveID As Global.System.Data.DataColumn
        
        Private columnWordDIReceiveID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("TransmitValue")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property LabelDIReceiveIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLabelDIReceiveID
            End Get
        End Property
        
        Friend ReadOnly Property WordDIReceiveIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWordDIReceiveID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As TransmitValueRow
            Get
                Return CType(Me.Rows(index),TransmitValueRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.Columns.Add(New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute))
            Me.Columns.Add(New Global.System.Data.DataColumn("Value", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnLabelDIReceiveID = New Global.System.Data.DataColumn("LabelDIReceiveID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLabelDIReceiveID)
            Me.columnWordDIReceiveID = New Global.System.Data.DataColumn("WordDIReceiveID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnWordDIReceiveID)
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("TransmitValue_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TransmitValueRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TransmitValueRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmitValueRow
        Inherits Global.System.Data.DataRow
        
        Private tableTransmitValue As TransmitValueDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTransmitValue = CType(Me.Table,TransmitValueDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class TransmitValueRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TransmitValueRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As TransmitValueRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As TransmitValueRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemRTDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("RTemRT")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As RTemRTRow
            Get
                Return CType(Me.Rows(index),RTemRTRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("RTID", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("BusEmulation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Status", GetType(Short), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("WrapAroundSA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("WillAcceptDBC", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RTemRT_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RTemRTRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RTemRTRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemRTRow
        Inherits Global.System.Data.DataRow
        
        Private tableRTemRT As RTemRTDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTemRT = CType(Me.Table,RTemRTDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemRTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RTemRTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As RTemRTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As RTemRTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemSetDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("RTemSet")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As RTemSetRow
            Get
                Return CType(Me.Rows(index),RTemSetRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Active", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Index", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RTemSet_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RTemSetRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RTemSetRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemSetRow
        Inherits Global.System.Data.DataRow
        
        Private tableRTemSet As RTemSetDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTemSet = CType(Me.Table,RTemSetDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemSetRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RTemSetRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As RTemSetRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As RTemSetRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemTransmitItemDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("RTemTransmitItem")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As RTemTransmitItemRow
            Get
                Return CType(Me.Rows(index),RTemTransmitItemRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("MsgID", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("WordCount", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RTemTransmitItem_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RTemTransmitItemRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RTemTransmitItemRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemTransmitItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableRTemTransmitItem As RTemTransmitItemDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTemTransmitItem = CType(Me.Table,RTemTransmitItemDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemTransmitItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RTemTransmitItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As RTemTransmitItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As RTemTransmitItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemTransmitValueDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("RTemTransmitValue")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As RTemTransmitValueRow
            Get
                Return CType(Me.Rows(index),RTemTransmitValueRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.Columns.Add(New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute))
            Me.Columns.Add(New Global.System.Data.DataColumn("WordDIReceiveID", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Parity", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Value", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RTemTransmitValue_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RTemTransmitValueRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RTemTransmitValueRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemTransmitValueRow
        Inherits Global.System.Data.DataRow
        
        Private tableRTemTransmitValue As RTemTransmitValueDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTemTransmitValue = CType(Me.Table,RTemTransmitValueDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class RTemTransmitValueRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RTemTransmitValueRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As RTemTransmitValueRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As RTemTransmitValueRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class DisplayDefDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("DisplayDef")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As DisplayDefRow
            Get
                Return CType(Me.Rows(index),DisplayDefRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DisplayDef_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DisplayDefRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DisplayDefRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class DisplayDefRow
        Inherits Global.System.Data.DataRow
        
        Private tableDisplayDef As DisplayDefDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDisplayDef = CType(Me.Table,DisplayDefDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class DisplayDefRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DisplayDefRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As DisplayDefRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As DisplayDefRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageGroupDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("PageGroup")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As PageGroupRow
            Get
                Return CType(Me.Rows(index),PageGroupRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Index", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("PageGroup_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PageGroupRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PageGroupRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageGroupRow
        Inherits Global.System.Data.DataRow
        
        Private tablePageGroup As PageGroupDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePageGroup = CType(Me.Table,PageGroupDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageGroupRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PageGroupRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As PageGroupRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As PageGroupRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("Page")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As PageRow
            Get
                Return CType(Me.Rows(index),PageRow)
            End Get
        End Property
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Index", GetType(Long), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Colour", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("PICaptionColour", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("PICaptionFont", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Page_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PageRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PageRow)
        End Function
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageRow
        Inherits Global.System.Data.DataRow
        
        Private tablePage As PageDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePage = CType(Me.Table,PageDataTable)
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class PageRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PageRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As PageRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As PageRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Partial Public Class PageItemDataTable
        
        Public Event PageItemRowChanging As PageItemRowChangeEventHandler
        
        Public Event PageItemRowDeleted As PageItemRowChangeEventHandler
        
        Public Event PageItemRowDeleting As PageItemRowChangeEventHandler
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnLabelDIReceiveID As Global.System.Data.DataColumn
        
        Private columnWordDIReceiveID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnLabel As Global.System.Data.DataColumn
        
        Private columnControlType As Global.System.Data.DataColumn
        
        Private columnFont As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        Private columnColour As Global.System.Data.DataColumn
        
        Private columnEnabled As Global.System.Data.DataColumn
        
        Private columnVisible As Global.System.Data.DataColumn
        
        Private columnAction As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnIndex As Global.System.Data.DataColumn
        
        Private columnLocked As Global.System.Data.DataColumn
        
        Private columnBorder As Global.System.Data.DataColumn
        
        Private columnFooterVisible As Global.System.Data.DataColumn
        
        Private columnHeaderVisible As Global.System.Data.DataColumn
        
        Private columnFooterCaption As Global.System.Data.DataColumn
        
        Private columnCustomAttributes As Global.System.Data.DataColumn
        
        Private columnHeaderFooterBackColour As Global.System.Data.DataColumn
        
        Private columnHotKey As Global.System.Data.DataColumn
        
        Private columnID_0 As Global.System.Data.DataColumn
        
        Friend Sub New()
            MyBase.New("PageItem")
            Me.InitClass
        End Sub
        
        Friend ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Friend ReadOnly Property LabelDIReceiveIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLabelDIReceiveID
            End Get
        End Property
        
        Friend ReadOnly Property WordDIReceiveIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWordDIReceiveID
            End Get
        End Property
        
        Friend ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        Friend ReadOnly Property LabelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLabel
            End Get
        End Property
        
        Friend ReadOnly Property ControlTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnControlType
            End Get
        End Property
        
        Friend ReadOnly Property FontColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFont
            End Get
        End Property
        
        Friend ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
            End Get
        End Property
        
        Friend ReadOnly Property ColourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColour
            End Get
        End Property
        
        Friend ReadOnly Property EnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEnabled
            End Get
        End Property
        
        Friend ReadOnly Property VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVisible
            End Get
        End Property
        
        Friend ReadOnly Property ActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAction
            End Get
        End Property
        
        Friend ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        Friend ReadOnly Property IndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property
        
        Friend ReadOnly Property LockedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocked
            End Get
        End Property
        
        Friend ReadOnly Property BorderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBorder
            End Get
        End Property
        
        Friend ReadOnly Property FooterVisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFooterVisible
            End Get
        End Property
        
        Friend ReadOnly Property HeaderVisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderVisible
            End Get
        End Property
        
        Friend ReadOnly Property FooterCaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFooterCaption
            End Get
        End Property
        
        Friend ReadOnly Property CustomAttributesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomAttributes
            End Get
        End Property
        
        Friend ReadOnly Property HeaderFooterBackColourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderFooterBackColour
            End Get
        End Property
        
        Friend ReadOnly Property HotKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHotKey
            End Get
        End Property
        
        Friend ReadOnly Property ID_0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_0
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As PageItemRow
            Get
                Return CType(Me.Rows(index),PageItemRow)
            End Get
        End Property
        
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnID)
            Me.columnLabelDIReceiveID = New Global.System.Data.DataColumn("LabelDIReceiveID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLabelDIReceiveID)
            Me.columnWordDIReceiveID = New Global.System.Data.DataColumn("WordDIReceiveID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnWordDIReceiveID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnName)
            Me.columnLabel = New Global.System.Data.DataColumn("Label", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLabel)
            Me.columnControlType = New Global.System.Data.DataColumn("ControlType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnControlType)
            Me.columnFont = New Global.System.Data.DataColumn("Font", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFont)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPosition)
            Me.columnColour = New Global.System.Data.DataColumn("Colour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnColour)
            Me.columnEnabled = New Global.System.Data.DataColumn("Enabled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEnabled)
            Me.columnVisible = New Global.System.Data.DataColumn("Visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVisible)
            Me.columnAction = New Global.System.Data.DataColumn("Action", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAction)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnComment)
            Me.columnIndex = New Global.System.Data.DataColumn("Index", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIndex)
            Me.columnLocked = New Global.System.Data.DataColumn("Locked", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLocked)
            Me.columnBorder = New Global.System.Data.DataColumn("Border", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnBorder)
            Me.columnFooterVisible = New Global.System.Data.DataColumn("FooterVisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFooterVisible)
            Me.columnHeaderVisible = New Global.System.Data.DataColumn("HeaderVisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnHeaderVisible)
            Me.columnFooterCaption = New Global.System.Data.DataColumn("FooterCaption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFooterCaption)
            Me.columnCustomAttributes = New Global.System.Data.DataColumn("CustomAttributes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCustomAttributes)
            Me.columnHeaderFooterBackColour = New Global.System.Data.DataColumn("HeaderFooterBackColour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnHeaderFooterBackColour)
            Me.columnHotKey = New Global.System.Data.DataColumn("HotKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnHotKey)
            Me.columnID_0 = New Global.System.Data.DataColumn("ID_0", GetType(Long), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnID_0)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("PageItem_PK", New Global.System.Data.DataColumn() {Me.Columns("ID")}, true))
            Me.Columns("ID").Namespace = "http://www.vendor.example/zenrilin.xsd"
            Me.Columns("ID").AllowDBNull = false
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PageItemRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PageItemRow)
        End Function
    End Class
    
    Partial Public Class _SetRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.table_Set = CType(Me.Table,_SetDataTable)
        End Sub
    End Class
End Class
