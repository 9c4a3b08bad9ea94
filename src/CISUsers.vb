Namespace Global.CIS757365722073657474696e67
    ''' <summary>
    ''' User permissions. Only the sections are used: components.StringToSection names one per window
    ''' or report, and an unknown name gives the first.
    ''' </summary>
    Public Class CISUsers
        ''' <summary>
        ''' No member is given a value, so the members are numbered 0, 1, 2 and onward in
        ''' declaration order: DataEntry is 0, ordersheet is 10 and startupsecurity, the last of the
        ''' 78, is 77.
        ''' </summary>
        Public Enum Section
            ''' <summary>
            ''' As value 0, DataEntry is also what a Section variable holds when it has never been
            ''' set.
            ''' </summary>
            DataEntry
            Finisings
            Reports
            Setup
            OpeningEntry
            ColorReader
            ImageDesigner
            Bankac
            RestoreBackup
            Configuration
            ''' <summary>
            ''' Inserting or removing a member anywhere above shifts the number of every member
            ''' after it; for example, a new member placed before ordersheet would move it from 10
            ''' to 11.
            ''' </summary>
            ordersheet
            MaterialsReq
            MaterialsOrder
            PurchasedMaterial
            Purchasecarpet
            EditQltDesign
            IssueOrder
            CalculateMaterial
            IssueMaterial
            twsdyeingreport
            ContractorsList
            BuyerList
            FinisherList
            ReceiveCarpet
            DebitCreditMaterial
            Gatepass
            TwisterDyingReceive
            PackingList
            Payment
            AllOrders
            AllIssuedOrders
            NotRecived
            OrderSummery
            OrderIssueRec
            ProductionReport
            AllStock
            BuyerOrderStatus
            MaterialStock
            materialorderpur
            materialissuerec
            purchasematdetail
            purchasematsum
            exportcontReport
            finishingstatus
            pobalreport
            printimage
            finishingreport
            finishingbalance
            bazarregister
            matconsumprep
            packinglistreport
            invoice
            paymentreport
            stockstatus
            branchcreation
            buyercreation
            contratcorscreation
            finisherscreation
            finishingrate
            finishinglist
            contractorslistreport
            buyerlistreport
            createcollection
            materialsettings
            sizesettings
            ''' <summary>
            ''' sizesettings1 is a separate member with its own value, 65, and is not an alias of
            ''' sizesettings, which is 64.
            ''' </summary>
            sizesettings1
            finishingtype
            finishingstock
            weaverstock
            dyeingstock
            carpetestckentry
            userconfig
            programsetting
            backupoption
            networkoption
            users
            administration
            ''' <summary>
            ''' Because startupsecurity is last, a member appended after it leaves every existing
            ''' value unchanged.
            ''' </summary>
            startupsecurity
        End Enum
    End Class
End Namespace
