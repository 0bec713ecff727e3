''' <summary>
''' The program's user rights: one Section for each part of the program that a right can be given for
''' (components.StringToSection maps the permission keys onto them).
''' </summary>
Public Class CISUsers
    ''' <summary>
    ''' No member has an explicit value, so each takes its position from zero: DataEntry is 0,
    ''' Finisings 1, and startupsecurity, the 78th, is 77. Inserting or moving a member shifts the
    ''' number of every member after it, so any stored numeric value would point at another section.
    ''' Appending at the end keeps the existing numbers.
    ''' </summary>
    Public Enum Section
        DataEntry
        ''' <summary>
        ''' Members are used by name, so spellings such as Finisings and recive_TwistDingReciver
        ''' must stay as they are unless every use is renamed with them.
        ''' </summary>
        Finisings
        Reports
        Setup
        OpeningEntry
        ColorReader
        ImageDesigner
        Bankac
        Restore
        Configuration
        OrderSheet
        MaterialRequirment
        MaterialsOrder
        PurchaseMaterial
        PurchaseCarpet
        EditQultDisgn
        IssueOrder
        CalculateMaterials
        IssueMaterials
        Reports_TwistDyingIssue
        ContractorsList
        BuyersList
        FinisherList
        ReceiveCarpet
        ReceiveMaterials
        Gatepass
        recive_TwistDingReciver
        PackingList
        Payment
        AllOrders
        AllIssuedOrders
        ReceiveStatus
        OrderSummery
        OrderIssueRec
        ProductionReport
        AllStock
        BuyerOrderStatus
        MaterialStock
        MaterialOrderPurch
        MaterialIssueReciv
        PurchaseMateriald
        PurchaseMatsumm
        WorkOrderStatus
        Finishing_status
        PObal_Report
        PrintImage
        FinishingReport
        FinishingBalance
        Bazar_Register_Report
        Mat_ConsumpReport
        Packinglist_report
        Invoice_Prints
        paymentr
        Stockstatusr
        Branch_Creation
        Buyer_Creation
        Contractors_Creation
        Finishers_Creation
        FinishingRate
        finishinglist
        contractorsreportr
        buyerlistr
        createcollection
        materialsettings
        ''' <summary>
        ''' sizesettings and sizesettings1 are two separate sections with different values.
        ''' </summary>
        sizesettings
        sizesettings1
        finishingtypec
        finishingstock
        weaversstock
        dyeingstock
        carpetetockentry
        userconfig
        programsetting
        backupoption
        networkoption
        users
        administration
        startupsecurity
    End Enum
End Class
