-- The stand-in database's tables (see SqlServer.vb): one per Model class that a Dalc reads or writes,
-- columns named as its properties, the identity key auto-numbered.

create table [al_Alerts] (
    [AlertId] integer primary key,
    [ParentAlertId] int,
    [AlertCode] nvarchar,
    [Alert] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [al_ProcessedAlerts] (
    [ProcessedAlertId] integer primary key,
    [AlertId] int,
    [ProcessedDate] datetime,
    [AccountId] int,
    [AlertMessage] nvarchar,
    [DefaultDate] datetime,
    [ExtraInfo1] nvarchar,
    [ExtraInfo2] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [al_UserAlertMappings] (
    [UserAlertMappingId] integer primary key,
    [AlertId] int,
    [UserId] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [audit_AuditObject] (
    [AuditObjectId] integer primary key,
    [Changes] nvarchar,
    [CreatedOn] datetime
);

create table [audit_AuditObjectList] (
    [AuditObjectListId] integer primary key,
    [ObjectName] nvarchar,
    [IsActive] bit
);

create table [a_CashierLimit] (
    [CashierLimitId] integer primary key,
    [EmployeeId] int,
    [DebitLimit] decimal,
    [VoucherWithdrawal] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ChequeWithdrawal] decimal
);

create table [a_Menus] (
    [MenuId] decimal primary key,
    [ModuleId] int,
    [MenuCaption] nvarchar,
    [Description] nvarchar,
    [ParentMenuId] decimal,
    [NavigateURL] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [SequenceNo] decimal,
    [msrepl_tran_version] uniqueidentifier,
    [IsReport] bit,
    [Heading] nvarchar,
    [MelleLioReportNo] nvarchar,
    [BankReportNo] nvarchar,
    [MenuCode] int
);
create trigger [a_Menus identity] after insert on [a_Menus] when new.[MenuId] is null begin update [a_Menus] set [MenuId] = new.rowid where rowid = new.rowid; end;

create table [a_Module] (
    [ModuleId] integer primary key,
    [ModuleCode] nvarchar,
    [ModuleName] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [a_ResponsibilityRights] (
    [ResponsibilityRightsId] decimal primary key,
    [MenuId] decimal,
    [ResponsibilityId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [a_ResponsibilityRights identity] after insert on [a_ResponsibilityRights] when new.[ResponsibilityRightsId] is null begin update [a_ResponsibilityRights] set [ResponsibilityRightsId] = new.rowid where rowid = new.rowid; end;

create table [a_ResponsibilityRightsHistory] (
    [ResponsibilityRightsHistoryId] integer primary key,
    [ResponsibilityId] int,
    [MenuId] int,
    [IsRevoked] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [a_ResponsibilityUser] (
    [ResponsibilityUserId] integer primary key,
    [ResponsibilityId] int,
    [UserId] decimal,
    [FromDate] datetime,
    [ToDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [a_Role] (
    [RoleId] decimal primary key,
    [RoleName] nvarchar,
    [DesignationId] int,
    [ModuleId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [a_Role identity] after insert on [a_Role] when new.[RoleId] is null begin update [a_Role] set [RoleId] = new.rowid where rowid = new.rowid; end;

create table [a_RoleOnMenu] (
    [RoleMenuId] decimal primary key,
    [RoleId] decimal,
    [MenuId] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [msrepl_tran_version] uniqueidentifier
);
create trigger [a_RoleOnMenu identity] after insert on [a_RoleOnMenu] when new.[RoleMenuId] is null begin update [a_RoleOnMenu] set [RoleMenuId] = new.rowid where rowid = new.rowid; end;

create table [a_User] (
    [UserId] decimal primary key,
    [LoginName] nvarchar,
    [Password] varbinary,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [EmployeeId] int,
    [Status] int,
    [Level] int,
    [ValidFrom] datetime,
    [ValidTo] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [IsPassWhileTransaction] bit,
    [IsSelfAuthorisationAllowed] bit,
    [CCODLimit] decimal
);
create trigger [a_User identity] after insert on [a_User] when new.[UserId] is null begin update [a_User] set [UserId] = new.rowid where rowid = new.rowid; end;

create table [a_UserInModule] (
    [UserInModuleId] decimal primary key,
    [UserId] decimal,
    [ModuleId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [a_UserInModule identity] after insert on [a_UserInModule] when new.[UserInModuleId] is null begin update [a_UserInModule] set [UserInModuleId] = new.rowid where rowid = new.rowid; end;

create table [a_UserRights] (
    [UserRightsId] decimal primary key,
    [UserId] decimal,
    [MenuId] decimal,
    [RoleId] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [ResponsibilityRightsId] int,
    [msrepl_tran_version] uniqueidentifier
);
create trigger [a_UserRights identity] after insert on [a_UserRights] when new.[UserRightsId] is null begin update [a_UserRights] set [UserRightsId] = new.rowid where rowid = new.rowid; end;

create table [a_UserRightsHistory] (
    [UserRightsHistoryId] integer primary key,
    [UserId] int,
    [RoleId] int,
    [MenuId] int,
    [IsRevoked] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_Account] (
    [AccountId] integer primary key,
    [ClientId] int,
    [AccountNumber] int,
    [OldAccountNumber] nvarchar,
    [OrgElementId] int,
    [AccountHeadId] int,
    [CategoryCode] int,
    [LedgerNumber] nvarchar,
    [AccountStatusCode] int,
    [ChequeBookFacility] bit,
    [MinSignRequired] int,
    [AccountOpenDate] datetime,
    [AccountCloseDate] datetime,
    [StatusChangeDate] datetime,
    [MinimumBalance] decimal,
    [ModeOfOperationCode] int,
    [IntroducerId] int,
    [IntroducerName] nvarchar,
    [SuccessFlag] int,
    [OpeningBalance] decimal,
    [Balance] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [Currency] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Qualification] nvarchar,
    [AccountNumberForDisplay] nvarchar,
    [TdsRate] decimal,
    [PreClosureIntRate] decimal,
    [InterestRate1] decimal,
    [InterestRate2] decimal,
    [InterestRate3] decimal,
    [IndInterestRate] decimal,
    [LinkAccountId] int,
    [FlexiAccountId] int,
    [IsFlexi] bit,
    [FlexiNoOfUnit] int,
    [FlexiUnitValue] decimal,
    [FlexiAmount] decimal,
    [FlexiMinAmount] decimal,
    [TargetBankListId] int,
    [TargetBranchListId] int,
    [npatypeId] int,
    [agentId] int,
    [DeviceMasterId] int,
    [LastTransactiondate] datetime,
    [IsAllowRenewal] bit
);

create table [b_AccountLockDetails] (
    [AccountLockDetailsId] integer primary key,
    [AccountId] int,
    [UserId] decimal,
    [BranchId] int,
    [OperationDescription] nvarchar,
    [TimeStamp] varbinary,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_AccountNumberMapping] (
    [AccountNumberMappingId] integer primary key,
    [AccountHeadId] int,
    [AccountNumber] int,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_AccountSocietyMapping] (
    [AccountSocietyMappingId] integer primary key,
    [AccountId] int,
    [RegistrationNo] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_activityHistory] (
    [activityHistoryId] integer primary key,
    [activityName] nvarchar,
    [activityBy] int,
    [tag1] nvarchar,
    [tag2] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Address] (
    [AddressId] integer primary key,
    [AddressLine1] nvarchar,
    [AddressLine2] nvarchar,
    [AddressLine3] nvarchar,
    [AddressLine4] nvarchar,
    [PinCode] nvarchar,
    [Country] nvarchar,
    [Email] nvarchar,
    [Telephone1] nvarchar,
    [Telephone2] nvarchar,
    [Mobile] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [CityId] int,
    [StateId] int,
    [Telex] nvarchar,
    [Fax] nvarchar,
    [CountryId] int,
    [AddressProofDocTypeId] int
);

create table [b_Agent] (
    [AgentId] integer primary key,
    [AccountId] int,
    [SecurityAccountId] int,
    [DepositAccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_AgentClient] (
    [AgentClientId] integer primary key,
    [AgentId] int,
    [TitleId] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [AddressId] int,
    [InstallmentAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [InterestRate] decimal,
    [DepositDate] datetime,
    [DepositPeriod] int,
    [DepositUnit] int,
    [MaturityDate] datetime,
    [MaturityAmount] decimal,
    [LotNumber] int,
    [AccountStatusCode] int,
    [OpeningBalance] decimal,
    [Balance] decimal,
    [AccountClientNumber] int,
    [OccupationCode] int,
    [LastInterestChargedOn] datetime,
    [ClientCategoryId] int
);

create table [b_AgentClientJoint] (
    [AgentClientJointId] integer primary key,
    [AgentClientId] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [AddressId] int,
    [ValidSignature] bit,
    [ValidatingAuthority] nvarchar,
    [AmountRange] decimal,
    [Designation] nvarchar,
    [OccupationCode] int,
    [Pan] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_AgentClientNominee] (
    [AgentClientNomineeId] integer primary key,
    [AgentClientId] int,
    [SrNo] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [AddressId] int,
    [DateOfBirth] datetime,
    [Percentage] decimal,
    [Witness1] nvarchar,
    [Witness2] nvarchar,
    [RelationCode] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_AgentGuarantor] (
    [AgentGuarantorId] integer primary key,
    [AgentId] int,
    [GuarantorName] nvarchar,
    [AddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ApplicationConfig] (
    [ApplicationConfigId] integer primary key,
    [OrgElementId] int,
    [ConnectionStringName] nvarchar,
    [ConnectionString] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifyOn] datetime,
    [DefaultBackupPath] nvarchar
);

create table [b_AuditBackEndQuery] (
    [AuditBackEndQueryId] integer primary key,
    [TableName] nvarchar,
    [PrimaryKeyValue] int,
    [FieldChanged] nvarchar,
    [OldValue] nvarchar,
    [IsUpdated] bit,
    [HostId] int,
    [HostName] nvarchar,
    [SYSTEMUSER] nvarchar,
    [WorkingDate] datetime,
    [SystemDate] datetime
);

create table [b_AuthorisationLimit] (
    [AuthorisationLimitId] integer primary key,
    [UserId] int,
    [AccountTypeCode] int,
    [Limit] decimal,
    [ValidUpto] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_BankList] (
    [BankListId] integer primary key,
    [BankCode] nvarchar,
    [BankName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [FateDays] int
);

create table [b_BranchList] (
    [BranchListId] integer primary key,
    [BankListId] int,
    [BranchCode] nvarchar,
    [BranchName] nvarchar,
    [Phone] nvarchar,
    [FateDelay] int,
    [Address] nvarchar,
    [HighValue] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_BranchListWeeklyHoliday] (
    [WeeklyHolidayId] integer primary key,
    [BranchListId] int,
    [OrgElementId] int,
    [WeeklyOffDay] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_CardInfo] (
    [CardNo] nvarchar,
    [AccountId] int,
    [IssueDate] datetime,
    [ValidUpTo] datetime,
    [CardType] nvarchar,
    [IsActive] bit,
    [EnteredBy] int,
    [PassedBy] int,
    [IsPassed] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_Client] (
    [ClientId] integer primary key,
    [TitleId] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [Title] nvarchar,
    [NationalityCode] int,
    [ClientOpDate] datetime,
    [DateofBirth] datetime,
    [Pan] nvarchar,
    [MemberNumber] int,
    [SeniorCitizenFlag] bit,
    [EmpFlag] bit,
    [EmployeeId] int,
    [AddressId] int,
    [GuardianName] nvarchar,
    [GuardianAddressId] int,
    [GuardianRelationCode] int,
    [OccupationCode] int,
    [OccupationAddressId] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [LgaId] int,
    [Gender] int,
    [AddressProofDocumentId] int,
    [PermanentAddressId] int,
    [BasicSalary] decimal,
    [ClientType] int,
    [ParentClientId] int,
    [Client_No] int,
    [MemberTypeId] int,
    [ClientCategoryId] int,
    [IsTDSExcepted] bit,
    [TDSExceptionId] int
);

create table [b_Code] (
    [CodeId] int,
    [MainCode] nvarchar,
    [SubCode] nvarchar,
    [Description] nvarchar,
    [Param1] nvarchar,
    [Param2] nvarchar,
    [IsSysEntry] bit,
    [CodeLogic] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ContraActivityMapping] (
    [ContraActivityMappingId] integer primary key,
    [AccountHeadId] int,
    [ContraAccountHeadId] int,
    [ProfitLossAccountHeadId] int,
    [Description] nvarchar,
    [Param1] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ConTrfHistory] (
    [ConTrfHistoryId] integer primary key,
    [ClientId] int,
    [ParentClientId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [RelivingDate] datetime,
    [Remarks] nvarchar,
    [JoiningDate] datetime,
    [IsLock] bit,
    [CreatedOn] datetime,
    [CreatedBy] int,
    [LastModifyOn] datetime,
    [LastModifiedBy] int
);

create table [b_Court] (
    [CourtId] integer primary key,
    [CourtName] nvarchar,
    [AddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_CustomizedReportCommandParameters] (
    [CustomizedReportCommandParameterId] integer primary key,
    [CustomizedReportId] int,
    [Name] nvarchar,
    [Size] int,
    [Caption] nvarchar,
    [Type] nvarchar,
    [CustRptSessionObjId] int,
    [IsOptional] bit
);

create table [b_CustomizedReportObjects] (
    [CustomizedReportObjectId] integer primary key,
    [CustomizedReportId] int,
    [ObjectName] nvarchar,
    [Text] nvarchar,
    [DbFieldName] nvarchar,
    [MappedDbFieldName] nvarchar,
    [Left] int,
    [Width] int,
    [Section] nvarchar,
    [EnableSuppress] bit
);

create table [b_CustomizedReports] (
    [CustomizedReportId] integer primary key,
    [ReportTitle] nvarchar,
    [ReportNo] nvarchar,
    [CommandType] int,
    [CommandText] nvarchar,
    [ReportPath] nvarchar
);

create table [b_CustomizedReportSectionFormats] (
    [CustomizedReportSectionFormatId] integer primary key,
    [CustomizedReportId] int,
    [SectionName] nvarchar,
    [Height] int,
    [EnableSuppress] bit
);

create table [b_CustomizedReportSortFields] (
    [b_CustomizedReportSortFieldId] integer primary key,
    [CustomizedReportId] int,
    [DbFieldName] nvarchar,
    [SortDirection] int
);

create table [b_CustomizedReportSubreports] (
    [CustomizedReportSubreportId] integer primary key,
    [CustomizedReportId] int,
    [SubReportFileName] nvarchar,
    [DataTableIndex] int
);

create table [b_CustRptSessionObjects] (
    [CustRptSessionObjId] integer primary key,
    [Description] nvarchar,
    [IsRender] bit
);

create table [b_DailyAgentClientAccount] (
    [DailyAgentClientAccountId] integer primary key,
    [DailyAgentGuarantorId] int,
    [AccountNumber] int,
    [Name] nvarchar,
    [AccountStatusCode] int,
    [Category] int,
    [OpenDate] datetime,
    [CloseDate] datetime,
    [OpeningBalance] decimal,
    [Balance] decimal,
    [Address] nvarchar,
    [City] nvarchar,
    [Pin] int,
    [Telephone] nvarchar,
    [PANNumber] nvarchar,
    [LoanAccountNumber] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DailyAgentDepositAccountDetail] (
    [DailyAgentDepositAccountDetailId] integer primary key,
    [DailyAgentClientAccountid] int,
    [DepositDate] datetime,
    [DepositUnit] int,
    [InstallmentAmount] decimal,
    [DepositPeriod] int,
    [MaturityDate] datetime,
    [MaturityAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DailyAgentGuarantor] (
    [DailyAgentGuarantorId] integer primary key,
    [ClientId] int,
    [AccountHeadId] int,
    [GuarantorName] nvarchar,
    [GuarantorAddress] nvarchar,
    [SecurityDeposit] decimal,
    [AccountStatusCode] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Dailybalancing] (
    [DailyBalancingId] integer primary key,
    [accountId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [Balance] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [ModifiedBy] int,
    [ModifiedOn] datetime
);

create table [b_DailyDepositInterestChart] (
    [DailyDepositInterestChartId] integer primary key,
    [AccountHeadId] int,
    [EffectiveFrom] datetime,
    [EffectiveTo] datetime,
    [EntryDate] datetime,
    [InterestRate] decimal,
    [MinimumInterestAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DayEndLog] (
    [DayEndLogId] integer primary key,
    [WorkingDateId] int,
    [ActivityName] nvarchar,
    [Value] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [sessionnumber] int
);

create table [b_DDPOPrintItems] (
    [DDPOPrintItemId] integer primary key,
    [ItemName] nvarchar,
    [Type] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DDPOPrintSettings] (
    [DDPOPrintSettingsId] integer primary key,
    [DDPOFormatsId] int,
    [DDPOPrintItemId] int,
    [RowNo] int,
    [Width] int,
    [ColumnNo] int,
    [IsVisible] bit,
    [Caption] nvarchar,
    [CaptionWidth] int,
    [CaptionRowNo] int,
    [CaptionColumnNo] int,
    [CaptionIsVisible] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_document] (
    [DocumentId] integer primary key,
    [DocumentTypeId] int,
    [AccountId] int,
    [DocumentDate] datetime,
    [ReferenceNo] nvarchar,
    [IssuedBy] nvarchar,
    [Value] decimal,
    [ExpiryDate] datetime,
    [LienAmount] decimal,
    [Path] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ValidFileName] nvarchar,
    [PmiEdlDetailId] int,
    [Remarks] nvarchar,
    [ReleaseDate] datetime
);

create table [b_DocumentInSR] (
    [DocumentInSRId] integer primary key,
    [DocumentId] int,
    [Status] bit,
    [DocumentReleaseId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DocumentLog] (
    [DocumentLogId] integer primary key,
    [MovementDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DocumentLogDetail] (
    [DocumentLogDetailId] integer primary key,
    [DocumentLogId] int,
    [DocumentInSRId] int,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_DocumentRelease] (
    [DocumentReleaseId] integer primary key,
    [AccountId] int,
    [ReleaseDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_documentType] (
    [documentTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsAddressProof] bit,
    [TypeId] int
);

create table [b_DormantHistory] (
    [DormantHistoryId] integer primary key,
    [AccountId] int,
    [DormantDate] datetime,
    [LastTransactionDate] datetime,
    [DormantStatus] int,
    [Amount] decimal,
    [OpenCloseDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_EcsCompany] (
    [EcsCompanyId] integer primary key,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [AccountHeadId] int,
    [AccountId] int
);

create table [b_EcsType] (
    [EcsTypeId] integer primary key,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ExtCounter] (
    [ExtCounterId] integer primary key,
    [ExtCounterName] nvarchar,
    [ExtCounterAddress] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [OrgElementId] int
);

create table [b_FinancialYear] (
    [FinancialYearId] integer primary key,
    [StartDate] datetime,
    [EndDate] datetime,
    [FinancialYearName] nvarchar,
    [CashBookStartDate] datetime,
    [YearCompletionFlag] bit,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [YearClosingActivityDate] datetime,
    [YearClosingActivityDone] bit
);

create table [b_GLConfiguration] (
    [GLConfigurationId] integer primary key,
    [CashHeadId] int,
    [ProfitHeadId] int,
    [AdjustedCashHeadId] int,
    [OpeningCashHeadId] int,
    [LossHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_GLContraHeadMapping] (
    [GLContraHeadMappingId] integer primary key,
    [AccountHeadId] int,
    [TransactionDescriptionId] int,
    [MappedAccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_GLInterestMapping] (
    [GLInterestMappingId] integer primary key,
    [AccountHeadId] int,
    [TransactionDescriptionId] int,
    [MappedAccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedby] int,
    [LastModifiedOn] datetime,
    [SuspenseAccountHeadId] int
);

create table [b_GLOpeningBalance] (
    [GLOpeningBalanceId] integer primary key,
    [OpeningBalanceDate] datetime,
    [FinancialYearId] int,
    [AccountHeadId] int,
    [OpeningBalance] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Holiday] (
    [HolidayId] integer primary key,
    [HolidayDate] datetime,
    [Name] nvarchar,
    [Type] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [OrgElementId] int
);

create table [b_HostAccount] (
    [HostAccountId] integer primary key,
    [HostedByAccountId] int,
    [HostedAccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Industry] (
    [IndustryId] integer primary key,
    [IndustryCode] nvarchar,
    [Name] nvarchar,
    [IndustrySize] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_Interest] (
    [InterestId] integer primary key,
    [AccountId] int,
    [InterestReceivedPaid] decimal,
    [InterestReceivablePayable] decimal,
    [ToDate] datetime,
    [OpeningBalance] decimal,
    [OpeningInterest] decimal,
    [CurrentInterest] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [LastInterestChargedOn] datetime
);

create table [b_Investment] (
    [InvestmentId] integer primary key,
    [Accountid] int,
    [InvestmentTypeId] int,
    [ReceiptNo] nvarchar,
    [NoOfShares] int,
    [IsSLR] bit,
    [InvestTypeId] int,
    [InvestSecurityCatId] int,
    [IsQuoted] bit,
    [IsMatualFundOriented] bit,
    [IsSale] bit,
    [IsCapitalTier1] bit,
    [NoOfUnit] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [eq_Status] int,
    [CustomerNo] nvarchar,
    [CustomerName] nvarchar,
    [UnitValue] decimal,
    [ValueDate] datetime,
    [DealDate] datetime,
    [DealRate] decimal,
    [FaceValue] decimal,
    [PrincipalAmount] decimal,
    [IntrestRate] decimal,
    [SecurityValue] decimal,
    [RedemptionDate] datetime,
    [CouponFreq] int,
    [LastIpDate] datetime,
    [AccuredInterest] decimal,
    [NoOfDays] decimal,
    [SattelmentAmount] decimal,
    [DescriptionType] nvarchar,
    [TotDepcriciationAmt] decimal,
    [Pan] nvarchar,
    [TanNo] nvarchar,
    [CustSGLNo] nvarchar,
    [DematNo] nvarchar,
    [BrokerAmt] decimal,
    [Particulars] nvarchar,
    [BrokerName] nvarchar,
    [db_PermissionNo] int,
    [db_DepositDate] datetime,
    [db_DepositAmt] decimal,
    [db_CalculationType] int,
    [db_IntByMethod] int,
    [db_IntReceivableMode] int,
    [db_MaturityDate] datetime,
    [db_MaturityAmount] decimal,
    [db_IntReceivable] decimal,
    [db_IntReceivedOn] datetime,
    [db_DepositFundGL] nvarchar,
    [db_DepositFundAccountNo] int,
    [PeriodType] int,
    [Period] int,
    [eq_BankCode] int,
    [eq_BankName] nvarchar,
    [eq_SecurityAmt] decimal,
    [eq_ShareAmt] decimal,
    [eq_InvestmentDate] datetime,
    [eq_InvestmentAmt] decimal,
    [eq_IntRate] decimal,
    [eq_IntCalType] int,
    [eq_Frequency] int,
    [eq_Divident] decimal,
    [eq_MaturityAmt] decimal,
    [YrDepcriciationAmt] decimal,
    [db_PermissionDate] datetime,
    [IsRenewal] bit
);

create table [b_Joint] (
    [JointId] integer primary key,
    [AccountId] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [AddressId] int,
    [ValidSignature] bit,
    [ValidatingAuthority] nvarchar,
    [AmountRange] decimal,
    [Designation] nvarchar,
    [OccupationCode] int,
    [Pan] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_LoanInterestRule] (
    [LoanInterestRuleId] integer primary key,
    [AccountHeadId] int,
    [IsConsiderUnApplied] bit,
    [IsConsiderReceivable] bit,
    [ReceivablePrinciple] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_LoginPolicy] (
    [LoginPolicyId] integer primary key,
    [ApplicableDate] datetime,
    [MaximumLoginAttempt] int,
    [PassExpiryDays] int,
    [PassExpiryAlertDays] int,
    [PassMinLength] int,
    [PassMaxLength] int,
    [UserNameMinLength] int,
    [UserNameMaxLength] int,
    [IsPasswordSmallChar] bit,
    [IsPasswordCapitalChar] bit,
    [IsPasswordNumericChar] bit,
    [IsPasswordSpecialChar] bit
);

create table [b_MachineTransactionMapping] (
    [MachineTransactionMappingId] decimal primary key,
    [OrgelementId] decimal,
    [MacAddress] nvarchar,
    [IsCashierTerminal] bit,
    [IsTellerTerminal] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [b_MachineTransactionMapping identity] after insert on [b_MachineTransactionMapping] when new.[MachineTransactionMappingId] is null begin update [b_MachineTransactionMapping] set [MachineTransactionMappingId] = new.rowid where rowid = new.rowid; end;

create table [b_MemberType] (
    [MemberId] integer primary key,
    [MemberName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_ModificationLog] (
    [ModificationLogId] integer primary key,
    [AccountId] int,
    [TableName] nvarchar,
    [ColumnName] nvarchar,
    [OldValue] nvarchar,
    [NewValue] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [AcceptRejectFlag] bit,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_modificationlogho] (
    [ModificationLogId] integer primary key,
    [TableName] nvarchar,
    [ColumnName] nvarchar,
    [OldValue] nvarchar,
    [NewValue] nvarchar,
    [EnteredBy] int,
    [AcceptRejectFlag] bit,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [accountid] int,
    [passedby] int
);

create table [b_NHFCollectionDataFile] (
    [NHFCollectionDataFileId] integer primary key,
    [ClientId] int,
    [OrgElementId] int,
    [SheetDate] datetime,
    [SheetAmount] decimal,
    [FileName] nvarchar,
    [OriginalFileName] nvarchar,
    [IsProcessed] bit,
    [CreatedBy] nvarchar,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Nominee] (
    [NomineeId] integer primary key,
    [AccountId] int,
    [SrNo] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [AddressId] int,
    [DateOfBirth] datetime,
    [Percentage] decimal,
    [Witness1] nvarchar,
    [Witness2] nvarchar,
    [RelationCode] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_NPAClassMaster] (
    [NPAClassMasterId] integer primary key,
    [NPAClassDescription] nvarchar,
    [isActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [NPAClassCode] nvarchar,
    [NPAClassCaption] nvarchar,
    [IsSysEntry] bit
);

create table [b_NPAMaster] (
    [NPAMasterId] integer primary key,
    [NPAClassMasterId] int,
    [PeriodFrom] int,
    [PeriodTo] int,
    [SecuredProvision] decimal,
    [UnSecuredProvision] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [NonPeriodFrom] int,
    [NonPeriodTo] int
);

create table [b_NPAParameters] (
    [NPAParameterId] integer primary key,
    [ParameterName] nvarchar,
    [ParameterCaption] nvarchar,
    [IsActive] bit,
    [IsCCEMINONEMIFlag] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Passbook] (
    [PassbookId] integer primary key,
    [AccountId] int,
    [LedgerId] int,
    [LastLineNo] int,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_PassBookFormats] (
    [PassBookFormatId] integer primary key,
    [FormatName] nvarchar,
    [AccountTypeCode] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_PassBookPageSetup] (
    [PassBookPageSetupId] integer primary key,
    [PassBookFormatId] int,
    [TotalPages] int,
    [LinesPerPage] int,
    [IncrementLevel] int,
    [LineStartNumber] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [LastLineNumber] int,
    [space] int
);

create table [b_PassBookPrintItems] (
    [PassBookPrintItemId] integer primary key,
    [ItemName] nvarchar,
    [IsForFirstPage] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_PassBookPrintSettings] (
    [PassBookPrintSettingId] integer primary key,
    [PassBookFormatId] int,
    [PassBookPrintItemId] int,
    [RowNo] int,
    [Width] int,
    [ColumnNo] int,
    [IsVisible] bit,
    [Caption] nvarchar,
    [CaptionWidth] int,
    [CaptionRowNo] int,
    [CaptionColumnNo] int,
    [CaptionIsVisible] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_PmiEdlDetail] (
    [PmiEdlDetailId] integer primary key,
    [ClientId] int,
    [ClientType] int,
    [Code] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ProfitLossSummation] (
    [ProfitLossSummationId] integer primary key,
    [SummationDate] datetime,
    [AccountHeadId] int,
    [Amount] decimal,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [fromDate] datetime,
    [toDate] datetime
);

create table [b_RecoveryAgent] (
    [RecoveryAgentId] integer primary key,
    [Code] nvarchar,
    [ContactName] nvarchar,
    [AddressId] int,
    [Status] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifyOn] datetime
);

create table [b_ReportAcHeadMap] (
    [ReportAcHeadMapId] integer primary key,
    [ReportSructureId] int,
    [ReportId] int,
    [AcHeadCode] nvarchar,
    [Total] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ReportName] (
    [ReportId] integer primary key,
    [ReportName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_ReportStructure] (
    [ReportStructureId] integer primary key,
    [ReportId] int,
    [ParentNum] int,
    [GroupTitle] nvarchar,
    [GroupTotal] bit,
    [GL] nvarchar,
    [PrintOrder] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_SavingInterestChart] (
    [SavingInterestChartId] integer primary key,
    [AccountHeadId] int,
    [EffectiveFrom] datetime,
    [EffectiveTo] datetime,
    [EntryDate] datetime,
    [InterestRate] decimal,
    [ExtraRateStaff] decimal,
    [ExtraRateSrCz] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [MinimumInterestAmount] decimal
);

create table [b_SavingInterestChartDetail] (
    [SavingInterestChartDetailId] integer primary key,
    [SavingInterestChartId] int,
    [AccountCategory] int,
    [ExtraInterestRate] decimal,
    [MinimumInterestAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_Signature] (
    [SignatureId] integer primary key,
    [AccountId] int,
    [Signature] varbinary,
    [isActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PassedBy] int
);

create table [b_SocietiesMaster] (
    [SocietyId] integer primary key,
    [SocietyName] nvarchar,
    [RegistrationNo] nvarchar,
    [RegistrationDate] datetime,
    [SocietyType] int,
    [Societysize] int,
    [NoofMembers] int,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [ContactNo] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_SocietyAuthorization] (
    [SocietyChildId] integer primary key,
    [SocietyId] int,
    [ChairmanName] nvarchar,
    [ChairmanAuthFrom] datetime,
    [ChairmanAuthTo] datetime,
    [SecretaryName] nvarchar,
    [SecretaryAuthFrom] datetime,
    [SecretaryAuthTo] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [b_SpecialInstruction] (
    [SpecialInstructionId] integer primary key,
    [AccountId] int,
    [InstructionNumber] int,
    [InstructionDate] datetime,
    [InstructionDescription] nvarchar,
    [Status] bit,
    [EnteredBy] int,
    [PassedBy] int,
    [PassFlag] bit,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ValidUpto] datetime,
    [InstructionGivenBy] nvarchar
);

create table [b_TDSException] (
    [TDSExceptionId] integer primary key,
    [NAME] nvarchar,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TemplateImage] (
    [TempletImageId] integer primary key,
    [TemplateName] nvarchar,
    [TemplateType] nvarchar,
    [TemplateImage] varbinary,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletColumns] (
    [TempletColumnsId] integer primary key,
    [ReportId] int,
    [TempletName] nvarchar,
    [NoOfColumns] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletFormulae] (
    [FormulaId] integer primary key,
    [TempletColumnsId] int,
    [ReportStructureId] int,
    [RowNo] int,
    [ColNo] int,
    [Formula] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletReportAccountHeadMapping] (
    [TempletReportAccountHeadMappingId] integer primary key,
    [TempletReportRowId] int,
    [TempletColumnsId] int,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletReportColumns] (
    [TempletColumnsId] integer primary key,
    [TempletReportId] int,
    [ColumnName] nvarchar,
    [PrintOrder] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletReportFormulae] (
    [TempletReportFormulaId] integer primary key,
    [TempletReportColumnsId] int,
    [TempletReportRowId] int,
    [Formula] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletReportHeader] (
    [TempletReportHeaderId] integer primary key,
    [HeaderName] nvarchar,
    [TempletReportId] int,
    [PrintOrder] int,
    [Allign] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_TempletReportRows] (
    [TempletReportRowId] integer primary key,
    [TempletReportId] int,
    [ParentTempletReportRowId] int,
    [GroupTitle] nvarchar,
    [IsGroup] bit,
    [PrintOrder] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_UnAppliedDescription] (
    [UnAppliedDescriptionId] integer primary key,
    [UnAppliedDescription] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [b_UserLogTime] (
    [UserLogTimeId] integer primary key,
    [UserId] decimal,
    [SessionId] nvarchar,
    [LoginTime] datetime,
    [LogoutTime] datetime,
    [IsOffline] bit,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [LoginInfo] nvarchar
);

create table [b_WorkingDate] (
    [WorkingDateId] integer primary key,
    [WorkingDate] datetime,
    [DayEndFlag] bit,
    [Session1] bit,
    [Session1ClosedBy] int,
    [Session2] bit,
    [Session2ClosedBy] int,
    [Session3] bit,
    [Session3ClosedBy] int,
    [ForceDayEnd] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Session3ClosedAt] datetime,
    [session1closedat] datetime,
    [session2closedat] datetime,
    [OrgElementId] int
);

create table [cl_CcpcMapping] (
    [CcpcMappingId] integer primary key,
    [CcpcOrgElementId] int,
    [OrgElementId] int,
    [AccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [cl_ClearingTransaction] (
    [ClearingTransactionId] integer primary key,
    [ClearingLotId] int,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [BankListId] int,
    [BranchListId] int,
    [Remarks] nvarchar,
    [InstrumentTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Amount] decimal,
    [IsProcessed] bit,
    [IsCleared] bit,
    [IsReturned] bit,
    [ReturnReasonCode] int,
    [EnteredBy] int,
    [ClearedOrReturnedOrRevertedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [AccountNumberForDisplay] nvarchar
);

create table [c_CCAddLimit] (
    [CcAddLimitId] integer primary key,
    [AccountId] int,
    [AddExtentionLimitFlag] nvarchar,
    [FromDate] datetime,
    [AddLimitSanctionAmount] decimal,
    [SanctionedDate] datetime,
    [Period] int,
    [PeriodUnitId] int,
    [AddLimitExpiryDate] datetime,
    [ExtraInterestRate] decimal,
    [PassedBy] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_CCRenewalHistory] (
    [CCRenewalHisoryId] integer primary key,
    [AccountId] int,
    [SanctionedAmount] decimal,
    [SanctionedDate] datetime,
    [Period] int,
    [ExpiryDate] datetime,
    [InterestRate] decimal,
    [PenalInterestRate] decimal,
    [RenewalDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_Community] (
    [CommunityId] integer primary key,
    [CommunityName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_DisbursementSchedule] (
    [DisbursementScheduleId] integer primary key,
    [AccountId] int,
    [DisbursementType] bit,
    [FromDate] datetime,
    [ToDate] datetime,
    [Amount] decimal,
    [TODSanctionedBy] int,
    [IsDisbursed] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Remarks] nvarchar
);

create table [c_FdLienInfo] (
    [FdLienInfoId] integer primary key,
    [LoanAccountId] int,
    [DepositAccountId] int,
    [FromDate] datetime,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [TransactionDate] datetime,
    [LienAmount] decimal,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsConsideredForInterestRate] bit,
    [AgentClientId] int,
    [LeinType] int,
    [LienForId] int
);

create table [c_GoldDetails] (
    [GoldDetailsId] integer primary key,
    [AccountId] int,
    [OrnamentDetails] nvarchar,
    [GrossWeight] decimal,
    [NetWeight] decimal,
    [Carratte] decimal,
    [ValueByBank] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [BagNo] nvarchar,
    [BallionType] int,
    [ValuarInfo] nvarchar,
    [Remarks] nvarchar
);

create table [c_Guarantor] (
    [GuarantorId] integer primary key,
    [AccountId] int,
    [GuarantorAccountId] int,
    [Name] nvarchar,
    [GuaranteeAmount] decimal,
    [SecurityRemarks] nvarchar,
    [AddressId] int,
    [OccupationCode] int,
    [OccupationAddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_Insurance] (
    [InsuranceId] integer primary key,
    [AccountId] int,
    [InsuranceCompanyName] nvarchar,
    [AddressId] int,
    [PolicyNumber] nvarchar,
    [PolicyStartDate] datetime,
    [PolicyEndDate] datetime,
    [InsuranceAmount] decimal,
    [PremiumAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Address] nvarchar,
    [Remarks] nvarchar,
    [SurrenderValue] decimal,
    [SurrenderDate] datetime
);

create table [c_Loan] (
    [LoanId] integer primary key,
    [AccountId] int,
    [SavingAccountId] int,
    [LoanSchemeId] int,
    [LoanCaseId] int,
    [LoanCaseNumber] nvarchar,
    [ApplicationDate] datetime,
    [AppraisalSanctionDate] datetime,
    [PreTakeOffDate] datetime,
    [LegalDepartmentSanctionDate] datetime,
    [DisbursementAdviceDate] datetime,
    [DisbursementDate] datetime,
    [ApprovalDate] datetime,
    [LoanTypeId] int,
    [LoanPeriod] int,
    [FirstPrincipleDueDate] datetime,
    [FirstInterestDueDate] datetime,
    [ExpiryDate] datetime,
    [LoanAmount] decimal,
    [DisbursementAmount] decimal,
    [InterestCalculationMethod] int,
    [InstallmentAppliedFrequency] int,
    [InstallmentAmount] decimal,
    [NPAFlag] bit,
    [NPADefaultDate] datetime,
    [NPAHealthCode] int,
    [NPAMarkDate] datetime,
    [PrincipleMoratoriumPeriod] int,
    [InterestMoratoriumPeriod] int,
    [MoratoriumPeriodUnit] nvarchar,
    [MoratoriumPrincipleAmount] decimal,
    [MoratoriumInterestAmount] decimal,
    [MoratoriumExpiryDate] datetime,
    [OverdueAmount] decimal,
    [PrincipleInstallmentAmount] decimal,
    [InterestInstallmentAmount] decimal,
    [LoanMarginAmount] decimal,
    [LoanMarginPercent] decimal,
    [DoReschedule] bit,
    [IsManualEMIChart] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PriorityId] int,
    [CommunityId] int,
    [WeakerSectionId] int,
    [IsSubsidy] bit,
    [BankDirectorId] int,
    [RelationId] int,
    [IsOnPLR] bit,
    [PLR] int,
    [LoanPurposeId] int,
    [InterestRateRuleId] int,
    [ExtraInterestRate] decimal,
    [BoardResolutionNo] int,
    [BoardResolutionDate] datetime,
    [ISINTERESTUNAPPLIED] bit,
    [IsPriority] bit,
    [IsSecured] bit,
    [SecurityTypeId] int,
    [IndustryId] int,
    [CurrentAcId] int,
    [IsExcludeFromNPA] bit,
    [PrinRepayFreq] int,
    [IntRepayFreq] int,
    [comfreq] int,
    [AppliedAmount] decimal,
    [LoanAgainstType] int
);

create table [c_LoanEmployerDetail] (
    [LoanEmployerDetailId] integer primary key,
    [AccountId] int,
    [EmployerName] nvarchar,
    [EmployerContactPerson] nvarchar,
    [AddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_LoanInterestHistory] (
    [LoanInteresHistoryId] integer primary key,
    [AccountId] int,
    [FromDate] datetime,
    [InterestRate] decimal,
    [PenalRate] decimal,
    [ToDate] datetime,
    [ModificationDate] datetime,
    [ModifiedBy] int,
    [PassedBy] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PenalInterestRateAfterExpiry] decimal,
    [UnutilizedInteresttRate] decimal,
    [PenalIRAllLimit] decimal
);

create table [c_LoanNscDetail] (
    [LoanNscDetailId] integer primary key,
    [AccountId] int,
    [NSCAmount] decimal,
    [CertificateNo] nvarchar,
    [DepositDate] datetime,
    [MaturityDate] datetime,
    [MaturityAmount] decimal,
    [LienAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_LoanProduct] (
    [LoanProductId] integer primary key,
    [AccountId] int,
    [ActualProduct] decimal,
    [ExcessProduct] decimal,
    [InterestAmount] decimal,
    [PenalInterestAmount] decimal,
    [FromDate] datetime,
    [ToDate] datetime,
    [PostedFlag] bit,
    [PassFlag] bit,
    [Receivable] int,
    [CurrentInterest] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [InterestRate] decimal,
    [PenalInterestRate] decimal,
    [doPostInterest] bit,
    [AfterExpiryProduct] decimal,
    [AfterExpiryInterestAmount] decimal,
    [CalculationFromDate] datetime,
    [CalculationToDate] datetime
);

create table [c_LoanSchemeSlab] (
    [LoanSchemeSlabId] integer primary key,
    [LoanSchemeId] int,
    [InterestRate] decimal,
    [PenalInterestRate] decimal,
    [EffectiveFrom] datetime,
    [EffectiveTo] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [FromAmount] decimal,
    [ToAmount] decimal,
    [FromPeriod] int,
    [ToPeriod] int,
    [PeriodUnit] int,
    [PenalInterestRateAfterExpiry] decimal,
    [UnutilizedInterestRate] decimal
);

create table [c_LoanSuit] (
    [LoanSuitId] integer primary key,
    [LoanId] int,
    [StopInterest] bit,
    [ArbitrationSuitDate] datetime,
    [InterestStopDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_NPAAccountSetting] (
    [NPAAccountSettingId] integer primary key,
    [AccountId] int,
    [PrincipalOverdue] decimal,
    [InterestOverdue] decimal,
    [NPADefaultDate] datetime,
    [OverdueDefaultdate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [NPAClassMasterId] int,
    [NoOfInstallmentsOverdue] int,
    [MiscelenousOverdue] decimal,
    [Balance] decimal,
    [SecurityAmount] decimal,
    [SecuredAmount] decimal,
    [SecuredPercentage] decimal,
    [SecuredProvision] decimal,
    [UnSecuredAmount] decimal,
    [UnSecuredPercentage] decimal,
    [UnSecuredProvision] decimal,
    [IsModified] bit,
    [AccountHeadId] int,
    [NPACalculationDate] datetime,
    [IsPAAccount] bit,
    [ProvActMaintained] decimal,
    [ActionTakenForRecovery] nvarchar,
    [NPADefaultOnDate] datetime
);

create table [c_NPAMethodMapping] (
    [NPAMethodMappingId] integer primary key,
    [AccountHeadId] int,
    [NPAMethodMasterId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_NPAMethodMaster] (
    [NPAMethodMasterId] integer primary key,
    [Method] nvarchar,
    [Description] nvarchar,
    [ProcedureName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_OtherReceivable] (
    [OtherReceivableId] integer primary key,
    [Description] nvarchar,
    [MappedAccountHeadIdCr] int,
    [MappedAccountHeadIdDr] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ReceivableCategory] int
);

create table [c_OtherSecurity] (
    [OtherSecurityDetailsId] integer primary key,
    [AccountId] int,
    [Description] nvarchar,
    [Amount] decimal,
    [ValidUpto] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [DeclarationDate] datetime,
    [SecurityTypeId] int,
    [Remarks] nvarchar,
    [InFavourOf] nvarchar,
    [AuthorityName] nvarchar
);

create table [c_Priority] (
    [PriorityId] integer primary key,
    [ParentPriorityId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PriorityName] nvarchar,
    [PrintOrder] int,
    [ShowInReport] bit
);

create table [c_RepaymentSchedule] (
    [RepaymentScheduleId] integer primary key,
    [AccountId] int,
    [ExpectedDate] datetime,
    [TotalInstallments] int,
    [CurrentInstallmentNumber] int,
    [EMI] decimal,
    [ExpectedBalance] decimal,
    [InterestRate] decimal,
    [ExpectedInterestAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PrincipalAmount] decimal,
    [IsExecuted] bit
);

create table [c_SecurityBookDebt] (
    [SecurityBookDebtId] integer primary key,
    [AccountId] int,
    [AsOnDate] datetime,
    [Debtor] decimal,
    [Creditor] decimal,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Value] decimal,
    [Remarks] nvarchar
);

create table [c_SecurityByAccount] (
    [SecurityByAccountId] integer primary key,
    [RefId] int,
    [SecurityTypeId] int,
    [AccountId] int,
    [IsPrimary] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_SecurityProperty] (
    [SecurityPropertyId] integer primary key,
    [AccountId] int,
    [OwnerName] nvarchar,
    [Address] nvarchar,
    [Area] nvarchar,
    [Description] nvarchar,
    [Value] decimal,
    [Remark] nvarchar,
    [IsDeleted] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_SecurityShare] (
    [SecurityShareId] integer primary key,
    [AccountId] int,
    [InFavourOf] nvarchar,
    [Description] nvarchar,
    [NoOfShares] int,
    [MarketValue] decimal,
    [Rate] decimal,
    [AsOnDate] datetime,
    [Amount] decimal,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_SecuritySuritySalary] (
    [SecuritySuritySalaryId] integer primary key,
    [AccountId] int,
    [Employeer] nvarchar,
    [TotalEmolument] decimal,
    [Deduction] decimal,
    [TakeHomeSalary] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Remarks] nvarchar
);

create table [c_SecuritySurityTwo] (
    [SecuritySurityTwoId] integer primary key,
    [AccountId] int,
    [Name] nvarchar,
    [Address] nvarchar,
    [NetMean] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Remarks] nvarchar
);

create table [c_SecurityType] (
    [SecurityTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_StockDetails] (
    [StockDetailsId] integer primary key,
    [AccountId] int,
    [StockStatementDate] datetime,
    [StockValue] decimal,
    [StockMarginPercentage] decimal,
    [StockDrawingPower] decimal,
    [BookValue] decimal,
    [BookMarginPercentage] decimal,
    [BookDrawingPower] decimal,
    [OtherValue] decimal,
    [OtherMarginPercentage] decimal,
    [OtherDrawingPower] decimal,
    [StockExpiryDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_SubAccount] (
    [SubAccountId] integer primary key,
    [LoanAccountId] int,
    [SubAccountNumber] int,
    [Name] nvarchar,
    [AddressId] int,
    [InstallmentAppliedFrequency] int,
    [SanctionAmount] decimal,
    [SanctionDate] datetime,
    [Period] int,
    [ExpiryDate] datetime,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_SubAccountRepaymentSchedule] (
    [SubAccountRepaymentScheduleId] integer primary key,
    [SubAccountId] int,
    [ExpectedDate] datetime,
    [TotalInstallments] int,
    [CurrentInstallmentNumber] int,
    [EMI] decimal,
    [ExpectedBalance] decimal,
    [InterestRate] decimal,
    [ExpectedInterestAmount] decimal,
    [PrincipalAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [c_Subsidy] (
    [SubsidyId] integer primary key,
    [AccountId] int,
    [SubsidyDate] datetime,
    [SubsidyAmount] decimal,
    [SubsidyAccountId] int,
    [IsGranted] bit,
    [GrantedDate] datetime,
    [CreatedOn] datetime,
    [CreatedBy] int,
    [LastModifiedOn] datetime,
    [LastModifiedBy] int
);

create table [c_vehicleDetails] (
    [VehicleDetailId] integer primary key,
    [AccountId] int,
    [VehicleRegNo] nvarchar,
    [IsRCBookReceived] bit,
    [EngineNo] nvarchar,
    [ChasisNo] nvarchar,
    [RCBookReturnedDate] datetime,
    [RCBookReturnedRef] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Value] decimal,
    [TypeOfVahicle] nvarchar,
    [Manufacturer] nvarchar,
    [Remark] nvarchar
);

create table [c_WeakerSection] (
    [WeakerSectionId] integer primary key,
    [WeakerSectionName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [de_AgentClientOpAmt] (
    [AgentClientOpAmtId] integer primary key,
    [AgentClientId] int,
    [TransactionDate] datetime,
    [TransactionAmount] decimal,
    [TransactionType] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [ledgerAgentClientId] int
);

create table [d_DepositClassificationHeadSetting] (
    [DepositClassificationHeadSettingId] integer primary key,
    [AccountHeadId] int,
    [AliasHeadName] nvarchar,
    [PrintOrder] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [d_DepositInsHeadSetting] (
    [DepositInsHeadSettingId] integer primary key,
    [AccountHeadId] int,
    [PrintOrder] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [d_DepositScheme] (
    [DepositSchemeId] integer primary key,
    [AccountTypeCode] int,
    [SchemeName] nvarchar,
    [MinimumAmount] decimal,
    [MaximumAmount] decimal,
    [PeriodUnit] int,
    [MinimumDuration] int,
    [MaximumDuration] int,
    [InterestCalculationMethod] int,
    [TransferToAccount] bit,
    [DirectWithdrawal] bit,
    [PrematuredAllowed] bit,
    [Payable] bit,
    [PreviousCalculationRequired] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [EffectiveFrom] datetime,
    [EffectiveTo] datetime,
    [CompoundingFrequency] int,
    [ProvisionAfterExpiry] bit,
    [Factor] decimal
);

create table [d_DepositSchemeAccountHeadMapping] (
    [DepositSchemeAcountHeadMappingId] integer primary key,
    [AccountHeadId] int,
    [DepositSchemeId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [d_DepositSchemeSlab] (
    [DepositSchemeSlabDetailId] integer primary key,
    [DepositSchemeId] int,
    [FromAmount] decimal,
    [ToAmount] decimal,
    [FromPeriod] int,
    [ToPeriod] int,
    [PeriodUnit] int,
    [PrematureInterestRate] decimal,
    [ApplicableFromDate] datetime,
    [ApplicableToDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [InterestRate] decimal,
    [StaffInterestRate] decimal,
    [SeniorCitizenInterestRate] decimal,
    [ExtraRateForSociety] decimal
);

create table [d_Fd] (
    [FdId] integer primary key,
    [AccountId] int,
    [DepositSchemeId] int,
    [DepositUnit] int,
    [DepositPeriod] int,
    [DepositDate] datetime,
    [MaturityDate] datetime,
    [DepositAmount] decimal,
    [MaturityAmount] decimal,
    [InterestRate] decimal,
    [LienNotation] bit,
    [CertificateNumber] int,
    [TDSAmount] decimal,
    [MaturityIntimation] bit,
    [TransferAccountId] int,
    [TransferFreequencyCode] int,
    [ExtraInterestRate] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedby] int,
    [LastModifiedOn] datetime,
    [BankAccountNumber] nvarchar,
    [CalculationMethod] int,
    [GraceDate] datetime,
    [PaymentFrequency] int,
    [TempReceiptNumber] nvarchar
);

create table [d_Rd] (
    [RdId] integer primary key,
    [AccountId] int,
    [InstallmentAmount] decimal,
    [DepositUnit] int,
    [DepositPeriod] int,
    [InterestRate] decimal,
    [InstallmentFreeqency] int,
    [LastInstallmentPaidDate] datetime,
    [MaturityDate] datetime,
    [MaturityAmount] decimal,
    [MaturityIntimation] nvarchar,
    [TransferAccountId] int,
    [ExtraInterestRate] decimal,
    [SchemeCodeId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [d_TDS] (
    [TDSId] integer primary key,
    [AccountId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [TotalInterest] decimal,
    [TotalSumInterest] decimal,
    [TDSAmount] decimal,
    [PreviousTDS] decimal,
    [Post] bit
);

create table [d_TDSCategoryWiseSetting] (
    [TDSCategoryWiseSettingId] integer primary key,
    [CategoryCode] int,
    [CeilingAmount] decimal,
    [TDSRate] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [ExampleTable] (
    [PriKey] int,
    [timestamp] varbinary
);

create table [g_AbnormalBalance] (
    [AbnormalBalanceId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AsOnDate] datetime,
    [AbnormalBalance] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [g_AccountHead] (
    [AccountHeadId] integer primary key,
    [ParentAccountHeadId] int,
    [AccountHeadCode] nvarchar,
    [Position] nvarchar,
    [AccountCode] nvarchar,
    [AccountCategory] nvarchar,
    [HeadName] nvarchar,
    [SumUpHead] bit,
    [MappedAccountHeadId] int,
    [AccountTypeCode] int,
    [AllowBranchTransaction] bit,
    [IsStandardAccount] bit,
    [AllowInterBranchTransaction] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [MappedPenalAccountHeadId] int,
    [IsActive] bit,
    [NotesId] int
);

create table [g_AccountHeadStatusHistory] (
    [AccountHeadStatusHistoryId] integer primary key,
    [AccountHeadId] int,
    [IsActive] bit,
    [StatusChangeDate] datetime
);

create table [g_activityHistory] (
    [activityHistoryId] integer primary key,
    [activityName] nvarchar,
    [activityBy] int,
    [tag1] nvarchar,
    [orgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [tag2] nvarchar
);

create table [g_AllowDebitTransactionAccountHeads] (
    [AllowDebitTransactionAccountHeadsId] integer primary key,
    [AccountHeadId] int,
    [AccountCodeType] int,
    [IsAllowed] bit,
    [Tag] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [g_Bank] (
    [BankId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Location] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_BankDirectorBranches] (
    [BankDirectorBranchId] integer primary key,
    [BankDirectorId] int,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_BankDirectors] (
    [BankDirectorId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [AddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [WorkPeriodStartDate] datetime,
    [WorkPeriodEndDate] datetime
);

create table [g_BankVariables] (
    [BankVariableId] integer primary key,
    [Name] nvarchar,
    [Value] nvarchar,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_BranchCategory] (
    [BranchCategoryCode] nvarchar,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_BranchVariables] (
    [BranchVariableId] integer primary key,
    [OrgElementId] int,
    [Name] nvarchar,
    [Description] nvarchar,
    [Value] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastmodifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_BudgetCategory] (
    [BudgetCategoryId] integer primary key,
    [InventoryCategoryId] int,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_City] (
    [CityId] integer primary key,
    [StateId] int,
    [CityName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [g_ClientDocMap] (
    [ClientDocMapId] integer primary key,
    [GlobalClientId] int,
    [Signature] varbinary,
    [DocumentTypeId] int,
    [DocTypeCategoryId] int,
    [DocRefNo] nvarchar,
    [IssuingAutority] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ExpiryDate] datetime,
    [IssueDate] datetime,
    [isActive] bit,
    [passby] int
);

create table [g_DeductMinBalHeadMap] (
    [DeductMinBalHeadMapId] integer primary key,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IncomeHeadId] int,
    [ChargesAmount] decimal,
    [MaxChargesAmount] decimal,
    [NoOfWithCount] int,
    [ChequeChargesAmount] decimal
);

create table [g_Designation] (
    [DesignationId] integer primary key,
    [LevelNo] int,
    [Code] nvarchar,
    [Name] nvarchar,
    [ShortName] nvarchar,
    [Status] nvarchar,
    [StatusDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_EthinicGroup] (
    [EthenicGroupId] nvarchar,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_EventLog] (
    [EventLogId] integer primary key,
    [ModuleId] int,
    [TimeStamp] datetime,
    [EventDescription] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [ModifiedBy] int,
    [ModifiedOn] datetime
);

create table [g_FormAccountHeadMapping] (
    [FormAccountHeadMappingId] integer primary key,
    [MenuId] decimal,
    [AccountHeadId] int,
    [AccountCodeType] int,
    [IsAllowed] bit,
    [Tag] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [g_glEntry] (
    [GlEntryId] integer primary key,
    [OrgElementId] int,
    [TransactionDate] datetime,
    [AccountHeadId] int,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedOn] datetime,
    [LastModifiedBy] int
);

create table [g_GLEntryExtCounter] (
    [GLEntryExtCounterId] integer primary key,
    [OrgElementId] int,
    [ExtCounterId] int,
    [TransactionDate] datetime,
    [AccountHeadId] int,
    [TransactionAmount] decimal,
    [TransactionType] int,
    [ModeOfTransaction] int,
    [Narration] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_GlobalClient] (
    [GlobalClientId] int,
    [OrgElementId] int,
    [ClientId] int,
    [TitleId] int,
    [Name1] nvarchar,
    [Name2] nvarchar,
    [Name3] nvarchar,
    [Title] nvarchar,
    [NationalityCode] int,
    [ClientOpDate] datetime,
    [DateOfBirth] datetime,
    [Pan] nvarchar,
    [MemberNumber] int,
    [SeniorCitizenFlag] bit,
    [EmpFlag] bit,
    [EmployeeId] int,
    [AddressId] int,
    [GuardianName] nvarchar,
    [GuardianAddressId] int,
    [GuardianRelationCode] int,
    [OccupationCode] int,
    [OccupationAddressId] int,
    [EnteredBy] int,
    [PassedBy] int,
    [LgaId] int,
    [Gender] int,
    [AddressProofDocumentId] int,
    [PermanentAddressId] int,
    [ClientType] int,
    [ParentClientId] int,
    [BasicSalary] decimal,
    [Client_No] nvarchar,
    [MemberTypeId] int,
    [PassportNo] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsIndiClient] bit,
    [IsPEP] int,
    [IsRelatedPEP] int,
    [Occupation] nvarchar,
    [IncomeSlabId] int,
    [FatherName] nvarchar,
    [Nationality] nvarchar,
    [IsResident] bit,
    [CitizenshipCardNo] nvarchar,
    [IsPanCardCopyAttached] bit,
    [RegDate] datetime,
    [NonIndiClienttypeId] int,
    [NonIndiClientType] nvarchar,
    [IsHavingForExService] bit,
    [IsHavingGamingService] bit,
    [IsHavingMoneyLendingService] bit,
    [Qualification] nvarchar,
    [ClientCategoryId] nvarchar,
    [KYCRefNo] nvarchar,
    [PEPCatId] int,
    [Form6061RefNo] nvarchar,
    [NationalIndentityNo] nvarchar,
    [ListedOnNSE] bit,
    [RegistrationNo] nvarchar,
    [IsTDSExcempted] bit,
    [TDSExcemptionRemarks] nvarchar,
    [IsTDSExcepted] bit,
    [TDSExceptionId] int,
    [DrivingLicenceNumber] nvarchar,
    [IdentityCardNumber] nvarchar,
    [SuccessFlag] int
);

create table [g_GLOpBalExtCounter] (
    [GLOpBalExtCounterId] integer primary key,
    [ExtCounterId] int,
    [OpeningBalanceDate] datetime,
    [FinancialYearId] int,
    [AccountHeadId] int,
    [OpeningBalance] decimal,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_GLOpeningBalance] (
    [GLOpeningBalanceId] integer primary key,
    [OpeningBalanceDate] datetime,
    [FinancialYearId] int,
    [AccountHeadId] int,
    [OpeningBalance] decimal,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_GUIComponent] (
    [GUIComponentId] integer primary key,
    [MenuId] decimal,
    [ComponentName] nvarchar,
    [IsVisible] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ParentComponentName] nvarchar,
    [Param1] nvarchar
);

create table [g_hoAddress] (
    [AddressId] integer primary key,
    [AddressLine1] nvarchar,
    [AddressLine2] nvarchar,
    [AddressLine3] nvarchar,
    [AddressLine4] nvarchar,
    [PinCode] nvarchar,
    [Country] nvarchar,
    [Email] nvarchar,
    [Telephone1] nvarchar,
    [Telephone2] nvarchar,
    [Mobile] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Cityid] int,
    [stateid] int
);

create table [g_HOGL] (
    [HOGLId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AsOnDate] datetime,
    [Balance] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_InventoryCategory] (
    [InventoryCategoryId] integer primary key,
    [Name] nvarchar,
    [Type] bit,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_Language] (
    [LanguageId] integer primary key,
    [Type] int,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_LGA] (
    [LGAId] integer primary key,
    [StateId] int,
    [LGAName] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_NonIndiClientDocMap] (
    [NonIndiClientDocMapId] integer primary key,
    [Clientid] int,
    [DocumentTypeId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_NonIndiClientType] (
    [NonIndiClientTypeId] integer primary key,
    [Code] nvarchar,
    [NAME] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_Notes] (
    [NotesId] integer primary key,
    [Notes] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ParentNotesId] int
);

create table [g_OrgElement] (
    [OrgElementId] integer primary key,
    [ParentOrgElementId] int,
    [OrgElementTypeId] int,
    [Category] nvarchar,
    [Code] nvarchar,
    [Name] nvarchar,
    [OpeningDate] datetime,
    [Status] int,
    [StatusDate] datetime,
    [WeekHoliday] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [addressid] int,
    [MappedAccountHeadId] int
);

create table [g_OrgElementDepartment] (
    [OrgElementDepartmentId] integer primary key,
    [OrgElementId] int,
    [Code] nvarchar,
    [Name] nvarchar,
    [GpId] int,
    [Status] int,
    [StatusDate] datetime,
    [Createdby] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_OrgElementType] (
    [OrgElementTypeId] integer primary key,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [G_OrgElement_Head_Ac_Map] (
    [OrgElement_Head_Ac_MapId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [g_OSSTempStoreUserInput] (
    [UserInputId] integer primary key,
    [ReportId] int,
    [ReportValue] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_PLR] (
    [PLRId] integer primary key,
    [FromDate] datetime,
    [ToDate] datetime,
    [InterestRate] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_Relation] (
    [RelationId] integer primary key,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsSysEntry] bit
);

create table [g_ReportSettings] (
    [ReportId] integer primary key,
    [ModuleId] int,
    [ParentReportId] int,
    [MenuCaption] nvarchar,
    [Heading] nvarchar,
    [Description] nvarchar,
    [MelleLioReportNo] nvarchar,
    [BankReportNo] nvarchar,
    [NavigateUrl] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [SequenceNumber] int
);

create table [g_ServiceMaster] (
    [ServiceId] integer primary key,
    [NAME] nvarchar,
    [Code] nvarchar,
    [Amount] decimal,
    [AssetHeadId] int,
    [AssetAmount] decimal,
    [IncomeHeadId] int,
    [IncomeAmount] decimal
);

create table [g_ServiceStatus] (
    [ServiceStatusId] integer primary key,
    [Name] nvarchar,
    [ShortName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_State] (
    [StateId] integer primary key,
    [StateName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_Step] (
    [StepId] integer primary key,
    [StepNumber] int,
    [Description] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_Title] (
    [TitleId] integer primary key,
    [Name] nvarchar,
    [ShortName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsSysEntry] bit
);

create table [g_WeeklyHoliday] (
    [WeeklyHolidayId] integer primary key,
    [OrgElementId] int,
    [WeeklyOffDay] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [g_YearEndLog] (
    [YearEndLogId] integer primary key,
    [FinancialYearId] int,
    [IsCarriedFrdGL] bit,
    [IsCarriedFrdCash] bit,
    [IsCarriedFrwdExtCtrGL] bit,
    [CreatedBy] int,
    [CreatedOn] datetime
);

create table [g_YearEndLogDetail] (
    [YearEndLogDetailId] integer primary key,
    [YearEndLogId] int,
    [Type] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime
);

create table [hd_BankAccountPassword] (
    [BankAccountPasswordId] integer primary key,
    [AccountId] int,
    [LoginId] int,
    [Pin] nvarchar,
    [EnableDisable] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [hd_lc_AccountInfo] (
    [LCAccountInfoId] integer primary key,
    [LCApplicationId] int,
    [AccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [hd_lc_application] (
    [LCApplicationId] integer primary key,
    [LCReferenceNo] nvarchar,
    [ApplicantName] nvarchar,
    [ApplicantAddrLine1] nvarchar,
    [ApplicantAddrLine2] nvarchar,
    [ApplicantAddrLine3] nvarchar,
    [BeneficiaryName] nvarchar,
    [BeneficiaryAddrLine1] nvarchar,
    [BeneficiaryAddrLine2] nvarchar,
    [BeneficiaryAddrLine3] nvarchar,
    [Amount] decimal,
    [Specification] nvarchar,
    [UnitPrice] decimal,
    [Quantity] int,
    [LCExpiryDate] datetime,
    [LCPeriod] int,
    [DeliveryDate] datetime,
    [DispatchFor] nvarchar,
    [DispatchOn] datetime,
    [Consignee] nvarchar,
    [UltimateConsignee] nvarchar,
    [ConfirmationCharges] decimal,
    [Remarks] nvarchar,
    [PassFlag] bit,
    [AuthorizedBy] int,
    [EnteredBy] int,
    [LCClose] bit,
    [LCClosingDate] datetime,
    [LCDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [LcTypeId] int,
    [LcDescription] nvarchar,
    [LcStatus] int,
    [PlaceOfExpiry] nvarchar,
    [CurrencyCode] nvarchar,
    [ShipmentFrom] nvarchar,
    [ShipmentTo] nvarchar,
    [LastShipmentDate] datetime,
    [NewShipmentPeriod] int,
    [NewPlaceOfLoading] nvarchar,
    [NewPlaceOfDischarge] nvarchar,
    [PrincipleAccountNo] nvarchar,
    [FeeAccountNo] nvarchar,
    [IsImport] bit,
    [GoodsDescription] nvarchar,
    [BeneficiaryBankAddress] nvarchar,
    [BeneficiaryBankName] nvarchar,
    [IsPartShipments] bit,
    [IsTransshipment] bit,
    [ShipmentTerms] nvarchar
);

create table [hd_lc_Enclosure] (
    [LCEnclosureId] integer primary key,
    [LCApplicationId] int,
    [EnclosureDoc] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [hd_lc_history] (
    [LCHistoryId] integer primary key,
    [LCApplicationId] int,
    [LCReferenceNo] nvarchar,
    [ApplicantName] nvarchar,
    [ApplicantAddrLine1] nvarchar,
    [ApplicantAddrLine2] nvarchar,
    [ApplicantAddrLine3] nvarchar,
    [BeneficiaryName] nvarchar,
    [BeneficiaryAddrLine1] nvarchar,
    [BeneficiaryAddrLine2] nvarchar,
    [BeneficiaryAddrLine3] nvarchar,
    [Amount] decimal,
    [Specification] nvarchar,
    [UnitPrice] decimal,
    [Quantity] int,
    [LCExpiryDate] datetime,
    [LCPeriod] int,
    [DeliveryDate] datetime,
    [DispatchFor] nvarchar,
    [DispatchOn] datetime,
    [Consignee] nvarchar,
    [UltimateConsignee] nvarchar,
    [ConfirmationCharges] decimal,
    [Remarks] nvarchar,
    [PassFlag] bit,
    [AuthorizedBy] int,
    [EnteredBy] int,
    [LCClose] bit,
    [LCClosingDate] datetime,
    [LCDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [LcTypeId] int,
    [LcDescription] nvarchar,
    [LcStatus] int,
    [PlaceOfExpiry] nvarchar,
    [CurrencyCode] nvarchar,
    [LCHistoryDate] datetime
);

create table [hd_lc_PaymentDetail] (
    [LCPaymentDetailId] integer primary key,
    [LCApplicationId] int,
    [PaymentDoc] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [hd_MailRequest] (
    [MailRequestId] integer primary key,
    [OrgElementId] int,
    [AccountId] int,
    [AccountHeadId] int,
    [RequestDate] datetime,
    [TypeOfRequest] int,
    [Status] bit,
    [StatusResponseDate] datetime,
    [FromDate] datetime,
    [ToDate] datetime,
    [ChequeNo] int,
    [ChequeDate] datetime,
    [PartyName] nvarchar,
    [ChequeAmount] decimal,
    [IsRevoked] bit
);

create table [hd_MailRequestDetail] (
    [MailRequestDetailId] integer primary key,
    [MailRequestId] int,
    [Param] nvarchar,
    [Value] nvarchar
);

create table [h_CourseHistory] (
    [CourseHistoryId] integer primary key,
    [EmployeeId] int,
    [CourseId] int,
    [TrainingNominationId] int,
    [StartDate] datetime,
    [EndDate] datetime,
    [Venue] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_DiscipAction] (
    [DiscipActionId] integer primary key,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModfiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_DiscipActionHistory] (
    [DiscipActionHistoryId] integer primary key,
    [EmployeeId] int,
    [DiscpActDate] datetime,
    [DiscpActionId] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_EmpInsurance] (
    [EmpInsuranceId] integer primary key,
    [EmployeeId] int,
    [InsCompName] nvarchar,
    [PolicyName] nvarchar,
    [PolicyNumber] nvarchar,
    [Duration] int,
    [Unit] int,
    [PremiumAmount] decimal,
    [InsuredAmount] decimal,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [ModifiedBy] int,
    [ModifiedOn] datetime
);

create table [h_Employee] (
    [EmployeeId] integer primary key,
    [TitleId] int,
    [FName] nvarchar,
    [MName] nvarchar,
    [LName] nvarchar,
    [Gender] int,
    [MaritalStatus] int,
    [StaffNumber] nvarchar,
    [DesignationId] int,
    [StepId] int,
    [Dob] datetime,
    [Doj] datetime,
    [Doc] datetime,
    [BloodGroup] nvarchar,
    [PresentAppointmentJoining] datetime,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [AddressId] int,
    [LGAId] int,
    [Nationality] nvarchar,
    [SerStatId] int,
    [PassportNo] nvarchar,
    [EMailId] nvarchar,
    [ContactNo] nvarchar,
    [BankId] int,
    [NoOfChildren] int,
    [NoOfDependents] int,
    [AccountNo] nvarchar,
    [Disability] bit,
    [pinno] nvarchar,
    [MaidenName] nvarchar,
    [pfa] nvarchar,
    [PinAccountNo] nvarchar,
    [PlaceofBirth] nvarchar,
    [TypeOfAppointment] bit,
    [AllowInTraining] bit,
    [DrivingLicenseNo] nvarchar,
    [NationalIdentityNo] nvarchar,
    [DisabilityRemarks] nvarchar,
    [RetirementDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_EmployeeImage] (
    [EmployeeImageId] integer primary key,
    [EmployeeId] int,
    [ImageFile] varbinary,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedOn] datetime,
    [LastModifiedBy] int
);

create table [h_EmployeeLanguage] (
    [EmployeeLanguageId] integer primary key,
    [EmployeeId] int,
    [LanguageId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_EmployeeReferees] (
    [EmployeeRefereeId] integer primary key,
    [EmployeeId] int,
    [Name] nvarchar,
    [Designation] nvarchar,
    [HomeAddressId] int,
    [OfficialAddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_EmployeeSignature] (
    [EmployeeSignatureId] integer primary key,
    [EmployeeId] int,
    [signatureFile] varbinary,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_ExprHistory] (
    [ExprHistoryId] integer primary key,
    [EmployeeId] int,
    [PrevOrgName] nvarchar,
    [PrevOrgDesig] nvarchar,
    [PrevOrgFrom] datetime,
    [PrevOrgTo] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_HonAward] (
    [HonAwardId] integer primary key,
    [HonAwardDesc] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_HonAwardHistory] (
    [HonAwardHistoryId] integer primary key,
    [EmployeeId] int,
    [HonAwardDate] datetime,
    [HonAwardId] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] nvarchar,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_LeaveAllocation] (
    [LeaveAllocationId] integer primary key,
    [DesignationId] int,
    [FinancialYearId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_LeaveAllocationDetail] (
    [LeaveAllocationDetailId] integer primary key,
    [LeaveAllocationId] int,
    [LeaveTypeId] int,
    [TotalLeaves] int,
    [IsConsider] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_LeaveApplication] (
    [LeaveApplicationId] integer primary key,
    [LeaveTypeId] int,
    [EmployeeId] int,
    [ApplicationDate] datetime,
    [FromDate] datetime,
    [ToDate] datetime,
    [TotalDays] decimal,
    [IsApproved] bit,
    [ApprovedBy] int,
    [Cancelled] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_LeaveCancellation] (
    [LeaveCancellationId] integer primary key,
    [LeaveApplicationId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_LeaveType] (
    [LeaveTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [LeavePeriod] int,
    [YearlyAllowed] int,
    [Maxdays] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsCarryForward] bit
);

create table [h_NextOfKin] (
    [NextOfKinId] integer primary key,
    [EmployeeId] int,
    [Name] nvarchar,
    [RelationId] int,
    [AddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_PromHistory] (
    [PromHistoryId] integer primary key,
    [EmployeeId] int,
    [PromDate] datetime,
    [DesignationId] int,
    [StepId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_Promotion] (
    [PromotionId] integer primary key,
    [EmployeeId] int,
    [PromotionDate] datetime,
    [ReferenceNo] nvarchar,
    [DesignationId] int,
    [DesignationIdNew] int,
    [StepId] int,
    [IsConfirmed] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsDemotion] bit
);

create table [h_Qualification] (
    [QualificationId] integer primary key,
    [QualificationDesc] nvarchar,
    [CreatedBy] int,
    [CreatedOn] nvarchar,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_QualificationHistory] (
    [QualificationHistoryId] integer primary key,
    [EmployeeId] int,
    [QualificationId] int,
    [Institute] nvarchar,
    [Percentage] decimal,
    [Grade] nvarchar,
    [PassingYear] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_Transfer] (
    [TransferOrderId] integer primary key,
    [TransferTypeId] int,
    [RelieveTypeId] int,
    [JointTypeId] int,
    [EmployeeId] int,
    [EffectiveDate] datetime,
    [PresentAppointmentDate] datetime,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [OrgElementIdNew] int,
    [OrgElementDepartmentIdNew] int,
    [TransferRefNumber] nvarchar,
    [RelievingDate] datetime,
    [ProposedJoiningDate] datetime,
    [JoiningDate] datetime,
    [RelieveRefNumber] nvarchar,
    [JoinRefNumber] nvarchar,
    [RelievedBy] int,
    [JoiningBy] int,
    [TransferRemarks] nvarchar,
    [RelievingRemarks] nvarchar,
    [JoiningRemarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_TransferHistory] (
    [TransferHistoryId] integer primary key,
    [EmployeeId] int,
    [TransferDate] datetime,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [OrgElementIdNew] int,
    [OrgElementDepartmentIdNew] int,
    [DesignationId] int,
    [StepId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [h_TransferType] (
    [TransferTypeId] integer primary key,
    [Type] int,
    [Code] nvarchar,
    [ShortName] nvarchar,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_AssetDisposal] (
    [AssetDisposalId] integer primary key,
    [ItemId] int,
    [DateofDispose] datetime,
    [PartyName] nvarchar,
    [SoldValue] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ReceiptNo] nvarchar
);

create table [i_BudgetCategory] (
    [BudgetCategoryId] integer primary key,
    [CategoryName] nvarchar,
    [ParentBudgetCategoryId] int,
    [SequenceNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [i_BudgetCategoryAccountHeadMapping] (
    [BudgetCategoryAccountHeadMappingId] integer primary key,
    [BudgetCategoryid] int,
    [AccountHeadId] int,
    [NoteNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_BudgetCategoryTransaction] (
    [BudgetCategoryTransactionId] integer primary key,
    [BudgetCategoryId] int,
    [AccountHeadId] int,
    [FinancialYearId] int,
    [OrgElementId] int,
    [EstimatedAmountM1] decimal,
    [EstimatedAmountM2] decimal,
    [EstimatedAmountM3] decimal,
    [EstimatedAmountM4] decimal,
    [EstimatedAmountM5] decimal,
    [EstimatedAmountM6] decimal,
    [EstimatedAmountM7] decimal,
    [EstimatedAmountM8] decimal,
    [EstimatedAmountM9] decimal,
    [EstimatedAmountM10] decimal,
    [EstimatedAmountM11] decimal,
    [EstimatedAmountM12] decimal,
    [SanctionedAmount1] decimal,
    [SanctionedAmount2] decimal,
    [SanctionedAmount3] decimal,
    [SanctionedAmount4] decimal,
    [SanctionedAmount5] decimal,
    [SanctionedAmount6] decimal,
    [SanctionedAmount7] decimal,
    [SanctionedAmount8] decimal,
    [SanctionedAmount9] decimal,
    [SanctionedAmount10] decimal,
    [SanctionedAmount11] decimal,
    [SanctionedAmount12] decimal,
    [ApprovedBy] int,
    [ApprovedOn] datetime,
    [IsSupplementary] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_BudgetEstimate] (
    [BudgetEstimateId] integer primary key,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [FinancialYearId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_DepreciationPost] (
    [DepreciationPostId] integer primary key,
    [AccountHeadId] int,
    [InventoryCategoryId] int,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [FinancialYearId] int,
    [DepricitionMonth] datetime,
    [Amount] decimal,
    [PostingDate] datetime
);

create table [i_DepriciationCalculation] (
    [DepriciationCalculationId] integer primary key,
    [ItemId] int,
    [OrgElementID] int,
    [DepreciationMonth] datetime,
    [FinancialYearId] int,
    [PurchaseDate] datetime,
    [InventoryCategoryId] int,
    [Percentage] decimal,
    [ActualValue] decimal,
    [Depriciation] decimal,
    [BookValue] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [InitialCost] decimal
);

create table [i_InventoryRegister] (
    [InventoryRegisterId] integer primary key,
    [TransactionDate] datetime,
    [ModeOfTransaction] int,
    [TransactionType] int,
    [OrgElementId] int,
    [OrgElementDepartmentId] int,
    [Type] bit,
    [Remarks] nvarchar,
    [GroupId] int,
    [PurchaseFlag] nvarchar,
    [ItemPurchaseId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_InventoryRegisterDetail] (
    [InventoryRegisterDetailId] integer primary key,
    [InventoryRegisterId] int,
    [ItemId] int,
    [Quantity] decimal,
    [Rate] decimal,
    [Amount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_Item] (
    [ItemId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [UnitOfMeasurementId] int,
    [InventoryCategoryId] int,
    [Percentage] decimal,
    [SalvageValue] decimal,
    [LastDepriciationDate] datetime,
    [Type] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_ItemPurchase] (
    [ItempurchaseId] integer primary key,
    [OrgElementId] int,
    [BillDate] datetime,
    [BillNumber] nvarchar,
    [SupplierId] int,
    [OrgElementDepartmentId] int,
    [Remarks] nvarchar,
    [TotalAmount] decimal,
    [PaymentMode] int,
    [ChequeDDNumber] nvarchar,
    [PaymentDate] datetime,
    [Type] bit,
    [PassFlag] bit,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PVNo] nvarchar
);

create table [i_ItemPurchaseDetail] (
    [ItemPurchaseDetailId] integer primary key,
    [ItemPurchaseId] int,
    [ItemId] int,
    [Quantity] decimal,
    [Rate] decimal,
    [TotalAmount] decimal,
    [Freight] decimal,
    [Tax] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_Object] (
    [ObjectId] integer primary key,
    [InventoryCategoryId] int,
    [ParamName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_ObjectDetail] (
    [ObjectDetailId] integer primary key,
    [ObjectId] int,
    [ItemId] int,
    [ParamValue] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [i_Supplier] (
    [SupplierId] integer primary key,
    [SupplierName] nvarchar,
    [ContactPerson] nvarchar,
    [AddressId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [RegistrationDate] datetime,
    [SupplierCode] nvarchar
);

create table [i_UnitOfMeasurement] (
    [UnitOfMeasurementId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [k_LockerEntry] (
    [LockerEntryId] integer primary key,
    [orgElementId] int,
    [LockerTypeId] int,
    [LockerNumber] nvarchar,
    [NumberOfKey] int,
    [KeyNumber] nvarchar,
    [Fees] decimal,
    [Location] nvarchar,
    [StatusOfLocker] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [k_LockerIssue] (
    [LockerIssueId] integer primary key,
    [LockerEntryId] int,
    [AccountId] int,
    [AllotedDate] datetime,
    [Expirydate] datetime,
    [ServiceTax] decimal,
    [Remarks] nvarchar,
    [mode] nvarchar,
    [RenewalStatus] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [RenewalDate] datetime,
    [Passflag] bit,
    [PassBy] int,
    [EnterBy] int,
    [Debit_Ledgerid] int,
    [Credit_Ledgerid] int
);

create table [k_LockerMaster] (
    [LockerEntryId] integer primary key,
    [LockerTypeId] int,
    [LockerNumber] nvarchar,
    [NumberOfKey] int,
    [KeyNumber] nvarchar,
    [Fees] decimal,
    [Location] nvarchar,
    [StatusOfLocker] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [k_LockerRenewal] (
    [LockerRenewalId] integer primary key,
    [LockerIssueId] int,
    [RenewalDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [k_LockerReturn] (
    [LockerReturnId] integer primary key,
    [LockerReturnDate] datetime,
    [LockerIssueId] int,
    [LockerEntryId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [k_LockerType] (
    [LockerTypeId] integer primary key,
    [LockerTypeName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [LockerRent] decimal
);

create table [k_LockerVisiting] (
    [LockerVisitingId] integer primary key,
    [NomineeOperatorId] int,
    [LockerIssueId] int,
    [Intime] datetime,
    [OutTime] datetime,
    [EntryDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [k_NomineeOperator] (
    [NomineeOperatorId] integer primary key,
    [LockerIssueId] int,
    [NomineeName] nvarchar,
    [Address] nvarchar,
    [age] int,
    [RelationId] int,
    [Type] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [LCAccountInfo] (
    [LCAccountInfoId] integer primary key,
    [LCApplicationId] int,
    [AccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [LCApplication] (
    [LCApplicationId] integer primary key,
    [LCReferenceNo] nvarchar,
    [ApplicantName] nvarchar,
    [ApplicantAddrLine1] nvarchar,
    [ApplicantAddrLine2] nvarchar,
    [ApplicantAddrLine3] nvarchar,
    [BeneficiaryName] nvarchar,
    [BeneficiaryAddrLine1] nvarchar,
    [BeneficiaryAddrLine2] nvarchar,
    [BeneficiaryAddrLine3] nvarchar,
    [Amount] decimal,
    [Specification] nvarchar,
    [UnitPrice] decimal,
    [Quantity] int,
    [LCExpiryDate] datetime,
    [LCPeriod] int,
    [DeliveryDate] datetime,
    [DispatchFor] nvarchar,
    [DispatchOn] datetime,
    [Consignee] nvarchar,
    [UltimateConsignee] nvarchar,
    [ConfirmationCharges] decimal,
    [Remarks] nvarchar,
    [PassFlag] bit,
    [AuthorizedBy] int,
    [EnteredBy] int,
    [LCClose] bit,
    [LCClosingDate] datetime,
    [LCDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [LcTypeId] int
);

create table [LCClaim] (
    [LCClaimId] integer primary key,
    [LCApplicationId] int,
    [Amount] decimal,
    [ReferenceNo] nvarchar,
    [ModeOfPayment] nvarchar,
    [AccountNumber] int,
    [DDChequeNo] int,
    [Date] datetime,
    [ValidUpTo] datetime,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassFlag] bit,
    [AuthorizedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ScrollId] int
);

create table [LCClaimPayDocDetail] (
    [LCClaimPayDocDetailId] integer primary key,
    [LCClaimId] int,
    [PayDocument] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [LCEnclosure] (
    [LCEnclosureId] integer primary key,
    [LCApplicationId] int,
    [EnclosureDoc] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [LCPaymentDetail] (
    [LCPaymentDetailId] integer primary key,
    [LCApplicationId] int,
    [PaymentDoc] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [l_Author] (
    [AuthorId] decimal primary key,
    [AuthorName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [l_Author identity] after insert on [l_Author] when new.[AuthorId] is null begin update [l_Author] set [AuthorId] = new.rowid where rowid = new.rowid; end;

create table [l_Category] (
    [CategoryId] decimal primary key,
    [CategoryName] nvarchar,
    [IssueDays] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [l_Category identity] after insert on [l_Category] when new.[CategoryId] is null begin update [l_Category] set [CategoryId] = new.rowid where rowid = new.rowid; end;

create table [l_Item] (
    [ItemId] decimal primary key,
    [CategoryId] decimal,
    [AuthorId] decimal,
    [LanguageId] decimal,
    [ItemTypeId] decimal,
    [PublisheId] decimal,
    [Title] nvarchar,
    [Edition] nvarchar,
    [Price] decimal,
    [Binding] nvarchar,
    [NoOfQuantity] decimal,
    [MinimumQuantity] decimal,
    [Location1] nvarchar,
    [Location2] nvarchar,
    [Location3] nvarchar,
    [LibraryReferenceNo] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [ISBN] nvarchar,
    [DateOfPublication] datetime,
    [PlaceOfPublication] nvarchar,
    [PurchaseDate] datetime
);
create trigger [l_Item identity] after insert on [l_Item] when new.[ItemId] is null begin update [l_Item] set [ItemId] = new.rowid where rowid = new.rowid; end;

create table [l_ItemTransaction] (
    [ItemTransactionId] decimal primary key,
    [EmployeeId] int,
    [Description] nvarchar,
    [UserID] decimal,
    [ItemID] decimal,
    [DateOfIssues] datetime,
    [IssuesForNoOfDays] decimal,
    [ReturnDate] datetime,
    [RenewalDate] datetime,
    [ActualReturnDate] datetime,
    [ExtensionGiven] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [l_ItemTransaction identity] after insert on [l_ItemTransaction] when new.[ItemTransactionId] is null begin update [l_ItemTransaction] set [ItemTransactionId] = new.rowid where rowid = new.rowid; end;

create table [l_ItemType] (
    [ItemTypeId] decimal primary key,
    [ItemType] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [l_ItemType identity] after insert on [l_ItemType] when new.[ItemTypeId] is null begin update [l_ItemType] set [ItemTypeId] = new.rowid where rowid = new.rowid; end;

create table [l_Language] (
    [LanguageId] decimal primary key,
    [Name] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [l_Language identity] after insert on [l_Language] when new.[LanguageId] is null begin update [l_Language] set [LanguageId] = new.rowid where rowid = new.rowid; end;

create table [l_Publisher] (
    [PublisherID] decimal primary key,
    [PublisherName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);
create trigger [l_Publisher identity] after insert on [l_Publisher] when new.[PublisherID] is null begin update [l_Publisher] set [PublisherID] = new.rowid where rowid = new.rowid; end;

create table [oss_alm_Group] (
    [GroupId] integer primary key,
    [GroupCode] nvarchar,
    [GroupName] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroup] (
    [SubGroupId] integer primary key,
    [GroupId] int,
    [SubGroupCode] nvarchar,
    [SubGroupName] nvarchar,
    [IsConsolidate] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroupColumn] (
    [SubGroupColumnId] integer primary key,
    [SubGroupId] int,
    [SubGroupColumnName] nvarchar,
    [SequenceNo] int,
    [FromPeriod] int,
    [FromUnit] int,
    [ToPeriod] int,
    [ToUnit] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroupColumnFormula] (
    [SubGroupColumnFormulaId] integer primary key,
    [SubGroupColumnId] int,
    [LinkColumnId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroupItem] (
    [SubGroupItemId] integer primary key,
    [SubGroupId] int,
    [ParentSubGroupItemId] int,
    [Code] nvarchar,
    [SubGroupItemName] nvarchar,
    [IsIndividual] bit,
    [SequenceNo] int,
    [SubTotalFrom] decimal,
    [SubTotalTo] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroupItemAccountHead] (
    [SubGroupItemAccountHeadId] integer primary key,
    [SubGroupItemId] int,
    [AccountHeadId] int,
    [Percentage] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroupItemFormula] (
    [SubGroupItemFormulaId] integer primary key,
    [SubGroupItemId] int,
    [LinkItemId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [oss_alm_SubGroupPercentage] (
    [SubGroupPercentageId] integer primary key,
    [SubGroupItemId] int,
    [SubGroupColumnId] int,
    [ColumnPercentage] decimal,
    [OSSFormulaId] int,
    [OSSFormulaPercentage] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [psd_Bank] (
    [BankId] integer primary key,
    [BankCode] nvarchar,
    [BankName] nvarchar,
    [CompanyType] int,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [psd_BGAppraisalConfig] (
    [BGAppraisalConfigId] integer primary key,
    [SheetNo] int,
    [HeadId] int,
    [HeadName] nvarchar,
    [FieldName] nvarchar,
    [ControlName] nvarchar,
    [RowNo] int,
    [ColNo] int,
    [ColSeq] int,
    [IsBold] int,
    [IsFormulaField] int,
    [Enabled] int,
    [ReadOnly] int,
    [Caption] nvarchar
);

create table [psd_BGAppraisalData] (
    [BGAppraisalDataId] integer primary key,
    [BankId] int,
    [BGAppraisalConfigId] int,
    [AnalysisDate] datetime,
    [DataValue] nvarchar
);

create table [psd_SSAnalysis] (
    [SSAnalysisId] integer primary key,
    [BankId] int,
    [AnalysisDate] datetime,
    [CashEquivalent] decimal,
    [PerCashEquivalent] decimal,
    [Bills] decimal,
    [PerBills] decimal,
    [QuotedInvestments] decimal,
    [PerQuotedInvestments] decimal,
    [LiquidAssets] decimal,
    [PerLiquidAssets] decimal,
    [BalNigerianBank] decimal,
    [PerBalNigerianBank] decimal,
    [BalOutNigerianBank] decimal,
    [PerBalOutNigerianBank] decimal,
    [BalOtherFls] decimal,
    [PerBalOtherFls] decimal,
    [ProvNonPref] decimal,
    [PerProvNonPref] decimal,
    [Totalbalance] decimal,
    [PerTotalbalance] decimal,
    [DirectLoanAdvGross] decimal,
    [PerDirectLoanAdvGross] decimal,
    [CummLnLossProv] decimal,
    [PerCummLnLossProv] decimal,
    [DirectLnAdvNet] decimal,
    [PerDirectLnAdvNet] decimal,
    [AdvUndFinLeaseNet] decimal,
    [PerAdvUndFinLeaseNet] decimal,
    [TotalLoanNet] decimal,
    [PerTotalLoanNet] decimal,
    [IntRecvAccInc] decimal,
    [PerIntRecvAccInc] decimal,
    [OthFacilities] decimal,
    [PerOthFacilities] decimal,
    [PrePayments] decimal,
    [PerPrePayments] decimal,
    [IntPaidAdv] decimal,
    [PerIntPaidAdv] decimal,
    [OthAccRecv] decimal,
    [PerOthAccRecv] decimal,
    [ProvDoubtAcc] decimal,
    [PerProvDoubtAcc] decimal,
    [TotalOthAssets] decimal,
    [PerTotalOthAssets] decimal,
    [RestrictFunds] decimal,
    [PerRestrictFunds] decimal,
    [UndConsSubAssoc] decimal,
    [PerUndConsSubAssoc] decimal,
    [OthLngTrmInvst] decimal,
    [PerOthLngTrmInvst] decimal,
    [TotOthLngTrmAssets] decimal,
    [PerTotOthLngTrmAssets] decimal,
    [FxdAsstOpLease] decimal,
    [PerFxdAsstOpLease] decimal,
    [PPEForOwn] decimal,
    [PerPPEForOwn] decimal,
    [GwillOthIntAsst] decimal,
    [PerGwillOthIntAsst] decimal,
    [TotFxdAsstIntan] decimal,
    [PerTotFxdAsstIntan] decimal,
    [TotalAssets] decimal,
    [PerTotalAssets] decimal,
    [AccDirCrSubAsst] decimal,
    [PerAccDirCrSubAsst] decimal,
    [GrntIndemnitiesAsst] decimal,
    [PerGrntIndemnitiesAsst] decimal,
    [OthContingentAsst] decimal,
    [PerOthContingentAsst] decimal,
    [TotContingentAsst] decimal,
    [PerTotContingentAsst] decimal,
    [TotAsstContingent] decimal,
    [PerTotAsstContingent] decimal,
    [ShareCapital] decimal,
    [PerShareCapital] decimal,
    [SharePremimum] decimal,
    [PerSharePremimum] decimal,
    [StatReserve] decimal,
    [PerStatReserve] decimal,
    [ExDiffReserve] decimal,
    [PerExDiffReserve] decimal,
    [DepForShares] decimal,
    [PerDepForShares] decimal,
    [ReserveForBonus] decimal,
    [PerReserveForBonus] decimal,
    [ReserveForGeneral] decimal,
    [PerReserveForGeneral] decimal,
    [Tier1Capital] decimal,
    [PerTier1Capital] decimal,
    [RevalueSurplus] decimal,
    [PerRevalueSurplus] decimal,
    [RedeemShare] decimal,
    [PerRedeemShare] decimal,
    [OthLngTrmLiab] decimal,
    [PerOthLngTrmLiab] decimal,
    [Tier2Capital] decimal,
    [PerTier2Capital] decimal,
    [DmndCurrAcc] decimal,
    [PerDmndCurrAcc] decimal,
    [SavingAccount] decimal,
    [PerSavingAccount] decimal,
    [Time_] decimal,
    [PerTime] decimal,
    [InterBankTakings] decimal,
    [PerInterBankTakings] decimal,
    [CustFxBalance] decimal,
    [PerCustFxBalance] decimal,
    [TotDepLiab] decimal,
    [PerTotDepLiab] decimal,
    [AccrRebates] decimal,
    [PerAccrRebates] decimal,
    [UnEarnIntDisc] decimal,
    [PerUnEarnIntDisc] decimal,
    [ProvForContigen] decimal,
    [PerProvForContigen] decimal,
    [TaxPayable] decimal,
    [PerTaxPayable] decimal,
    [DividendPayable] decimal,
    [PerDividendPayable] decimal,
    [OthAccPayable] decimal,
    [PerOthAccPayable] decimal,
    [TotOthLiab] decimal,
    [PerTotOthLiab] decimal,
    [TotCapLiab] decimal,
    [PerTotCapLiab] decimal,
    [AccDirCrSubCont] decimal,
    [PerAccDirCrSubCont] decimal,
    [GrntIndemnitiesCont] decimal,
    [PerGrntIndemnitiesCont] decimal,
    [OthContingents] decimal,
    [PerOthContingents] decimal,
    [TotContLiab] decimal,
    [PerTotContLiab] decimal,
    [TotCapLiabCont] decimal,
    [PerTotCapLiabCont] decimal,
    [Check_] decimal,
    [PerCheck_] decimal,
    [INCSTIntIncome] decimal,
    [PerINCSTIntIncome] decimal,
    [INCSTIntExpenses] decimal,
    [PerINCSTIntExpenses] decimal,
    [NetIntMarginB4LL] decimal,
    [PerNetIntMarginB4LL] decimal,
    [LnLossExpRecov] decimal,
    [PerLnLossExpRecov] decimal,
    [NetIntMarginAfterLL] decimal,
    [PerNetIntMarginAfterLL] decimal,
    [INCSTFrgnExchange] decimal,
    [PerINCSTFrgnExchange] decimal,
    [INCSTCommissions] decimal,
    [PerINCSTCommissions] decimal,
    [INCSTFeesOthIncome] decimal,
    [PerINCSTFeesOthIncome] decimal,
    [NetEarnings] decimal,
    [PerNetEarnings] decimal,
    [INCSTStaffCost] decimal,
    [PerINCSTStaffCost] decimal,
    [INCSTDepExpenses] decimal,
    [PerINCSTDepExpenses] decimal,
    [INCSTOthOpExpenses] decimal,
    [PerINCSTOthOpExpenses] decimal,
    [OperExpenses] decimal,
    [PerOperExpenses] decimal,
    [ProfitB4UnusualTax] decimal,
    [PerProfitB4UnusualTax] decimal,
    [INCSTUnusualIncome] decimal,
    [PerINCSTUnusualIncome] decimal,
    [INCSTUnusualExp] decimal,
    [PerINCSTUnusualExp] decimal,
    [ProfitB4TaxAfUsuItem] decimal,
    [PerProfitB4TaxAfUsuItem] decimal,
    [INCSTTaxExpenses] decimal,
    [PerINCSTTaxExpenses] decimal,
    [INCSTProfitAftTax] decimal,
    [PerINCSTProfitAftTax] decimal,
    [INCSTStatResv] decimal,
    [PerINCSTStatResv] decimal,
    [INCSTDebRedReserve] decimal,
    [PerINCSTDebRedReserve] decimal,
    [INCSTPropDividend] decimal,
    [PerINCSTPropDividend] decimal,
    [INCSTScripIssues] decimal,
    [PerINCSTScripIssues] decimal,
    [INCSTBonusIssue] decimal,
    [PerINCSTBonusIssue] decimal,
    [INCSTRetainedProfit] decimal,
    [PerINCSTRetainedProfit] decimal,
    [INCSTRetainedProfitBF] decimal,
    [PerINCSTRetainedProfitBF] decimal,
    [INCSTRetainedProfitCF] decimal,
    [PerINCSTRetainedProfitCF] decimal,
    [INCSTCheck] decimal,
    [PerINCSTCheck] decimal,
    [INCSTGrossEarnings] decimal,
    [PerINCSTGrossEarnings] decimal,
    [PRNetIntMargin] decimal,
    [PerPRNetIntMargin] decimal,
    [PRLLExpByIntInc] decimal,
    [PerPRLLExpByIntInc] decimal,
    [PROpExpByNetEarnings] decimal,
    [PerPROpExpByNetEarnings] decimal,
    [PRReturnOnAssets] decimal,
    [PerPRReturnOnAssets] decimal,
    [PRReturnOnEquity] decimal,
    [PerPRReturnOnEquity] decimal,
    [PRNetIntIncByTotLnNet] decimal,
    [PerPRNetIntIncByTotLnNet] decimal,
    [PRBreakEvenYield] decimal,
    [PerPRBreakEvenYield] decimal,
    [PRGrossEarnAsstYield] decimal,
    [PerPRGrossEarnAsstYield] decimal,
    [PROthIncByAdjOpInc] decimal,
    [PerPROthIncByAdjOpInc] decimal,
    [PRIntExpByTotLnNet] decimal,
    [PerPRIntExpByTotLnNet] decimal,
    [LRTotLnByTotAsstCont] decimal,
    [PerLRTotLnByTotAsstCont] decimal,
    [LRTotLnByTotDepLiab] decimal,
    [PerLRTotLnByTotDepLiab] decimal,
    [LRBalByTotDepLiab] decimal,
    [PerLRBalByTotDepLiab] decimal,
    [LRDmndDepByTotDep] decimal,
    [PerLRDmndDepByTotDep] decimal,
    [LRSavDepByTotDep] decimal,
    [PerLRSavDepByTotDep] decimal,
    [LRTimeDepByTotDep] decimal,
    [PerLRTimeDepByTotDep] decimal,
    [LRFrgnBBalByTotDep] decimal,
    [PerLRFrgnBBalByTotDep] decimal,
    [LRCustFxdBalByTotDep] decimal,
    [PerLRCustFxdBalByTotDep] decimal,
    [LRLiquidRatio] decimal,
    [PerLRLiquidRatio] decimal,
    [LRFundingRatio] decimal,
    [PerLRFundingRatio] decimal,
    [LRLrgLiabDependence] decimal,
    [PerLRLrgLiabDependence] decimal,
    [MPDLUnd1Month] decimal,
    [PerMPDLUnd1Month] decimal,
    [MPDL1To3Months] decimal,
    [PerMPDL1To3Months] decimal,
    [MPDL3To6Months] decimal,
    [PerMPDL3To6Months] decimal,
    [MPDL6To12Months] decimal,
    [PerMPDL6To12Months] decimal,
    [MPDLOvr12Months] decimal,
    [PerMPDLOvr12Months] decimal,
    [TotalLiabilities] decimal,
    [PerTotalLiabilities] decimal,
    [MPLAUnd1Month] decimal,
    [PerMPLAUnd1Month] decimal,
    [MPLA1To3Months] decimal,
    [PerMPLA1To3Months] decimal,
    [MPLA3To6Months] decimal,
    [PerMPLA3To6Months] decimal,
    [MPLA6To12Months] decimal,
    [PerMPLA6To12Months] decimal,
    [MPLA1To3Years] decimal,
    [PerMPLA1To3Years] decimal,
    [MPLAOvr3Years] decimal,
    [PerMPLAOvr3Years] decimal,
    [TotLoanAdvances] decimal,
    [PerTotLoanAdvances] decimal,
    [CCIUnd1Month] decimal,
    [PerCCIUnd1Month] decimal,
    [CCI1To3Months] decimal,
    [PerCCI1To3Months] decimal,
    [CCI3To6Months] decimal,
    [PerCCI3To6Months] decimal,
    [CCI6To12Months] decimal,
    [PerCCI6To12Months] decimal,
    [CCIOvr12Months] decimal,
    [PerCCIOvr12Months] decimal,
    [MCCIUnd1Month] decimal,
    [PerMCCIUnd1Month] decimal,
    [MCCI1To3Months] decimal,
    [PerMCCI1To3Months] decimal,
    [MCCI3To6Months] decimal,
    [PerMCCI3To6Months] decimal,
    [MCCI6To12Months] decimal,
    [PerMCCI6To12Months] decimal,
    [MCCIOvr12Months] decimal,
    [PerMCCIOvr12Months] decimal,
    [PerformingLoans] decimal,
    [PerPerformingLoans] decimal,
    [NPLSubStdLoans] decimal,
    [PerNPLSubStdLoans] decimal,
    [NPLDoubtLoans] decimal,
    [PerNPLDoubtLoans] decimal,
    [NPLLostLoans] decimal,
    [PerNPLLostLoans] decimal,
    [TotNonPerfLoans] decimal,
    [PerTotNonPerfLoans] decimal,
    [TotalLoans] decimal,
    [PerTotalLoans] decimal,
    [NPLByTotLnGross] decimal,
    [PerNPLByTotLnGross] decimal,
    [LLPByTotLnGross] decimal,
    [PerLLPByTotLnGross] decimal,
    [LLPByNPL] decimal,
    [PerLLPByNPL] decimal,
    [NPLByCapReserve] decimal,
    [PerNPLByCapReserve] decimal,
    [LoanYield] decimal,
    [PerLoanYield] decimal,
    [LoanLossChargeOff] decimal,
    [PerLoanLossChargeOff] decimal,
    [CARTier1Capital] decimal,
    [PerCARTier1Capital] decimal,
    [CARTier2Capital] decimal,
    [PerCARTier2Capital] decimal,
    [CARAdjCapital] decimal,
    [PerCARAdjCapital] decimal,
    [CARRiskWeightAsst] decimal,
    [PerCARRiskWeightAsst] decimal,
    [CARAdjCptlByRisWAsst] decimal,
    [PerCARAdjCptlByRisWAsst] decimal,
    [CARAdjCptlRatio] decimal,
    [PerCARAdjCptlRatio] decimal,
    [CARTotFxdAsstByCptl] decimal,
    [PerCARTotFxdAsstByCptl] decimal,
    [CARTCptlFormRatio] decimal,
    [PerCARTCptlFormRatio] decimal,
    [CARTDividPayout] decimal,
    [PerCARTDividPayout] decimal,
    [EBFundBased] decimal,
    [PerEBFundBased] decimal,
    [EBForeignExchange] decimal,
    [PerEBForeignExchange] decimal,
    [EBCommisions] decimal,
    [PerEBCommisions] decimal,
    [EBFeesOther] decimal,
    [PerEBFeesOther] decimal,
    [SIAvgEmployees] decimal,
    [PerSIAvgEmployees] decimal,
    [SIAvgStaffCTC] decimal,
    [PerSIAvgStaffCTC] decimal,
    [SINetEarnings] decimal,
    [PerSINetEarnings] decimal,
    [SICTCByNetEarnings] decimal,
    [PerSICTCByNetEarnings] decimal,
    [SICTCByOpExpenses] decimal,
    [PerSICTCByOpExpenses] decimal,
    [IRCAAdjCptWeiAsst] decimal,
    [PerIRCAAdjCptWeiAsst] decimal,
    [IRCATier1Cpt] decimal,
    [PerIRCATier1Cpt] decimal,
    [IRANPLByLoans] decimal,
    [PerIRANPLByLoans] decimal,
    [IRALLProvByLn] decimal,
    [PerIRALLProvByLn] decimal,
    [IRLLProvByNPLn] decimal,
    [PerIRLLProvByNPLn] decimal,
    [IRLLAByTotDep] decimal,
    [PerIRLLAByTotDep] decimal,
    [IRLTotLnBy] decimal,
    [PerIRLTotLnBy] decimal,
    [IRLDDByTotDep] decimal,
    [PerIRLDDByTotDep] decimal,
    [IRLSaveDep] decimal,
    [PerIRLSaveDep] decimal,
    [IRLTimeDep] decimal,
    [PerIRLTimeDep] decimal,
    [IRLPubSecDep] decimal,
    [PerIRLPubSecDep] decimal,
    [IRLCBNLR] decimal,
    [PerIRLCBNLR] decimal,
    [IRLCBNCRes] decimal,
    [PerIRLCBNCRes] decimal,
    [IREPROE] decimal,
    [PerIREPROE] decimal,
    [IREPROA] decimal,
    [PerIREPROA] decimal,
    [IREPNIM] decimal,
    [PerIREPNIM] decimal,
    [IREPOpExp] decimal,
    [PerIREPOpExp] decimal,
    [IREPGrossEarn] decimal,
    [PerIREPGrossEarn] decimal,
    [IREPStaffCTC] decimal,
    [PerIREPStaffCTC] decimal,
    [IREPEarnPerShare] decimal,
    [PerIREPEarnPerShare] decimal,
    [BRCaptAdeq] decimal,
    [PerBRCaptAdeq] decimal,
    [BRAsstQuty] decimal,
    [PerBRAsstQuty] decimal,
    [BRLiquidity] decimal,
    [PerBRLiquidity] decimal,
    [BRProfitability] decimal,
    [PerBRProfitability] decimal,
    [BRContLiab] decimal,
    [PerBRContLiab] decimal,
    [BRQuantScore] decimal,
    [PerBRQuantScore] decimal,
    [BRMngQuality] decimal,
    [PerBRMngQuality] decimal,
    [BRPubConf] decimal,
    [PerBRPubConf] decimal,
    [BRMrktDom] decimal,
    [PerBRMrktDom] decimal,
    [BRQltyOfFin] decimal,
    [PerBRQltyOfFin] decimal,
    [BRExRating] decimal,
    [PerBRExRating] decimal,
    [BRStPrBeh] decimal,
    [PerBRStPrBeh] decimal,
    [BRQltyScore] decimal,
    [PerBRQltyScore] decimal,
    [BRRating] decimal,
    [PerBRRating] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [psd_SSAnalysisConfig] (
    [SSAnalysisConfigId] integer primary key,
    [SheetNo] int,
    [HeadId] int,
    [HeadName] nvarchar,
    [FieldName] nvarchar,
    [ControlName] nvarchar,
    [RowNo] int,
    [ColNo] int,
    [ColSeq] int,
    [IsBold] int,
    [IsFormulaField] int,
    [Enabled] int,
    [ReadOnly] int,
    [Caption] nvarchar
);

create table [psd_SSAnalysisData] (
    [SSAnalysisDataId] integer primary key,
    [BankId] int,
    [SSAnalysisConfigId] int,
    [AnalysisDate] datetime,
    [DataValue] decimal
);

create table [psd_SSAnalysisLink] (
    [SSAnalysisLinkId] integer primary key,
    [ObjName] nvarchar,
    [Range] nvarchar,
    [RowNumber] int,
    [ColNumber] int
);

create table [psd_SSInsuranceConfig] (
    [SSInsuranceConfigId] integer primary key,
    [SheetNo] int,
    [HeadId] int,
    [HeadName] nvarchar,
    [FieldName] nvarchar,
    [ControlName] nvarchar,
    [RowNo] int,
    [ColNo] int,
    [ColSeq] int,
    [IsBold] int,
    [IsFormulaField] int,
    [Enabled] int,
    [ReadOnly] int,
    [Caption] nvarchar
);

create table [psd_SSInsuranceData] (
    [SSInsuranceDataId] integer primary key,
    [BankId] int,
    [SSInsuranceConfigId] int,
    [AnalysisDate] datetime,
    [DataValue] nvarchar
);

create table [p_Annex] (
    [AnnexId] integer primary key,
    [SchemePurposeId] int,
    [ColTypeId] int,
    [Name] nvarchar,
    [ApplicableDate] datetime,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [BaseAnnexId] int
);

create table [p_AnnexColFormula] (
    [AnnexColFormulaId] integer primary key,
    [AnnexId] int,
    [SchemeContributorId] int,
    [ColHeadingId] int,
    [ChildSchemeContributorId] int,
    [ChildColHeadingId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_AnnexDataLink] (
    [AnnexDataLinkId] integer primary key,
    [ColHeadingId] int,
    [SchemeContributorId] int,
    [CoefficientItemId] int,
    [LinkColHeadingId] int,
    [LinkSchemeContributorId] int,
    [LinkCoefficientItemId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LasModifiedOn] datetime,
    [PeriodicColId] int,
    [LinkPeriodicColId] int
);

create table [p_AnnexDataLinkModify] (
    [AnnexDataLinkId] integer primary key,
    [ColHeadingId] int,
    [SchemeContributorId] int,
    [CoefficientItemId] int,
    [LinkColHeadingId] int,
    [LinkSchemeContributorId] int,
    [LinkCoefficientItemId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LasModifiedOn] datetime,
    [PeriodicColId] int,
    [LinkPeriodicColId] int
);

create table [p_AnnexItemFormula] (
    [AnnexItemFormulaId] integer primary key,
    [AnnexId] int,
    [ColHeadingId] int,
    [SchemeContributorId] int,
    [CoefficientItemId] int,
    [ChildAnnexId] int,
    [ChildColHeadingId] int,
    [ChildSchemeContributorId] int,
    [ChildCoefficientItemId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_AnnexRowFormula] (
    [AnnexRowFormulaId] integer primary key,
    [AnnexId] int,
    [CoefficientItemId] int,
    [ChildAnnexId] int,
    [ChildColHeadingId] int,
    [ChildSchemeContributorId] int,
    [ChildCoefficientItemId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Applicant] (
    [ApplicantId] integer primary key,
    [OrgElementId] int,
    [TargetMarketId] int,
    [FName] nvarchar,
    [MName] nvarchar,
    [LName] nvarchar,
    [Gender] int,
    [DOB] datetime,
    [MaritalStatus] int,
    [Childrens] int,
    [Occupation] nvarchar,
    [DrivingLic] nvarchar,
    [PassportNo] nvarchar,
    [Education] nvarchar,
    [WorkExp] nvarchar,
    [RegNo] nvarchar,
    [RegDate] datetime,
    [Remarks] nvarchar,
    [ApplicantImage] varbinary,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ClientId] int
);

create table [p_ApplicantAddress] (
    [ApplicantAddressId] integer primary key,
    [ApplicantId] int,
    [ApplicantAddressTypeId] int,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [Address4] nvarchar,
    [Address5] nvarchar,
    [PhoneNo1] nvarchar,
    [PhoneNo2] nvarchar,
    [PhoneNo3] nvarchar,
    [PhoneNo4] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ApplicantAddressType] (
    [ApplicantAddressTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ApplicantBank] (
    [ApplicantBankId] integer primary key,
    [ApplicantId] int,
    [BankName] nvarchar,
    [AccountNo] nvarchar,
    [AccountType] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ApplicantInDebted] (
    [ApplicantInDebtedId] integer primary key,
    [ApplicantId] int,
    [BankName] nvarchar,
    [Amount] int,
    [LoanPurposeId] int,
    [AmountPaid] int,
    [Tenor] int,
    [ApprovalDate] datetime,
    [RepaymentDate] datetime,
    [ExpiryDate] datetime,
    [SecurityDetails] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Appraisal] (
    [AppraisalId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_AppraisalType] (
    [AppraisalTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Visible] bit
);

create table [p_BaseAnnex] (
    [BaseAnnexId] integer primary key,
    [Name] nvarchar,
    [ColTypeId] int,
    [SeqNo] int,
    [AllowDesign] bit,
    [status] int
);

create table [p_BaseAnnexLink] (
    [BaseAnnexLinkId] integer primary key,
    [BaseAnnexId] int,
    [ChildBaseAnnexId] int
);

create table [p_ChargesType] (
    [ChargesTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CoefficientHead] (
    [CoefficientHeadId] integer primary key,
    [AnnexId] int,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [ConstantId] int,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CoefficientItem] (
    [CoefficientItemId] integer primary key,
    [CoefficientHeadId] int,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [ConstantId] int,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ColHeading] (
    [ColHeadingId] integer primary key,
    [AnnexId] int,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ColType] (
    [ColTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Committee] (
    [CommitteeId] integer primary key,
    [OrgElementId] int,
    [AppraisalTypeId] int,
    [SecretaryEntry] bit,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [NoOfMembers] int
);

create table [p_CommitteeMember] (
    [CommitteeMemberId] integer primary key,
    [CommitteeId] int,
    [CommitteeMemberTypeId] int,
    [DesignationId] int,
    [EmployeeId] int,
    [JoinDate] datetime,
    [LeaveDate] datetime,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CommitteeMemberType] (
    [CommitteeMemberTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CompensationType] (
    [CompensationTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Constant] (
    [ConstantId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Contributor] (
    [ContributorId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ConstantId] int
);

create table [p_CreditCeiling] (
    [CreditCeilingId] integer primary key,
    [TargetMarketId] int,
    [Amount] decimal,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CreditPurposeType] (
    [CreditPurposeTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CreditTenor] (
    [CreditTenorId] integer primary key,
    [CreditTypeId] int,
    [ApplicableDate] datetime,
    [MinTenor] decimal,
    [MaxTenor] decimal,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_CreditType] (
    [CreditTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_document] (
    [DocumentId] integer primary key,
    [SchemePurposeId] int,
    [DocumentName] nvarchar,
    [Remarks] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnex] (
    [LoanAnnexId] integer primary key,
    [LoanCaseId] int,
    [AnnexId] int,
    [Caption] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnexCoefficientHead] (
    [LoanAnnexCoefficientHeadId] integer primary key,
    [LoanAnnexId] int,
    [CoefficientHeadId] int,
    [Caption] nvarchar,
    [SeqNo] int,
    [ConstantId] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnexCoefficientItem] (
    [LoanAnnexCoefficientItemId] integer primary key,
    [LoanAnnexCoefficientHeadId] int,
    [CoefficientItemId] int,
    [Caption] nvarchar,
    [SeqNo] int,
    [ConstantId] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnexColFormula] (
    [LoanAnnexColFormulaId] integer primary key,
    [LoanAnnexId] int,
    [SchemeContributorId] int,
    [LoanAnnexColHeadingId] int,
    [LoanAnnexPeriodicColId] int,
    [ChildSchemeContributorId] int,
    [ChildLoanAnnexColHeadingId] int,
    [ChildLoanAnnexPeriodicColId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnexColHeading] (
    [LoanAnnexColHeadingId] integer primary key,
    [LoanAnnexId] int,
    [ColHeadingId] int,
    [Caption] nvarchar,
    [SeqNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnexData] (
    [LoanAnnexDataId] integer primary key,
    [LoanAnnexCoefficientItemId] int,
    [LoanAnnexColHeadingId] int,
    [SchemeContributorId] int,
    [ScheduleSeqNo] int,
    [LoanAnnexData] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [LoanAnnexPeriodicColId] int
);

create table [p_LoanAnnexItemFormula] (
    [LoanAnnexItemFormulaId] integer primary key,
    [LoanAnnexId] int,
    [LoanAnnexColHeadingId] int,
    [SchemeContributorId] int,
    [LoanAnnexCoefficientItemId] int,
    [LoanAnnexPeriodicColId] int,
    [ChildLoanAnnexId] int,
    [ChildLoanAnnexColHeadingId] int,
    [ChildSchemeContributorId] int,
    [ChildLoanAnnexCoefficientItemId] int,
    [ChildLoanAnnexPeriodicColId] int,
    [ConstantValue] decimal,
    [OperatorId] int,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAnnexPeriodicCol] (
    [LoanAnnexPeriodicColId] integer primary key,
    [PeriodicColId] int,
    [LoanAnnexId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanAttachedDoc] (
    [LoanAttachedDocId] integer primary key,
    [LoanDocumentId] int,
    [Caption] nvarchar,
    [Remarks] nvarchar,
    [FileType] int,
    [FileImage] varbinary,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanCase] (
    [LoanCaseId] integer primary key,
    [SchemePurposeId] int,
    [ApplicantId] int,
    [OrgElementId] int,
    [LoanCaseNo] nvarchar,
    [ApplicationDate] datetime,
    [LoanAmount] decimal,
    [Tenor] int,
    [InterestRate] int,
    [GracePeriod] int,
    [Securities] nvarchar,
    [ScheduleId] int,
    [Remarks] nvarchar,
    [Status] int,
    [CapitalInvestment] decimal,
    [OperatingCapital] decimal,
    [OwnerContribution] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanCaseAppraisalStatus] (
    [LoanCaseAppraisalStatusId] integer primary key,
    [CommitteeId] int,
    [LoanCaseId] int,
    [AppraisalId] int,
    [TransactionDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanCaseFlow] (
    [LoanCaseFlowId] integer primary key,
    [LoanCaseId] int,
    [CommitteeId] int,
    [AppraisalTypeId] int,
    [TransactionDate] datetime,
    [GrpId] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [SeqNo] int
);

create table [p_LoanCaseMemberAppraisalStatus] (
    [LoanCaseMemberAppraisalStatusId] integer primary key,
    [CommitteeMemberId] int,
    [CommitteeId] int,
    [LoanCaseId] int,
    [AppraisalId] int,
    [TransactionDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [EmployeeId] int
);

create table [p_LoanCaseMemberStatus] (
    [LoanCaseMemberStatusId] integer primary key,
    [CommitteeMemberId] int,
    [LoanCaseFlowId] int,
    [AppraisalId] int,
    [TransactionDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [EmployeeId] int
);

create table [p_LoanCaseStatus] (
    [LoanCaseStatusId] integer primary key,
    [LoanCaseFlowId] int,
    [AppraisalId] int,
    [TransactionDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanCharges] (
    [LoanChargesId] integer primary key,
    [LoanTypeId] int,
    [ChargesTypeId] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanCompensation] (
    [LoanCompensationId] integer primary key,
    [LoanTypeId] int,
    [CompensationTypeId] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanDocument] (
    [LoanDocumentId] integer primary key,
    [LoanCaseId] int,
    [DocumentId] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanDocumentRate] (
    [LoanDocumentRateId] integer primary key,
    [LoanDocumentId] int,
    [CommitteeId] int,
    [Rate] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanPurpose] (
    [LoanPurposeId] integer primary key,
    [LoanPurposeTypeId] int,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanPurposeType] (
    [LoanPurposeTypeId] integer primary key,
    [LoanTypeId] int,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanTarget] (
    [LoanTargetId] integer primary key,
    [LoanTypeId] int,
    [TargetMarketId] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_LoanType] (
    [LoanTypeId] integer primary key,
    [CreditTypeId] int,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_MaxAllocation] (
    [MaxAllocationId] integer primary key,
    [LoanTypeId] int,
    [ApplicableDate] datetime,
    [Percentage] decimal,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_MaxApprovalLimit] (
    [MaxApprovalLimitId] integer primary key,
    [CommitteeId] int,
    [ApplicableDate] datetime,
    [Amount] decimal,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_MaxCreditAmount] (
    [MaxCreditAmountId] integer primary key,
    [CreditTypeId] int,
    [Amount] decimal,
    [ApplicableDate] datetime,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_MeetingFrequency] (
    [MeetingFrequencyId] integer primary key,
    [CommitteeId] int,
    [ApplicableDate] datetime,
    [Frequency] decimal,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Operator] (
    [OperatorId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_PeriodicCol] (
    [PeriodicColId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [PeriodicType] nvarchar,
    [SeqNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ProjectIncome] (
    [ProjectIncomeId] integer primary key,
    [LoanCaseId] int,
    [YearNo] int,
    [SalesRevenue] int,
    [CostOfSales] int,
    [GrossMargin] int,
    [OverHeadCost] int,
    [Surplus] int,
    [ReturnPercentage] int,
    [InvestmentPercentage] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Schedule] (
    [ScheduleId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_Scheme] (
    [SchemeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [FromDate] datetime,
    [ToDate] datetime,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_SchemeContributor] (
    [SchemeContributorId] integer primary key,
    [SchemeId] int,
    [ContributorId] int,
    [SeqNo] int,
    [ApplicableDate] datetime,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_SchemeDetails] (
    [SchemeDetailsId] integer primary key,
    [SchemeId] int,
    [CalFrequencyId] int,
    [SanctionAutorityId] int,
    [DisbursementAutorityId] int,
    [LoanChargesId] int,
    [CalculationTypeId] int,
    [InterestCompoundingFrequencyId] int,
    [InterestApplicationFrequencyId] int,
    [MinPeriod] int,
    [MaxPeriod] int,
    [MinSanctionAmount] decimal,
    [MaxSanctionAmount] decimal,
    [MinInterestRate] decimal,
    [MaxInterestRate] decimal,
    [RepayFrequencyId] int,
    [MaxMoratoriumPeriod] int,
    [IsSubsidyAllowed] bit,
    [InterestTypeId] int,
    [IsPostInttReceivable] bit,
    [IsMultipleDisbAllowed] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_SchemeOrg] (
    [SchemeOrgId] integer primary key,
    [SchemeId] int,
    [OrgElementId] int,
    [ApplicableDate] datetime,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_SchemePurpose] (
    [SchemePurposeId] integer primary key,
    [SchemeId] int,
    [LoanPurposeId] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_ShareHolder] (
    [ShareHolderId] integer primary key,
    [ApplicantId] int,
    [Name] nvarchar,
    [ShareValue] int,
    [PercentShare] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_SocietyMember] (
    [SocietyMemberId] integer primary key,
    [ApplicantId] int,
    [SocietyMemberTypeId] int,
    [Name] nvarchar,
    [Designation] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [Address4] nvarchar,
    [Address5] nvarchar,
    [PhoneNo1] nvarchar,
    [PhoneNo2] nvarchar,
    [PhoneNo3] nvarchar,
    [PhoneNo4] nvarchar,
    [Gender] int,
    [DOB] datetime,
    [Education] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_SocietyMemberType] (
    [SocietyMemberTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [SeqNo] int,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_TargetMarket] (
    [TargetMarketId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [p_TargetPurpose] (
    [TargetPurposeId] integer primary key,
    [TargetMarketId] int,
    [CreditPurposeTypeId] int,
    [Amount] decimal,
    [Remarks] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rbi_Statement1] (
    [StatementId] integer primary key,
    [BlockNo] int,
    [Caption] nvarchar,
    [ParentStatementId] int,
    [SequenceNo] int,
    [IsBold] int,
    [IsFormula] int,
    [ParamValue] nvarchar
);

create table [rbi_Statement10] (
    [StatementId] integer primary key,
    [BlockNo] int,
    [Caption] nvarchar,
    [ParentStatementId] int,
    [SequenceNo] int,
    [IsBold] int,
    [IsFormula] int,
    [ParamValue] nvarchar,
    [RiskWeightPercentage] decimal
);

create table [rbi_Statement2] (
    [StatementId] integer primary key,
    [BlockNo] int,
    [Caption] nvarchar,
    [ParentStatementId] int,
    [SequenceNo] int,
    [IsBold] int,
    [IsFormula] int,
    [ParamValue] nvarchar
);

create table [rbi_Statement4] (
    [StatementId] integer primary key,
    [BlockNo] int,
    [Caption] nvarchar,
    [ParentStatementId] int,
    [SequenceNo] int,
    [IsBold] int,
    [IsFormula] int,
    [ParamValue] nvarchar
);

create table [rbi_Statement5] (
    [StatementId] integer primary key,
    [BlockNo] int,
    [Caption] nvarchar,
    [ParentStatementId] int,
    [SequenceNo] int,
    [IsBold] int,
    [IsFormula] int,
    [ParamValue] nvarchar
);

create table [rbi_Statement6] (
    [StatementId] integer primary key,
    [BlockNo] int,
    [Caption] nvarchar,
    [ParentStatementId] int,
    [SequenceNo] int,
    [IsBold] int,
    [IsFormula] int,
    [ParamValue] nvarchar
);

create table [rbi_StatementMaster] (
    [StatementMasterId] integer primary key,
    [Caption] nvarchar,
    [IsActive] bit
);

create table [re_Account] (
    [AccountId] integer primary key,
    [BankName] nvarchar,
    [BranchName] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [AccountNumber] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_Balance] (
    [BalanceId] integer primary key,
    [AccountId] int,
    [ReconciliationDate] datetime,
    [OurLedgerAmount] decimal,
    [TheirLedgerAmount] decimal,
    [IsOpening] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_Code] (
    [CodeId] integer primary key,
    [MainCode] nvarchar,
    [SubCode] nvarchar,
    [Description] nvarchar,
    [Param1] nvarchar,
    [Param2] nvarchar,
    [CodeLogic] nvarchar,
    [IsActive] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_OLedger] (
    [OLedgerId] integer primary key,
    [TransactionDate] datetime,
    [AccountId] int,
    [TransactionModeId] int,
    [TransactionTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Narration] nvarchar,
    [TransactionAmount] decimal,
    [IsReconciled] bit,
    [ReconciliationDate] datetime,
    [TLedgerId] int,
    [ProcessTypeId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_OutPutType] (
    [OPTypeId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [FirstLedger] nvarchar,
    [FirstTransactionTypeId] int,
    [SecondLedger] nvarchar,
    [SecondTransactionTypeId] int,
    [Remarks] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_Owner] (
    [OwnerId] integer primary key,
    [Name] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [StartDate] datetime,
    [AMCExpiryDate] datetime
);

create table [re_ProcessTypeMatchCriteria] (
    [ProcessTypeMatchCriteriaId] integer primary key,
    [ProcessTypeId] int,
    [TransactionModeId] bit,
    [TransactionTypeId] bit,
    [InstrumentNumber] bit,
    [InstrumentDate] bit,
    [TransactionAmount] bit,
    [Narration] bit,
    [DisplayMsg] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_TLedger] (
    [TLedgerId] integer primary key,
    [TransactionDate] datetime,
    [AccountId] int,
    [TransactionModeId] int,
    [TransactionTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Narration] nvarchar,
    [TransactionAmount] decimal,
    [IsReconciled] bit,
    [OLedgerId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [re_User] (
    [UserId] integer primary key,
    [UserName] nvarchar,
    [LoginId] nvarchar,
    [Password] nvarchar,
    [IsActive] bit
);

create table [rp_BankSavingPercentage] (
    [PercentId] integer primary key,
    [ReportId] int,
    [ReportItemCode] nvarchar,
    [GroupId] int,
    [GroupCode] nvarchar,
    [ApplicableDate] datetime,
    [PercentageType] nvarchar,
    [PercentageValue] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_CalculateBalances] (
    [CalBalId] integer primary key,
    [Code] nvarchar,
    [BalanceType] nvarchar
);

create table [rp_EmployeeCount] (
    [EmployeeCountId] integer primary key,
    [ReportDate] datetime,
    [EmployeeCount] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_ExcelReportConfig] (
    [ExcelReportConfigId] integer primary key,
    [ReportId] int,
    [Code] nvarchar,
    [Description] nvarchar,
    [SheetNumber] int,
    [RowNumber] int,
    [ColumnNumber] int,
    [CalcSequence] int,
    [Percentage] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [spname] nvarchar,
    [outputparamname] nvarchar,
    [param1] nvarchar,
    [divFactor] int,
    [isAbsolute] bit
);

create table [rp_ExcelReportConfig_temp] (
    [ExcelReportConfigId] int,
    [ReportId] int,
    [Code] nvarchar,
    [Description] nvarchar,
    [SheetNumber] int,
    [RowNumber] int,
    [ColumnNumber] int,
    [CalcSequence] int,
    [Percentage] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [spname] nvarchar,
    [outputparamname] nvarchar,
    [param1] nvarchar,
    [divFactor] int,
    [isAbsolute] bit
);

create table [rp_GroupAccountHeadMapping] (
    [GroupAccountHeadMappingId] integer primary key,
    [GroupId] int,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_GroupMappwithCalculateBalance] (
    [GroupMapbalId] integer primary key,
    [GroupId] int,
    [CalBalId] int,
    [IsAbsolute] bit,
    [CreatedOn] datetime,
    [CreatedBy] int,
    [LastModifiedOn] datetime,
    [LastModifiedBy] int
);

create table [rp_Groups] (
    [GroupId] integer primary key,
    [ParentGroupId] int,
    [GroupCode] nvarchar,
    [GroupName] nvarchar,
    [SequenceNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_MappedRatioFormulaToGroup] (
    [GroupRatioFormulaId] integer primary key,
    [GroupId] int,
    [RatioFormulaBuilderId] int,
    [CreatedOn] datetime,
    [CreatedBy] int,
    [LastModifyOn] datetime,
    [LastModifiedBy] int
);

create table [rp_MapRatioFormulaToGroup] (
    [GroupRatioFormulaId] integer primary key,
    [GroupId] int,
    [RatioFormulaBuilderId] int,
    [CreatedOn] datetime,
    [CreatedBy] int,
    [LastModifyOn] datetime,
    [LastModifiedBy] int
);

create table [rp_ReportDesign] (
    [ReportId] integer primary key,
    [ParentReportId] int,
    [ReportItemCode] nvarchar,
    [ReportItemName] nvarchar,
    [SequenceNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ExcelFilePath] nvarchar,
    [IsDisclosure] bit,
    [SpName] nvarchar,
    [OutputParamName] nvarchar,
    [Param1] nvarchar,
    [Param2] nvarchar,
    [Param3] nvarchar,
    [Formula] nvarchar,
    [FormulaEvalSeq] int,
    [DivFactor] int
);

create table [rp_ReportGroupMapping] (
    [ReportGroupMappingId] integer primary key,
    [ReportId] int,
    [GroupId] int,
    [SequenceNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_ReportGrpNotesMapping] (
    [ReportGrpNotesMappingId] integer primary key,
    [ExcelReportConfigId] int,
    [NotesId] int,
    [GroupId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_ReportItemGroupsMapping] (
    [ReportItemsGroupId] integer primary key,
    [ReportId] int,
    [GroupId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [rp_Reports] (
    [ReportId] integer primary key,
    [ReportName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [r_RatioFormula] (
    [RatioFormulaId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Caption] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [r_RatioFormulaAccountHead] (
    [RatioFormulaAccountHeadId] integer primary key,
    [RatioFormulaId] int,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [r_RatioFormulaBuilder] (
    [RatioFormulaBuilderId] integer primary key,
    [GroupCodeId] int,
    [Name] nvarchar,
    [Caption] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [r_RatioFormulaBuilderChild] (
    [RatioFormulaBuilderChildId] integer primary key,
    [RatioFormulaBuilderId] int,
    [OperatorId] int,
    [BTCodeId] int,
    [RatioFormulaId] int,
    [ConstantValue] decimal,
    [SeqNo] int
);

create table [r_RatioFormulaChild] (
    [RatioFormulaChildId] integer primary key,
    [RatioFormulaId] int,
    [ApplicableDate] datetime,
    [FormulaValue] decimal
);

create table [sh_Caste] (
    [CasteId] integer primary key,
    [CasteCode] nvarchar,
    [CasteName] nvarchar,
    [CategoryId] int
);

create table [sh_CompanyProfile] (
    [CompanyProfileId] integer primary key,
    [BankName] nvarchar,
    [Address] nvarchar,
    [City] nvarchar,
    [PhoneNo] nvarchar,
    [Email] nvarchar,
    [OnlineDate] datetime
);

create table [sh_DividendCalculation] (
    [DividendCalculationId] integer primary key,
    [MemberId] int,
    [FinancialYearId] int,
    [Product] nvarchar,
    [Dividend] nvarchar,
    [PaidOn] datetime,
    [ScrollNo] int,
    [PaidUnPaid] nvarchar,
    [Post] nvarchar
);

create table [sh_DividendCalculationMethod] (
    [DividendCalculationMethodId] integer primary key,
    [FinancialYearId] int,
    [DividendPercentage] int,
    [Method] bit
);

create table [sh_FinancialYear] (
    [FinancialYearId] integer primary key,
    [FinancialYear] nvarchar,
    [StartDate] datetime,
    [EndDate] datetime
);

create table [sh_Joint] (
    [JointId] integer primary key,
    [MemberId] int,
    [JointName] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [Age] int
);

create table [sh_Member] (
    [MemberId] integer primary key,
    [MemberNo] int,
    [RegistrationNo] int,
    [SocietyName] nvarchar,
    [FirstName] nvarchar,
    [MiddleName] nvarchar,
    [LastName] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [City] nvarchar,
    [PhoneNo] nvarchar,
    [PinNo] nvarchar,
    [FaxNo] nvarchar,
    [Gender] int,
    [BloodGroup] nvarchar,
    [Religion] nvarchar,
    [Email] nvarchar,
    [BirthDate] datetime,
    [ResolNo] int,
    [ResolDate] datetime,
    [ApplicationDate] datetime,
    [RegistrationDate] datetime,
    [MembershipDate] datetime,
    [MemberType] int,
    [CategoryId] int,
    [CasteId] int,
    [Occupation] int,
    [Branch] int,
    [Class] int,
    [UserId] int,
    [EnteredBy] int,
    [PassedBy] int,
    [Status] int
);

create table [sh_Nominee] (
    [NomineeId] integer primary key,
    [MemberId] int,
    [NomineeName] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [Age] int,
    [Relation] int
);

create table [sh_ParameterSetting] (
    [ParameterSettingId] integer primary key,
    [MainCode] nvarchar,
    [SubCode] nvarchar,
    [Description] nvarchar,
    [Param1] nvarchar,
    [Param2] nvarchar
);

create table [sh_ShareTransactionLedger] (
    [ShareTransactionId] integer primary key,
    [MemberId] int,
    [TransactionDate] datetime,
    [CertificateNo] int,
    [CertificateDate] datetime,
    [DistFromNo] int,
    [DistUptoNo] int,
    [TotalShare] int,
    [Balance] decimal,
    [TrType] nvarchar,
    [Mode] nvarchar,
    [ResolNo] int,
    [ResolDate] datetime,
    [UserId] int,
    [EnteredBy] int,
    [Passedby] int,
    [TransactionFlag] nvarchar
);

create table [sh_User] (
    [UserId] integer primary key,
    [UserName] nvarchar,
    [LoginId] nvarchar,
    [Password] nvarchar,
    [StartDate] datetime,
    [IsActive] bit,
    [Level] int
);

create table [sms_buffer] (
    [bufferId] integer primary key,
    [phoneNo] nvarchar,
    [message] nvarchar,
    [noOfAttempts] int
);

create table [sms_log] (
    [logId] integer primary key,
    [phoneNo] decimal,
    [message] nvarchar,
    [entrytime] datetime,
    [isFailed] bit
);

create table [sms_registeredAccount] (
    [RegisteredAccountId] integer primary key,
    [AccountId] int,
    [MobileNo] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [sms_tag] (
    [Tag] nvarchar,
    [Description] nvarchar
);

create table [st_ReportDesign] (
    [ReportId] integer primary key,
    [ParentReportId] int,
    [ReportItemCode] nvarchar,
    [ReportItemName] nvarchar,
    [SequenceNo] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [sysFKeysTable] (
    [foreign_key_name] nvarchar,
    [keycnt] smallint,
    [foreign_table] nvarchar,
    [foreign_column_1] nvarchar,
    [foreign_column_2] nvarchar,
    [primary_table] nvarchar,
    [primary_column_1] nvarchar,
    [primary_column_2] nvarchar
);

create table [sys_CurrencyFactorLog] (
    [CurrencyFactorLogId] integer primary key,
    [CurrencyCode] nvarchar,
    [FromDate] datetime,
    [ToDate] datetime,
    [depositFactor] decimal,
    [WithdrawlFactor] decimal
);

create table [sys_CurrencyTable] (
    [CurrencyCode] nvarchar,
    [CountryCode] nvarchar,
    [Country] nvarchar,
    [Symbol] nvarchar,
    [UnicodeHex] nvarchar,
    [UnicodeDecimal] nvarchar,
    [LastFactorUpdated] datetime,
    [depositFactor] decimal,
    [WithdrawlFactor] decimal
);

create table [sys_Messages] (
    [MessageId] integer primary key,
    [MessageName] nvarchar,
    [MessageNumber] int,
    [ClassName] nvarchar,
    [Message] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [s_AllowanceCalculation] (
    [AllowanceCalculationid] integer primary key,
    [EntryDate] datetime,
    [AllowanceDeductionID] int,
    [T_AlownacelDeductionId] int,
    [WithEffectFrom] datetime,
    [Percentage] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_AllowanceDeduction] (
    [AllowanceDeductionID] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [Sequence] int,
    [Type] nvarchar,
    [Status] bit,
    [OffPayroll] bit,
    [Nature] nvarchar,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [Limit] decimal
);

create table [s_CooperativeConfiguration] (
    [CoopertiveconfigurationID] integer primary key,
    [CoopertiveId] int,
    [EmployeeId] int,
    [SavingAmount] decimal,
    [FromDate] datetime,
    [ToDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_CooperativeMast] (
    [CoopertiveID] integer primary key,
    [CoopertiveDescription] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_DesignationWiseSlab] (
    [DesignationWiseSlabId] integer primary key,
    [DesignationID] int,
    [StepId] int,
    [AllowanceDeductionID] int,
    [Amount] decimal,
    [WithEffectFrom] datetime,
    [GovtG_L] nvarchar,
    [Scale] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [entrydate] datetime,
    [OrgElementId] int
);

create table [s_EmployeeConfiguration] (
    [EmployeeConfigurationID] integer primary key,
    [EmployeeID] int,
    [EntryDate] datetime,
    [AllowanceDeductionID] int,
    [Amount] decimal,
    [WithEffectFrom] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_LeaveDeduction] (
    [LeaveConfigurationId] integer primary key,
    [LeaveTypeId] int,
    [AllowanceDeductionId] int,
    [DivisibleBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_Loan] (
    [LoanID] integer primary key,
    [LoanDescription] nvarchar,
    [AllowanceDeductionId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_LoanConfiguration] (
    [loanconfigurationId] integer primary key,
    [LoanId] int,
    [EmployeeId] int,
    [TotalAmount] decimal,
    [PrincipalAmount] decimal,
    [InterestAmount] decimal,
    [Source] nvarchar,
    [EMI] decimal,
    [Period] int,
    [StartingDate] datetime,
    [ToDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [totalinterestamount] decimal,
    [accountHeadid] int,
    [WithEffectFrom] datetime,
    [EntryDate] datetime
);

create table [s_Relief] (
    [ReliefId] integer primary key,
    [Description] nvarchar,
    [WithEffectFrom] datetime,
    [Amount] decimal,
    [AllowanceDeductionId] int,
    [Percentage] decimal,
    [MaximumAmount] decimal,
    [MultipleFactor] int,
    [TypeOfRelief] nvarchar,
    [Tougle] nvarchar,
    [HigherLower] nvarchar,
    [TypeOfMultipleFactor] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [EntryDate] datetime
);

create table [s_ReliefDetails] (
    [ReliefDetailId] integer primary key,
    [EmployeeId] int,
    [AllowanceDeductionId] int,
    [Amount] decimal,
    [ReliefId] int,
    [MutipleFactor] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_Salary] (
    [SalaryId] integer primary key,
    [SalaryDate] datetime,
    [NetPay] decimal,
    [EmployeeId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime,
    [TaxAmount] decimal
);

create table [s_SalaryDetail] (
    [SalaryDetailId] integer primary key,
    [SalaryId] int,
    [AllowanceDeductionID] int,
    [AllowanceDeductionamount] decimal,
    [LoanConfigurationId] int,
    [TaxAmount] decimal,
    [OtherReliefTaxamt] decimal,
    [CoopertiveconfigurationID] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_TaxRates] (
    [TaxRateId] integer primary key,
    [withEffectFrom] datetime,
    [ChargeableIncomeFrom] decimal,
    [ChargeableIncomeTo] decimal,
    [TaxRate] decimal,
    [CalculatedAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [s_TaxReliefs] (
    [TaxReliefId] integer primary key,
    [AllowanceDeductionId] int,
    [Percentage] decimal,
    [Condition] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [t1] (
    [RowId] int,
    [GroupTitle] nvarchar,
    [ColumnName] nvarchar,
    [Amount] decimal,
    [ColumnOrder] int
);

create table [tempHead] (
    [AccountHeadId] int,
    [ParentAccountHeadId] int,
    [HeadName] nvarchar
);

create table [tempTable] (
    [VarValue] nvarchar
);

create table [t_Appraisal] (
    [AppraisalId] integer primary key,
    [TrainingScheduleId] int,
    [AppraisalParameterId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_AppraisalData] (
    [AppraisalDataId] integer primary key,
    [TrainingNominationId] int,
    [ParameterOptionId] int,
    [AppraisalParameterId] int,
    [OnDate] datetime,
    [Text] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_AppraisalOption] (
    [t_AppraisalOptionId] integer primary key,
    [Description] nvarchar,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_AppraisalParameter] (
    [AppraisalParameterId] integer primary key,
    [Description] nvarchar,
    [IsTextField] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_BudgetHead] (
    [budgetHeadId] integer primary key,
    [HeadName] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_Consultant] (
    [ConsultantId] integer primary key,
    [Name] nvarchar,
    [PromotorName] nvarchar,
    [TitleOfProposal] nvarchar,
    [Experience] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_Course] (
    [CourseId] integer primary key,
    [Code] nvarchar,
    [Name] nvarchar,
    [ShortName] nvarchar,
    [CourseTypeId] int,
    [Status] int,
    [StatusDate] datetime,
    [IsSysEntry] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_CourseAppDecision] (
    [CourseAppDecisionId] integer primary key,
    [CourseApplicationId] int,
    [EffectiveDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_CourseApplication] (
    [CourseApplicationId] integer primary key,
    [EmployeeId] int,
    [CourseId] int,
    [ApplicationDate] datetime,
    [Reason] nvarchar,
    [IsApproved] bit,
    [Remarks] nvarchar,
    [IsConsidered] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_CourseBudget] (
    [CourseBudgetId] integer primary key,
    [CourseApplicationId] int,
    [BudgetHeadId] int,
    [ProposedAmount] decimal,
    [ApprovedAmount] decimal,
    [ApplicantRemarks] nvarchar,
    [AuthorityRemarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_CourseType] (
    [CourseTypeId] integer primary key,
    [Name] nvarchar,
    [ShortName] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_Institution] (
    [InstitutionId] integer primary key,
    [Name] nvarchar,
    [Address1] nvarchar,
    [Address2] nvarchar,
    [Address3] nvarchar,
    [Status] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_ParameterOption] (
    [ParameterOptionId] integer primary key,
    [AppraisalParamenterId] int,
    [AppraisalOptionId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_ParticipantDesignation] (
    [t_ParticipantDesignationId] integer primary key,
    [ParticipantLevelId] int,
    [DesignationId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_ParticipantLevel] (
    [ParticipantLevelId] integer primary key,
    [ParticipantLevel] nvarchar,
    [RestrictByDesignation] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_TrainingAttendance] (
    [TrainingAttendanceId] integer primary key,
    [TrainingNominationId] int,
    [AttendanceDate] datetime,
    [IsPresent] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [t_TrainingNomination] (
    [TrainingNominationId] integer primary key,
    [TrainingScheduleId] int,
    [CourseApplicationId] int,
    [EmployeeId] int,
    [IsCompleted] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PerDiem] decimal,
    [Transport] decimal
);

create table [t_TrainingSchedule] (
    [TrainingScheduleId] integer primary key,
    [CourseId] int,
    [DateFrom] datetime,
    [DateTo] datetime,
    [NoOfParticipants] int,
    [ParticipantLevelId] int,
    [Venue] nvarchar,
    [IsCompleted] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_AcClosingTemplate] (
    [AcClosingTemplateId] integer primary key,
    [TransactionType] int,
    [AccountType] int,
    [CategoryDescription] nvarchar,
    [MappedAcHeadId] int,
    [ProcedureName] nvarchar,
    [IsSysEntry] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [x_AccountBalancing] (
    [AccountBalancingId] integer primary key,
    [AccountId] int,
    [AccountHeadId] int,
    [AccountNumber] int,
    [Name] nvarchar,
    [LotNumber] int,
    [Balance] decimal,
    [LastTransactionDate] datetime,
    [InterestAmount] decimal,
    [CurrentInterest] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_AgentClientAccountCloseMapping] (
    [AgentClientAccountCloseMappingId] integer primary key,
    [AgentClientId] int,
    [TransactionId] int,
    [InterestAmount] decimal,
    [PenaltyAmount] decimal,
    [AmountCash] decimal,
    [AmountTransfer] decimal,
    [AccountIdToTransfer] int,
    [AccountHeadId] int,
    [AccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [TransactionDate] datetime,
    [PendingTrfAmount] decimal
);

create table [x_AgentDepositGroup] (
    [AgentDepositGroupId] integer primary key,
    [LedgerGroupId] int,
    [TransactionNo] int,
    [TransactionDate] datetime,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [TransactionFromdate] datetime,
    [transactionTodate] datetime,
    [Ledgerid] int,
    [DrLedgerId] int
);

create table [x_BackDatedEntry] (
    [BackDatedEntryId] integer primary key,
    [TransactionDate] datetime,
    [AccountHeadId] int,
    [Amount] decimal,
    [TransactionType] bit,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_BackDatedEntryTransfer] (
    [BackDatedEntryTransferId] integer primary key,
    [TransactionDate] datetime,
    [TransactionAmount] decimal,
    [DebitAccountHeadId] int,
    [DebitAccountId] int,
    [CreditAccountHeadId] int,
    [CreditAccountId] int,
    [Remarks] nvarchar,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_Batch] (
    [BatchId] integer primary key,
    [BatchNumber] int,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_BatchTemplate] (
    [BatchTemplateId] integer primary key,
    [BatchNumber] int,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_BatchTransaction] (
    [BatchTransactionId] integer primary key,
    [BatchId] int,
    [AccountId] int,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassFlag] bit,
    [ChequeNumber] nvarchar,
    [ChequeDate] datetime,
    [ChequePaidTo] nvarchar,
    [OrgElementId] int,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [isHostEntry] bit,
    [isManyToMany] bit,
    [InstrumentTypeId] int,
    [InstrumentId] int,
    [OtherReceivableId] int
);

create table [x_BatchTransactionTemplate] (
    [BatchTransactionTemplateId] integer primary key,
    [BatchTemplateId] int,
    [AccountId] int,
    [AccountHeadId] int,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [isHostEntry] bit,
    [Remarks] nvarchar
);

create table [x_BillCollection] (
    [BillCollectionId] integer primary key,
    [DemandDraftId] int,
    [BillNo] int,
    [DateOfReceipt] datetime,
    [InstrumentTypeId] int,
    [InstrumentDate] datetime,
    [InstrumentNo] nvarchar,
    [AccountId] int,
    [SentOn] datetime,
    [DrawnBank] nvarchar,
    [CollectingBank] nvarchar,
    [Place] nvarchar,
    [Amount] decimal,
    [RealisedAmount] decimal,
    [Postage] decimal,
    [OurCommission] decimal,
    [ServiceCharges] decimal,
    [OtherCharges] decimal,
    [IsRealised] bit,
    [RealisationDate] datetime,
    [IsReturned] bit,
    [ReturnDate] datetime,
    [ReturnCode] int,
    [PassFlag] bit,
    [IBCOBCFlag] bit,
    [DebitAccountId] int,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_BillCollectionDetail] (
    [BillCollectionDetailId] integer primary key,
    [BillCollectionId] int,
    [TransactionId] int,
    [LedgerId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_BillPurchase] (
    [BillPurchaseId] integer primary key,
    [BillCollectionId] int,
    [ClearingTransactionId] int,
    [PurchaseAmount] decimal,
    [IsCommisionOrInterest] bit,
    [AmountCharge] decimal,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [LoanAccountId] int,
    [BillPurchaseDate] datetime
);

create table [x_BookBalATSetting] (
    [BookBalATSettingId] integer primary key,
    [CodeId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashExchange] (
    [CashExchangeId] integer primary key,
    [CashierId] int,
    [TreasuryId] int,
    [AmountOfExchange] decimal,
    [ExchangeDateTime] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashExchangeDetail] (
    [CashExchangeDetailId] integer primary key,
    [CashExchangeId] int,
    [DenominationId] int,
    [ReceiptQuantity] int,
    [PaymentQuantity] int,
    [Createdby] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashierOpening] (
    [CashierOpeningId] integer primary key,
    [CashierId] int,
    [DenominationId] int,
    [OrgElementId] int,
    [Quantity] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashierScroll] (
    [CashierScrollId] integer primary key,
    [OrgElementId] int,
    [CashierId] int,
    [TransactionNumber] int,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashierScrollDetail] (
    [CashierScrollDetailId] integer primary key,
    [CashierScrollId] int,
    [DenominationId] int,
    [Quantity] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashierScrollDetailHistory] (
    [CashierScrollDetailHistoryId] integer primary key,
    [CashierScrollHistoryId] int,
    [DenominationId] int,
    [Quantity] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashierScrollHistory] (
    [CashierScrollHistoryId] integer primary key,
    [OrgElementId] int,
    [CashierId] int,
    [TransactionNumber] int,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CashInHandLedger] (
    [CashInHandLedgerId] integer primary key,
    [OrgElementId] int,
    [CashInHandLedgerDate] datetime,
    [OpeningBalance] decimal,
    [DebitAmount] decimal,
    [CreditAmount] decimal,
    [ClosingBalance] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CCBalanceHistory] (
    [CCBalanceHistoryId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [Balance] decimal,
    [BalanceDate] datetime,
    [ActualProduct] decimal,
    [ExcessProduct] decimal,
    [InterestRate] decimal,
    [PenalInterestRate] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_CCProduct] (
    [CCProductId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [ActualProduct] decimal,
    [ExcessProduct] decimal,
    [InterestAmount] decimal,
    [FromDate] datetime,
    [ToDate] datetime,
    [Posted] bit,
    [Receivable] int,
    [CurrentInterest] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [InterestRate] decimal,
    [PenalInterestRate] decimal,
    [PenalInterestAmount] decimal,
    [AfterExpiryProduct] decimal,
    [AfterExpiryInterestAmount] decimal,
    [doPostInterest] bit,
    [CalculationFromDate] datetime,
    [CalculationToDate] datetime
);

create table [x_ChargeForAverageMinimumBalance] (
    [ChargeForAverageMinimumBalanceId] integer primary key,
    [ChargeForAverageMinimumBalanceHistoryId] int,
    [AccountId] int,
    [Balance] decimal,
    [LedgerId] int,
    [IsCloseAccountIfZeroBalance] bit,
    [Posted] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ChargeForAverageMinimumBalanceHistory] (
    [ChargeForAverageMinimumBalanceHistoryId] integer primary key,
    [AccountHeadId] int,
    [Charge] decimal,
    [FromDate] datetime,
    [ToDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ChargeForMinimumBalanceProvision] (
    [ChargeForMinimumBalanceProvisionId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [Balance] decimal,
    [MinimumBalance] decimal,
    [Occurance] int,
    [Charge] decimal,
    [FromDate] datetime,
    [TODate] datetime,
    [IsCloseAccountIfZeroBalance] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ChargesProvision] (
    [ChargesProvisionId] integer primary key,
    [ServiceId] int,
    [AccountId] int,
    [ChargeAmount] decimal,
    [ServiceTax] decimal,
    [IsPosted] bit,
    [FromDate] datetime,
    [ToDate] datetime,
    [Param1] nvarchar,
    [Param2] nvarchar,
    [Param3] nvarchar,
    [Param4] nvarchar,
    [Isconsider] bit,
    [Remark] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifyBy] int,
    [LastModifiedOn] datetime
);

create table [x_ChequeBook] (
    [ChequeBookId] integer primary key,
    [AccountTypeId] int,
    [AccountId] int,
    [EmployeeId] int,
    [ChequeBookNumber] int,
    [NumberOfLeaves] int,
    [StartingNumber] int,
    [IssueDate] datetime,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Amount] decimal
);

create table [x_ChequeBookCharges] (
    [ChequeBookChargesId] integer primary key,
    [AccountHeadId] int,
    [AccountHeadIdMapped] int,
    [Charges] decimal,
    [IsPerLeafCharge] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ChequeBookDetails] (
    [ChequeBookDetailId] integer primary key,
    [ChequeBookId] int,
    [ChequeNumber] int,
    [TransactionDate] datetime,
    [ChequeDate] datetime,
    [ChequeAmount] decimal,
    [ChequeStatus] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsPrinting] bit
);

create table [x_ChequeReturnReason] (
    [ChequeReturnReasonId] integer primary key,
    [Code] nvarchar,
    [Reason] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Param1] nvarchar
);

create table [x_ChequeStopPaymentDetails] (
    [ChequeStopPaymentId] integer primary key,
    [ChequeBookDetailId] int,
    [StopDate] datetime,
    [RevertDate] datetime,
    [Remarks] nvarchar,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [RevertPassedBy] int,
    [ChequeDate] datetime,
    [ChequeAmount] decimal,
    [TransactionId] int
);

create table [x_ChestCashierLedger] (
    [ChestCashierLedgerId] integer primary key,
    [OrgElementId] int,
    [CashierId] int,
    [TransactionNumber] int,
    [TransactionDate] datetime,
    [TransactionType] bit,
    [TransactionAmount] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [AccountHeadId] int,
    [accountId] int
);

create table [x_ChestCashierLedgerDetail] (
    [ChestCashierLedgerDetailId] integer primary key,
    [ChestCashierLedgerId] int,
    [DenominationId] int,
    [Quantity] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifedOn] datetime
);

create table [x_ChestOpening] (
    [ChestOpeningId] integer primary key,
    [OrgElementId] int,
    [DenominationId] int,
    [Quantity] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ClearingLot] (
    [ClearingLotId] integer primary key,
    [LotCreationdate] datetime,
    [LotCreditDate] datetime,
    [ClearingType] int,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ClearingTransaction] (
    [ClearingTransactionId] integer primary key,
    [ClearingLotId] int,
    [ClearingScrollNumber] int,
    [TransactionId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [BankListId] int,
    [BranchListId] int,
    [Remarks] nvarchar,
    [InstrumentTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Amount] decimal,
    [IsCleared] bit,
    [IsReturned] bit,
    [EnteredBy] int,
    [PassedBy] int,
    [ClearedOrReturnedOrRevertedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [TransactionDate] datetime,
    [MicrCodeId] int
);

create table [x_ClientTrfLoanAcTran] (
    [ClientTrfLoanAcTranId] integer primary key,
    [AgentId] int,
    [LoanAccountId] int,
    [AgentClientId] int,
    [IsTrfFullBal] bit,
    [LeaveMinBal] decimal,
    [FixedAmount] decimal,
    [TransferAmount] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [PassedOn] datetime,
    [Source] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ConsolidatedLoanAnalysis] (
    [NPAMasterId] int,
    [ClassificationOfAssets] nvarchar,
    [NoOfAccounts] int,
    [AmountOutstanding] decimal,
    [PerOfCol3ToTotal] decimal,
    [ProvReqToMadePer] decimal,
    [ProvReqToMadeAmt] decimal,
    [ExistProvAtTheBegOfYear] decimal,
    [ProvMadeDuringTheYear] decimal,
    [TotalProvAtTheEndOfYear] decimal,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [ModifiedBy] int,
    [ModifiedOn] datetime
);

create table [x_CutOffLnCcOdRecovery] (
    [CutOffLnCcOdRecoveryId] integer primary key,
    [AccountId] int,
    [CutOffDate] datetime,
    [RecoveryAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DailyClientBatchTrans] (
    [DailyClientBatchTransId] integer primary key,
    [BatchNumber] int,
    [AccountId] int,
    [AgentClientId] int,
    [AccountHeadId] int,
    [TransactionDate] datetime,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [OrgElementId] int,
    [Remarks] nvarchar,
    [PassFlag] int,
    [IsHostEntry] bit,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DailyDepositLedger] (
    [DailyDepositLedgerId] integer primary key,
    [DailyAgentId] int,
    [DailyAgentAccountId] int,
    [TransactionDate] datetime,
    [TransactionAmount] decimal,
    [Remarks] nvarchar,
    [TransactionType] bit,
    [Mode] int,
    [OrgElementId] int,
    [Balance] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DailyDepositProduct] (
    [DailyDepositProductId] integer primary key,
    [AgentId] int,
    [AgentClientId] int,
    [InterestRate] decimal,
    [ProductAmount] decimal,
    [InterestAmount] decimal,
    [doPost] bit,
    [isPosted] bit,
    [MinimumInterestAmount] decimal,
    [FromDate] datetime,
    [ToDate] datetime,
    [EnteredBy] int,
    [Remarks] nvarchar,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DailyDepositTransaction] (
    [DailyDepositTransactionId] integer primary key,
    [DailyAgentId] int,
    [DailyAgentAccountId] int,
    [TransactionAmount] decimal,
    [TransactionDate] datetime,
    [Mode] int,
    [TransactionType] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DailyTransferClient] (
    [DailyTransferClientId] integer primary key,
    [AgentClientId] int,
    [TransferToAgentClientId] int,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransaction] int,
    [TransactionDate] datetime,
    [Narration] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DDCommissionSlab] (
    [DDCommissionSlabId] integer primary key,
    [AccountHeadId] int,
    [FromAmount] decimal,
    [ToAmount] decimal,
    [Factor] decimal,
    [Commission] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DeletedTransaction] (
    [DeletedTransactionId] integer primary key,
    [TransactionId] int,
    [AccountId] int,
    [TokenNumber] int,
    [TransactionDate] datetime,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [UserName] nvarchar,
    [PassFlag] int,
    [ContraTransactionNumber] int,
    [ChequeNumber] nvarchar,
    [ChequeDate] datetime,
    [ChequePaidTo] nvarchar,
    [OrgElementId] int,
    [AccountHeadId] int,
    [CashierId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [slipnumber] int
);

create table [x_DemandDraft] (
    [DemandDraftId] integer primary key,
    [TransactionDate] datetime,
    [ModeOfTransaction] int,
    [BranchName] nvarchar,
    [DDNumber] int,
    [DDAmount] decimal,
    [OurCommission] decimal,
    [TheirCommission] decimal,
    [ServiceCharges] decimal,
    [Postage] decimal,
    [OtherCharges] decimal,
    [MadeBy] nvarchar,
    [InFavourOf] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [RealisedFlag] bit,
    [AccountId] int,
    [AccountHeadId] int,
    [DebitAccountHeadId] int,
    [DebitAccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [DemandDraftPayOrderInstrumentId] int,
    [BankListId] int,
    [IsDiscarded] bit,
    [IsPrinted] bit,
    [ChequeBookDetailId] int
);

create table [x_DemandDraftAccountHead] (
    [DemandDraftAccountHeadId] integer primary key,
    [AccountHeadId] int,
    [DoValidate] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DemandDraftDetail] (
    [DemandDraftDetailId] integer primary key,
    [DemandDraftId] int,
    [TransactionId] int,
    [LedgerId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DemandDraftPayable] (
    [DemandDraftPayableId] integer primary key,
    [DemandDraftDate] datetime,
    [CreditTransactionDate] datetime,
    [DebitTransactionDate] datetime,
    [AccountHeadId] int,
    [BankListId] int,
    [BranchListId] int,
    [InstrumentNumber] int,
    [Amount] decimal,
    [OurCommission] decimal,
    [OtherBankCommission] decimal,
    [InFavourOf] nvarchar,
    [IsPrinted] bit,
    [IsPresented] bit,
    [IsRealised] bit,
    [CreditTransactionId] int,
    [DebitTransactionId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [BatchTransactionId] int
);

create table [x_DemandDraftPayOrderInstrument] (
    [DemandDraftPayOrderInstrumentId] integer primary key,
    [AccountHeadId] int,
    [IsDDSeries] bit,
    [InstrumentNumber] int,
    [IsUsed] bit,
    [IsReconciled] bit,
    [IsDiscarded] bit,
    [IsPrinted] bit,
    [IsStopPayment] bit,
    [ReconciledDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DemandDraftPayOrderRealisation] (
    [demandDraftPayOrderRealisationId] integer primary key,
    [Mode] int,
    [Type] bit,
    [InstrumentNumber] int,
    [InstrumentDate] datetime,
    [AccountHeadIdTrf] int,
    [AccountIdTrf] int,
    [BankListId] int,
    [BranchListId] int,
    [EnteredBy] int,
    [EnteredOn] datetime,
    [PassedBy] int,
    [PassedOn] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_Denomination] (
    [DenominationId] integer primary key,
    [Denomination] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Factor] decimal,
    [DenominationValue] decimal,
    [DenominationUnitId] int
);

create table [x_DenominationUnit] (
    [DenominationUnitId] integer primary key,
    [DenominationUnit] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_DormantTransaction] (
    [DormantTransactionId] integer primary key,
    [AccountId] int,
    [UpToDate] datetime,
    [AccountHeadId] int,
    [ContraAccountHeadId] int,
    [ExecutionDate] datetime,
    [LastTransactionDate] datetime,
    [PassFlag] bit,
    [PostFlag] bit,
    [OrgElementId] int,
    [Remark] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EcsClearingInfo] (
    [EcsClearingInfoId] integer primary key,
    [GlobalEcsTransactionId] int,
    [Amount] decimal,
    [LotCreditDate] datetime,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ExecPassedBy] int,
    [Type] bit,
    [AccountHeadId] int,
    [AccountId] int
);

create table [x_EcsMandate] (
    [EcsMandateId] integer primary key,
    [IsDebitCredit] int,
    [TransactionDate] datetime,
    [AccountId] int,
    [OrgElementId] int,
    [EcsTypeId] int,
    [EcsCompanyId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [ExecutionDay] int,
    [Frequency] int,
    [EcsAmount] decimal,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [BankListId] int,
    [BranchListId] int,
    [AccountUserNo] nvarchar,
    [SequenceNo] nvarchar
);

create table [x_EcsSchedule] (
    [EcsScheduleId] integer primary key,
    [EcsMandateId] int,
    [AccountId] int,
    [ExpectedDate] datetime,
    [TotalInstallments] int,
    [CurrentInstallmentNumber] int,
    [EMI] decimal,
    [ExpectedBalance] decimal,
    [InterestRate] decimal,
    [ExpectedInterestAmount] decimal,
    [Status] nvarchar,
    [StatusDate] datetime,
    [ChequeReturnReasonId] int,
    [TransactionType] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EcsTransaction] (
    [EcsTransactionId] integer primary key,
    [EcsLotNumber] int,
    [EcsMandateId] int,
    [EcsScheduleId] int,
    [EcsTransactionDate] datetime,
    [PassFlag] int,
    [TransactionType] int,
    [EcsFlag] nvarchar,
    [ChequeReturnReasonId] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] nvarchar,
    [LastModifiedOn] datetime,
    [IsVerify] bit,
    [Amount] decimal,
    [ReturnCharges] decimal
);

create table [x_EDLLoan] (
    [EDLLoanId] integer primary key,
    [EDLId] int,
    [PMIId] int,
    [ApplicationDate] datetime,
    [Location] nvarchar,
    [HousingEstate] nvarchar,
    [Tenor] int,
    [TenorUnit] int,
    [Remarks] nvarchar,
    [ReviewedBy] int,
    [IsLocked] bit,
    [Recommended] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EDLLoanCosting] (
    [EDLLoanCostingId] integer primary key,
    [EDLLoanId] int,
    [CostingType] int,
    [EDLLoanCostParameterId] int,
    [CostingValue] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EDLLoanCostParameter] (
    [EDLLoanCostParameterId] integer primary key,
    [Code] nvarchar,
    [Description] nvarchar,
    [SequenceNo] int,
    [IsEnabled] int,
    [IsReadOnly] int,
    [IsBold] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EDLLoanDetail] (
    [EDLLoanDetailId] integer primary key,
    [EDLLoanId] int,
    [EDLLoanDetailColumnId] int,
    [EDLLoanDetailRowId] int,
    [DetailValue] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EDLLoanDetailColumn] (
    [EDLLoanDetailColumnId] integer primary key,
    [Code] nvarchar,
    [Description] nvarchar,
    [SequenceNo] int,
    [IsEnabled] int,
    [IsReadOnly] int,
    [IsBold] int,
    [TextMaxLength] int,
    [TextAlignment] int,
    [TextDataType] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EDLLoanDetailRow] (
    [EDLLoanDetailRowId] integer primary key,
    [Code] nvarchar,
    [Description] nvarchar,
    [SequenceNo] int,
    [IsEnabled] int,
    [IsReadOnly] int,
    [IsBold] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_EDLLoanPMI] (
    [EDLLoanPMIId] integer primary key,
    [EDLLoanId] int,
    [PMIId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_Exception] (
    [ExceptionId] integer primary key,
    [ExceptionDate] datetime,
    [TransactionNumber] int,
    [ExceptionDetails] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ExceptionalTransactions] (
    [ExceptionalTransactionsId] integer primary key,
    [AccountId] int,
    [AccountHeadId] int,
    [TransactionDate] datetime,
    [TransactionNumber] int,
    [TransactionAmount] decimal,
    [Remarks] nvarchar,
    [TransactionCode] int,
    [Mode] int,
    [OrgElementId] int,
    [TransactionType] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ExternalTransaction] (
    [ExternalTransactionId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [TransactionType] bit,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [EnteredBy] int,
    [EnteredOn] datetime,
    [Remarks] nvarchar,
    [AcceptedBy] int,
    [TransactionId] int,
    [TransactionDate] datetime,
    [Source] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_FDInterestPostingHistory] (
    [FDInterestPostingHistoryId] integer primary key,
    [DepositSchemeId] int,
    [AccountHeadId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [CalculationDate] datetime,
    [PostingDate] datetime,
    [Posted] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_FDInterestProvision] (
    [FDInterestProvisionId] integer primary key,
    [DepositSchemeId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [Balance] decimal,
    [InterestAmount] decimal,
    [UnitCode] int,
    [Period] int,
    [InterestRate] decimal,
    [PostType] nvarchar,
    [DoPostInterest] bit,
    [PostedFlag] bit,
    [TransferToAccountId] int,
    [CalculationFromDate] datetime,
    [CalculationToDate] datetime,
    [FromDate] datetime,
    [ToDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_FDTransfer] (
    [FDTransferId] integer primary key,
    [CertificateNumber] int,
    [TransactionDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [isPreMatured] bit,
    [InterestRate] decimal
);

create table [x_FDTransferTransaction] (
    [FDTransferTransactionId] integer primary key,
    [FDTransferId] int,
    [AccountId] int,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassFlag] bit,
    [OrgElementId] int,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [TokenNumber] int,
    [IsHostAccount] bit,
    [EntryGroup] int,
    [BaseAccountHeadId] int
);

create table [x_GLActivityHistory] (
    [GLActivityHistoryId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [ActivityDescription] nvarchar,
    [ActivityCode] int,
    [ActivityFromDate] datetime,
    [ActivityUptoDate] datetime,
    [ActivityDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_GLEntry] (
    [GLEntryId] integer primary key,
    [TransactionDate] datetime,
    [AccountHeadId] int,
    [TransactionAmount] decimal,
    [TransactionType] int,
    [ModeOfTransaction] int,
    [Narration] nvarchar,
    [OrgElementId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_GlobalEcsMandate] (
    [GlobalEcsMandateId] integer primary key,
    [IsDebitCredit] int,
    [TransactionDate] datetime,
    [AccountId] int,
    [OrgElementId] int,
    [AccountTypeId] int,
    [MICRCodeId] int,
    [LedgerFolioNumber] int,
    [EcsTypeId] int,
    [EcsCompanyId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [ExecutionDay] int,
    [Frequency] int,
    [EcsAmount] decimal,
    [Remarks] nvarchar,
    [BankListId] int,
    [BranchListId] int,
    [AccountUserNo] nvarchar,
    [SequenceNo] nvarchar,
    [DestinationAccountHolderName] nvarchar,
    [AccountName] nvarchar,
    [AccountNumberForDisplay] nvarchar,
    [AccountHeadId] int,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ECSCompanyAccountNumber] nvarchar,
    [ECSCompanyAccountName] nvarchar,
    [ECSCompanyName] nvarchar
);

create table [x_GlobalEcsSchedule] (
    [GlobalEcsScheduleId] integer primary key,
    [GlobalEcsMandateId] int,
    [AccountId] int,
    [ExpectedDate] datetime,
    [TotalInstallments] int,
    [CurrentInstallmentNumber] int,
    [EMI] decimal,
    [ExpectedBalance] decimal,
    [InterestRate] decimal,
    [ExpectedInterestAmount] decimal,
    [Status] nvarchar,
    [StatusDate] datetime,
    [ChequeReturnReasonId] int,
    [TransactionType] int,
    [EcsItemSequenceNumber] bigint,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_GlobalEcsTransaction] (
    [GlobalEcsTransactionId] integer primary key,
    [EcsLotNumber] int,
    [GlobalEcsMandateId] int,
    [GlobalEcsScheduleId] int,
    [OrgElementId] int,
    [SourceOrgElementId] int,
    [EcsTransactionDate] datetime,
    [PassFlag] int,
    [TransactionType] int,
    [EcsFlag] nvarchar,
    [ChequeReturnReasonId] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [IsVerify] bit,
    [Amount] decimal,
    [ReturnCharges] decimal
);

create table [x_HundiBillDetails] (
    [HundiBillDetailsId] integer primary key,
    [BillCollectionId] int,
    [FromPartyName] nvarchar,
    [FromPartyAddress] nvarchar,
    [ToPartyName] nvarchar,
    [ToPartyAddress] nvarchar,
    [LorryNumber] int,
    [LRDate] datetime,
    [InvoiceNumber] int,
    [InvoiceDate] datetime,
    [OtherInfo] nvarchar,
    [DueDate] datetime,
    [DiscountCash] decimal,
    [InterestRate] decimal,
    [InterestChargedFromDate] datetime,
    [ExtraAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_IbtAccount] (
    [IbtAccountId] integer primary key,
    [OrgElementId] int,
    [IbtAccount] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_InterestErrorLog] (
    [InterestErrorLogId] integer primary key,
    [AccountId] int,
    [OnDate] datetime,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_InwardClearingLot] (
    [InwardClearingLotId] integer primary key,
    [LotNumber] int,
    [TransactionDate] datetime,
    [AccountHeadId] int,
    [AccountId] int,
    [BankListId] int,
    [BranchListId] int,
    [Remarks] nvarchar,
    [InstrumentTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Amount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_InwardReturnTransaction] (
    [InwardReturnTransactionId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [InstrumentTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Amount] decimal,
    [ReasonCode] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ReturnCharges] decimal,
    [TransactionId] int,
    [TransactionDate] datetime,
    [BankListId] int,
    [BranchListId] int
);

create table [x_Ledger] (
    [LedgerId] integer primary key,
    [AccountId] int,
    [TokenNumber] nvarchar,
    [TransactionNumber] int,
    [BatchNumber] int,
    [ContraTransactionNumber] int,
    [TransactionDate] datetime,
    [TransactionType] int,
    [ModeOfTransactionCode] int,
    [DescriptionCode] int,
    [Remarks] nvarchar,
    [ChequeNumber] nvarchar,
    [ChequeDate] datetime,
    [ChequePaidTo] nvarchar,
    [AccountHeadId] int,
    [TransactionAmount] decimal,
    [Balance] decimal,
    [CashierId] int,
    [OrgElementId] int,
    [EnteredBy] int,
    [PassedBy] int,
    [BaseAccountHeadId] int,
    [SlipNumber] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [Source] int,
    [InstrumentTypeId] int,
    [InstrumentId] int,
    [OtherReceivableId] int,
    [GUID] uniqueidentifier,
    [Row_Id] int,
    [isNullifyContra] bit,
    [CurrencyCode] nvarchar,
    [ConversionFactor] decimal,
    [TraceInfo] nvarchar,
    [CurrencyAmount] decimal
);

create table [x_LedgerAgentClient] (
    [LedgerAgentClientId] integer primary key,
    [AgentClientId] int,
    [TransactionDate] datetime,
    [TransactionAmount] decimal,
    [TransactionType] int,
    [Balance] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [contraDailyTransferClientNumber] int,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [TransactionNumber] int,
    [LedgerGroupId] int
);

create table [x_LedgerOtherReceivable] (
    [LedgerOtherReceivableId] integer primary key,
    [AccountId] int,
    [OtherReceivableId] int,
    [TransactionId] int,
    [LedgerId] int,
    [TransactionDate] datetime,
    [TransactionType] int,
    [ModeOfTransactionCode] int,
    [TransactionAmount] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_Litigation] (
    [CaseSuitId] integer primary key,
    [PmiEdlDetailId] int,
    [AccountId] int,
    [PartyName] nvarchar,
    [Remarks] nvarchar,
    [CourtId] int,
    [Amount] decimal,
    [ClosedOn] datetime,
    [ClosureRemarks] nvarchar,
    [ClosedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_LitigationHearing] (
    [LitigationHearingId] integer primary key,
    [CaseSuitId] int,
    [HearingDate] datetime,
    [Remarks] nvarchar,
    [NextHearingDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_LoanBalanceHistory] (
    [LoanBalHistoryId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [Balance] decimal,
    [BalanceDate] datetime,
    [InterestRate] decimal,
    [PenalInterestRate] decimal,
    [createdby] int,
    [createdon] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [OdBalance] decimal
);

create table [x_loanRepayment] (
    [loanRepaymentID] integer primary key,
    [TransactionDate] datetime,
    [AccountId] int,
    [ModeOfTransactionCode] int,
    [PrincipalAmount] decimal,
    [InterestAmount] decimal,
    [AccumulatedInterestAmount] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [DebitAccountId] int,
    [ApplicableInterestRate] decimal,
    [CalculatedAccInt] decimal,
    [AccIntUptoDate] datetime,
    [PenalIntAmount] decimal,
    [IntOnIntAmount] decimal,
    [AgentClientId] int,
    [Remark] nvarchar
);

create table [x_loanRepaymentTransaction] (
    [loanRepaymentTransactionID] integer primary key,
    [loanRepaymentID] int,
    [TransactionId] int,
    [LedgerId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_LooseChequeDetail] (
    [LooseChequeDetailId] integer primary key,
    [ChequeBookDetailId] int,
    [AccountId] int,
    [EmployeeId] int,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_MiscCharges] (
    [MiscChargesId] integer primary key,
    [TransactionType] int,
    [IsFixedAmount] bit,
    [AccountHeadId] int,
    [ContraAccountHeadId] int,
    [OnDate] datetime,
    [FromDate] datetime,
    [ToDate] datetime,
    [CreditPer] decimal,
    [DebitPer] decimal,
    [IsExcludeExistingEntries] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_MiscChargesDetail] (
    [MiscChargesDetailId] integer primary key,
    [MiscChargesId] int,
    [AccountId] int,
    [CreditAmount] decimal,
    [DebitAmount] decimal,
    [Amount] decimal,
    [DoPostCharge] bit,
    [PostedFlag] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_NHFCollection] (
    [NHFCollectionId] integer primary key,
    [ClientId] int,
    [BatchNumber] nvarchar,
    [SheetDate] datetime,
    [SheetAmount] decimal,
    [NoOfMonths] int,
    [ValueDate] datetime,
    [Source] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [PassedBy] int,
    [NHFCollectionDataFileId] int
);

create table [x_NHFCollectionDetail] (
    [NHFCollectionDetailId] integer primary key,
    [NHFCollectionId] int,
    [AccountId] int,
    [Amount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_NHFColLedgerMapping] (
    [NHFColLedgerMappingId] integer primary key,
    [NHFCollectionId] int,
    [LedgerId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_NHFDataFileLog] (
    [NHFDataFileLogId] integer primary key,
    [NHFNumber] nvarchar,
    [Amount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [NHFCollectionId] int
);

create table [x_NoticeLetterTemplate] (
    [NoticeLetterTemplateId] integer primary key,
    [LetterTemplateName] nvarchar,
    [LetterFormat] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_NPACalcLock] (
    [NPACalcLockId] integer primary key,
    [NPACalculationDate] datetime,
    [AccountHeadId] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_NPATransaction] (
    [NPATransactionId] integer primary key,
    [AccountId] int,
    [NPACalculationDate] datetime,
    [NoOfInstallmentsOverdue] int,
    [DefaultDate] datetime,
    [PrincipleOverdue] decimal,
    [InterestOverdue] decimal,
    [MiscelenousOverdue] decimal,
    [Balance] decimal,
    [NPAMasterId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [SecurityAmount] decimal,
    [SecuredAmount] decimal,
    [SecuredPercentage] decimal,
    [SecuredProvision] decimal,
    [UnSecuredAmount] decimal,
    [UnSecuredPercentage] decimal,
    [UnSecuredProvision] decimal
);

create table [x_ODTrDescMapping] (
    [ODTrDescMappingId] integer primary key,
    [TransactionDescriptipnId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_OutwardReturnTransaction] (
    [OutwardReturnTransactionId] integer primary key,
    [ClearingTransactionId] int,
    [ReasonCode] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [TransactionId] int,
    [TransactionDate] datetime,
    [ReturnCharges] decimal
);

create table [x_OverdueLetterTemplate] (
    [OverdueLetterTemplateId] integer primary key,
    [LetterTemplateName] nvarchar,
    [LetterFormat] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_PayOrderStopPayment] (
    [PayOrderStopPaymentId] integer primary key,
    [DemandDraftPayOrderInstrumentId] int,
    [StopPaymentDate] datetime,
    [StopPaymentRemarks] nvarchar,
    [StopPaymentPassedBy] int,
    [ReleasePaymentDate] datetime,
    [ReleasePaymentRemarks] nvarchar,
    [PaymentReleasedBy] int,
    [PaymentReleasePassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_pdc] (
    [PdcId] integer primary key,
    [ClearingTransactionId] int,
    [AccountId] int,
    [BankListId] int,
    [BranchListId] int,
    [Remarks] nvarchar,
    [InstrumentTypeId] int,
    [InstrumentNumber] nvarchar,
    [InstrumentDate] datetime,
    [Amount] decimal,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [ClearedOn] datetime,
    [ClearedBy] int,
    [Status] int
);

create table [x_PLR] (
    [PLRId] integer primary key,
    [OrgElementId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [PLRPercentage] decimal,
    [Remarks] nvarchar,
    [IsActive] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_PMIAffordability] (
    [PMIAffordabilityTestId] integer primary key,
    [PMIBatchDetailId] int,
    [LoanAmount] decimal,
    [MonthlyIncome] decimal,
    [Tenor] int,
    [TenorUnit] int,
    [RepaymentAmount] decimal,
    [AffordabilityTest] decimal,
    [PersonalStake] decimal,
    [IsConsidered] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_PMIBatch] (
    [PMIBatchId] integer primary key,
    [PMIEDLDetailId] int,
    [EDLId] int,
    [ApplicationDate] datetime,
    [Remarks] nvarchar,
    [ReviewedBy] int,
    [IsLocked] bit,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_RDIntCalHistory] (
    [RDIntCalHistoryId] integer primary key,
    [AccountHeadId] int,
    [ToDate] datetime,
    [CalculationDate] datetime,
    [NoOfRecords] int,
    [PostingType] nvarchar,
    [PostDate] datetime,
    [Posted] bit,
    [RecsPosted] int
);

create table [x_RDProvision] (
    [RdProvisionId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [Interest] decimal,
    [ToDate] datetime,
    [PostInterest] bit,
    [Posted] bit,
    [PostingType] nvarchar
);

create table [x_RDProvision_Reconsidered] (
    [RdProvisionId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [Interest] decimal,
    [ToDate] datetime,
    [PostInterest] bit,
    [Posted] bit,
    [PostingType] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ReconciliationHead] (
    [ReconciliationHeadId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ReconciliationTransaction] (
    [ReconciliationTransactionId] integer primary key,
    [LedgerId] int,
    [ReconciliationFlag] bit,
    [VerificationFlag] bit,
    [ReconciliationDate] datetime,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ReconciliationTransactionDetail] (
    [ReconciliationTransactionDetailId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [TransactionDate] datetime,
    [TransactionType] bit,
    [TransactionAmount] decimal,
    [ChequeNumber] nvarchar,
    [ChequeDate] datetime,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_SavingDetailProduct] (
    [SavingDetailProductId] integer primary key,
    [AccountId] int,
    [ProductDate] datetime,
    [Product] decimal,
    [TotalProduct] decimal,
    [InterestRate] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_SavingInterestVerification] (
    [SavingInterestVerificationId] integer primary key,
    [AccountId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [AccountHeadId] int,
    [CalculateDate] datetime,
    [Remarks] nvarchar,
    [Source] nvarchar,
    [InterestAmount] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_SavingProduct] (
    [SavingProductId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [FromDate] datetime,
    [ToDate] datetime,
    [Product] decimal,
    [ZoneFlag] int,
    [PostedFlag] bit,
    [DoPostInterest] bit,
    [InterestAmount] decimal,
    [InterestRate] decimal,
    [LastInterestCreditDate] datetime,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [EnteredBy] int,
    [remarks] nvarchar
);

create table [x_SavingProductDetail] (
    [SavingDetailProductId] integer primary key,
    [AccountId] int,
    [ProductDate] datetime,
    [Product] decimal,
    [TotalProduct] decimal,
    [InterestRate] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [intrestAmount] decimal
);

create table [x_SbCaRdAccountClosing] (
    [SbCaRdAccountClosingId] integer primary key,
    [ScrollId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [InterestRate] decimal,
    [InterestAmount] decimal,
    [LastIntChargeOn] datetime,
    [ClosingCharges] decimal,
    [ModeOfTranCode] int,
    [TransactionAmount] decimal,
    [TrfAccountHeadId] int,
    [TrfAccountId] int,
    [TokenNo] int,
    [TransactionType] int,
    [TransactionDescriptionId] int,
    [OrgElementId] int,
    [IsHostAccount] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [ModifiedBy] int,
    [ModifiedOn] datetime,
    [IsInterest] bit,
    [Params] nvarchar,
    [IsInClusive] bit
);

create table [x_Scroll] (
    [ScrollId] integer primary key,
    [ScrollNumber] int,
    [ScrollDate] datetime,
    [Source] int,
    [EnteredBy] int,
    [PassedBy1] int,
    [PassedBy2] int,
    [PassedBy3] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ServiceTaxAccountHeadMapping] (
    [ServiceTaxAccountHeadMappingId] integer primary key,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_ServiceTaxCharge] (
    [ServiceTaxChargeId] integer primary key,
    [WithEffectFrom] datetime,
    [Charge] decimal,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_StandingInstruction] (
    [StandingInstructionId] integer primary key,
    [DebitAccountHeadId] int,
    [DebitAccountId] int,
    [CreditAccountHeadId] int,
    [CreditAccountId] int,
    [TransferAmount] decimal,
    [FirstExecutionDate] datetime,
    [ExecutionFrequency] int,
    [ExecutionPeriod] int,
    [DefaultRemarks] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [StopDate] datetime,
    [StopRemarks] nvarchar
);

create table [x_StandingInstructionSchedule] (
    [StandingInstructionScheduleId] integer primary key,
    [StandingInstructionId] int,
    [SerialNumber] int,
    [ScheduleExecutionDate] datetime,
    [ExecutedFlag] bit,
    [DebitTransactionId] int,
    [CreditTransactionId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [DoPost] int
);

create table [x_StatementNo9] (
    [StatementNo9Id] integer primary key,
    [AccountID] int,
    [AccountHeadID] int,
    [AsOnDate] datetime,
    [Outstanding_Std] decimal,
    [Outstanding_Overdue] decimal,
    [Opening_Intt_receivable_Std] decimal,
    [Opening_Intt_receivable_OD] decimal,
    [Intt_Charged_std_First_HY] decimal,
    [Intt_Charged_OD_First_HY] decimal,
    [Intt_Charged_std_Second_HY] decimal,
    [Intt_Charged_OD_Second_HY] decimal,
    [Intt_Recovered_std_Opening] decimal,
    [Intt_Recovered_OD_Opening] decimal,
    [Intt_Recovered_std_First_HY] decimal,
    [Intt_Recovered_OD_First_HY] decimal,
    [Intt_Recovered_std_Second_HY] decimal,
    [Intt_Recovered_OD_Second_HY] decimal,
    [Intt_Receivable_std_Opening] decimal,
    [Intt_Receivable_OD_Opening] decimal,
    [Intt_Receivable_std_First_HY] decimal,
    [Intt_Receivable_OD_First_HY] decimal,
    [Intt_Receivable_std_Second_HY] decimal,
    [Intt_Receivable_OD_Second_HY] decimal
);

create table [x_stationaryCharges] (
    [StationaryChargesId] integer primary key,
    [AccountHeadId] int,
    [AccountId] int,
    [CalculationDate] datetime,
    [FromDate] datetime,
    [ToDate] datetime,
    [ChargesAmount] decimal,
    [doPostInterest] bit,
    [PostedFlag] bit,
    [Remarks] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_StockPenaltyHistory] (
    [StockPenaltyHistoryId] integer primary key,
    [AccountId] int,
    [Amount] decimal,
    [MonthPenalty] int,
    [YearPenalty] int,
    [EnteredBy] int,
    [CalculatedOn] datetime,
    [DoPost] int,
    [PassedBy] int,
    [LedgerId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_TempUnUsedCheques] (
    [ChequeBookId] int,
    [ChequeNumber] int
);

create table [x_Transaction] (
    [TransactionId] integer primary key,
    [AccountId] int,
    [TokenNumber] nvarchar,
    [SlipNumber] nvarchar,
    [BatchNumber] int,
    [TransactionDate] datetime,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [ModeOfTransactionCode] int,
    [TransactionDescriptionId] int,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassFlag] int,
    [ContraTransactionNumber] int,
    [ChequeNumber] int,
    [ChequeDate] datetime,
    [ChequePaidTo] nvarchar,
    [OrgElementId] int,
    [AccountHeadId] int,
    [CashierId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [baseAccountHeadId] int,
    [Source] int,
    [InstrumentTypeId] int,
    [InstrumentId] int,
    [OtherReceivableId] int,
    [AgentClientId] int,
    [GUID] uniqueidentifier,
    [CurrencyCode] nvarchar,
    [ConversionFactor] decimal,
    [YearEndCashBookMode] int,
    [TraceInfo] nvarchar,
    [CurrencyAmount] decimal
);

create table [x_TransactionAnyWhere] (
    [TransactionAnyWhereId] integer primary key,
    [OrgElementId] int,
    [AccountHeadId] int,
    [AccountId] int,
    [TransactionDate] datetime,
    [TransactionType] int,
    [TransactionAmount] decimal,
    [TransactionDescriptionId] int,
    [InstrumentTypeId] int,
    [InstrumentDate] datetime,
    [InstrumentNo] nvarchar,
    [Remarks] nvarchar,
    [EnteredBy] int,
    [PassedBy] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [TokenNo] nvarchar,
    [AccNoForDisplay] nvarchar,
    [CustName] nvarchar,
    [TransactionMode] int,
    [CrOrgElementId] int,
    [CrAccountHeadId] int,
    [CrAccountId] int,
    [CrTransDescId] int,
    [CrRemarks] nvarchar,
    [CrAccNoForDisplay] nvarchar,
    [CrCustName] nvarchar,
    [TranIdDrAc] int,
    [TranIdDrIbt] int,
    [TranIdCrAc] int,
    [TranIdCrIbt] int,
    [ReconsHeadId] int
);

create table [x_TransactionDescription] (
    [TransactionDescriptionId] int,
    [TransactionDescription] nvarchar,
    [DebitCredit] int,
    [IsSysEntry] bit,
    [AccountTypeCode] int,
    [CreatedBy] int,
    [Createdon] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_TransactionDescriptionLogic] (
    [TransactionDescriptionLogicId] integer primary key,
    [TransactionDescriptionId] int,
    [DescriptionType] nvarchar,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime
);

create table [x_UnappliedLedger] (
    [UnappliedLedgerId] integer primary key,
    [AccountId] int,
    [UnAppliedDescriptionId] int,
    [TransactionDate] datetime,
    [TransactionType] bit,
    [TransactionAmount] decimal,
    [Remarks] nvarchar,
    [AccountHeadId] int,
    [CreatedBy] int,
    [CreatedOn] datetime,
    [LastModifiedBy] int,
    [LastModifiedOn] datetime,
    [OrgElementId] int
);
