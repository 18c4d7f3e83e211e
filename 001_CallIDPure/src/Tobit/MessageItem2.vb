' Declares named Integer constants for message, contact and address fields, nested in a class that
' holds nothing else.
Namespace Tobit

    ''' <summary>
    ''' The class only scopes the enum; it has no state or methods.
    ''' </summary>
    Public Class MessageItem2

        ''' <summary>
        ''' Every value is negative and fits in Int32, so the default Integer underlying type holds
        ''' them. By leading digits they fall into bands around -2147..., -1073..., -1040... and
        ''' -536.... A new member needs an explicit value: an unvalued member takes the previous
        ''' value plus one, so one placed after Status would become -2147475455, already used by
        ''' Options.
        ''' </summary>
        Public Enum Msg2Fields
            Status = -2147475456
            Options = -2147475455
            Flags = -2147471358
            FlagsEx = -2147471357
            Owner = -2147471356
            QID = -2147471355
            PageCount = -2147475450
            StatusTime = -2147454969
            ''' <summary>
            ''' StatusTime and StatusTimeL, like the other pairs ending in L, have different values;
            ''' nothing here relates them.
            ''' </summary>
            StatusTimeL = -2147471353
            SendTime = -2147454968
            SendTimeL = -2147471352
            TriesDone = -2147418103
            ErrorNo = -2147418102
            AbortStatus = -2147475445
            TotalBroadCastCnt = -2147471348
            PagesSent = -2147418099
            FaxBoxFlags = -2147418098
            RndCount = -2147475441
            BaudRate = -2147475440
            ActLine = -2147418095
            RecNo = -2147475438
            UnitsCount = -2147475437
            Duration = -2147475436
            PrintedOn = -2147418091
            MaxRepeats = -2147418090
            NoticeType = -2147418089
            SysType = -2147418088
            NextBroadCastPos = -2147471335
            Printing = -2147418086
            OutPRNNo = -2147471333
            SourceFileName = -2147450852
            ExStatusTime = -2147471331
            Account = -2147475426
            AllowedTLDLine = -2147418081
            SenderID = -2147471328
            ScheduleReminderOffset = -2147471327
            RoutSign = -2147418078
            Application = -2147418077
            CurrentNumber = -2147471324
            ErrorGroup = -2147418075
            LastChangedTime = -2147454938
            LastChangedTimeL = -2147471322
            ExpireTime = -2147454937
            ExpireTimeL = -2147471321
            NewDocType = -2147418072
            ExtDocType = -2147418071
            ArchiveProtocolPrinter = -2147471318
            TrackingRecNo = -2147471317
            TrackingJobID = -2147471316
            Command = -2147471315
            SymbolColor = -2147418066
            ReminderBits = -2147471313
            ServiceID = -2147418064
            OrigDuration = -2147475407
            RatesNo = -2147418062
            StopTime = -2147454925
            JobID = -2147471308
            Creator = -2147471307
            Delivery = -2147418058
            SymNumber = -2147418057
            SRTo = -2147450824
            SRFrom = -2147450823
            FileName = -2147450822
            Subject = -2147450821
            TxCSID = -2147450820
            ErrorInfo = -2147450819
            AccountKey = -2147450818
            RoutingID = -2147450817
            DestPath = -2147450816
            Contact = -2147450815
            Provider = -2147450814
            MsgID = -2147450813
            FullName = -2147450812
            SubAddress = -2147450811
            Location = -2147450810
            OutgoingCLI = -2147450809
            ContentType = -2147450808
            SRReplyTo = -2147450807
            TckReplyTo = -2147450806
            NDSUserName = -2147450805
            Priority = -2147471284
            Viewed = -2147438515
            ReminderTime = -2147471282
            AllDayEvent = -2147438513
            RecurrencePattern = -2147446704
            DocumentType = -2147471279
            ExternalMessage = -2147438510
            ShowAs = -2147471277
            ''' <summary>
            ''' Private is a reserved word in Visual Basic, so a bare Private member would need
            ''' brackets.
            ''' </summary>
            fPrivate = -2147438508
            TrackingFlag = -2147438507
            UserHold = -2147438506
            Received = -2147438505
            Completed = -2147438504
            TaskStartTime = -2147454887
            Rating = -2147471270
            AutomationValue = -2147450789
            TaskPercentage = -2147471268
            TaskStatus = -2147471267
            Link = -2147450786
            SpamStatus = -2147471265
            ExternalExtension = -2147450784
            IconNo = -2147418015
            HTML = -1073709056
            RTF = -1073709055
            TrackingReplyAddress = -1073709054
            MessageID = -1073709053
            HTMLImages = -1040154620
            SMTPHeader = -1073709051
            OrigMessage = -1073709050
            Comment = -1073709049
            Communication = -1073709048
            AttachCount = -1073729527
            ReplyTo = -1073709046
            ''' <summary>
            ''' To is a Visual Basic keyword, so a bare To would need brackets; Cc and Bcc share the
            ''' prefix.
            ''' </summary>
            Field_To = -1040154613
            Field_Cc = -1040154612
            Field_Bcc = -1040154611
            FullnameFrom = -1073709042
            FullnameTo = -1073709041
            Tracking = -1040187376
            ExternalAddress = -1073709039
            ExternalArchive = -1073709038
            SendTimeMsg = -1073729517
            ExternalDomain = -1073709036
            InfoComment = -1073729515
            OCRDone = -1073729514
            PDAMessageID = -1073729513
            Reference = -1073709032
            ForwardReplyAddresses = -1040154599
            Attendees = -1040154598
            ICalendar = -1073709029
            Content = -1073709028
            PDAJobRecordID = -1073709027
            TaskCompanies = -1073709026
            TaskDateCompleted = -1073713121
            TaskActualWork = -1073729504
            TaskTotalWork = -1073729503
            HTMLDisplayContent = -1073709022
            Charset = -1073709021
            CharsetHtml = -1073709020
            AltFaxNumber = -536838144
            Telephone = -536838143
            Partner = -536838142
            Street = -536838141
            City = -536838140
            Country = -536838139
            DisplayName = -536838138
            ShowName = -536838137
            FirstName = -536838136
            MiddleInitial = -536838135
            LastName = -536838134
            Salutation = -536838133
            Title = -536838132
            Company = -536838131
            PostalCode = -536838130
            PhoneOffice = -536838129
            PhonePrivate = -536838128
            PhoneMobile = -536838127
            FaxNumber = -536838126
            FaxNumber2 = -536838125
            eMail = -536838124
            VoiceBox = -536838123
            SMSNumber = -536838122
            DayOfBirth = -536838121
            WebSite = -536838120
            State = -536838119
            eMail2 = -536838118
            DefaultAddress = -536858597
            AddressCategories = -536858596
            PDACategory = -536838115
            Notes = -536838114
        End Enum

    End Class

End Namespace
