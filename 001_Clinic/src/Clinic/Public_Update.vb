' Brings the clinic database forward from the version in Max_Version by running a fixed sequence
' of SQL batches through WS_Data.WS_Data_Data_PR. Each block is guarded by a version string and
' runs only when Max_Version sorts below it as a string, so a database at "1.2021.02.012" gets
' only the blocks from "1.2021.02.013" onward. Blocks run in ascending version order, and some
' depend on objects created earlier in the same block, such as the work-hour item table
' referencing the work-hour list table. The first batch that reports failure makes the function
' return False, and no later batch runs.
Namespace Clinic
Module Public_Update
    Function Public_Update_Master(Max_Version As String) As Boolean
        ' Builds a check-code function: @Noe is put in front of @Code_SN, each digit counted from
        ' the right is multiplied by the weight in @TC for its position (8 down to 1, then 9 up to
        ' 15), and the sum modulo 99 is appended without zero padding. For @Noe 1 and @Code_SN
        ' '23' the string is '123', the products are 3*8, 2*7 and 1*6, summing to 44, so the
        ' result is '12344'. A sum of 104 would append '5'.
        If Max_Version < "1.2020.09.003" Then
            If Not WS_Data.WS_Data_Data_PR("CREATE OR ALTER Function [dbo].[Get_Bank_Melat](@Noe tinyint,@Code_SN varchar(15)) returns Varchar(17) as Begin
                declare @TC table(ID_C tinyint identity(1,1),CT tinyint)
                insert into @TC(CT) values (8),(7),(6),(5),(4),(3),(2),(1),(9),(10),(11),(12),(13),(14),(15)

                Declare @Code_TMP smallint ,@T1 tinyint,@Z1 Tinyint,@Z2 smallint=0
                Declare @Code_End varchar(20)

                Declare @i tinyint = 1
                Set @Code_SN = ltrim(@Noe) + Ltrim(@Code_SN)
                Declare @L tinyint = len(@Code_SN)+1

                While @i <> @L begin
	                Set @Code_TMP = SUBSTRING(@Code_SN,@L-@i,1)
	                Select @T1 = CT,@Z1=CT*@Code_TMP From @TC Where ID_C = @i
	                Set @Z2 = @Z2 + @Z1
	                Set @i=@i+1
                end
                Set @Code_End = ltrim(@Code_SN) + ltrim((@Z2 % 99))

                Return @Code_End END
                ") Then Return False
        End If
        ' Adds an optional second mobile number of up to 11 characters to customers.
        If Max_Version < "1.2020.09.004" Then
            If Not WS_Data.WS_Data_Data_PR("Alter Table C_Customer Add Mobile2 Varchar(11) Null") Then Return False
        End If
        If Max_Version < "1.2021.01.005" Then
            ' Get_List splits the code list on commas with fn_spliter and looks up each code among
            ' SUB_Child rows of the given @Noe_SC. Each name found is appended after ' | ', and
            ' codes with no name are skipped. SubString from position 4 drops the leading ' | ',
            ' so codes '3,5' named A and B build ' | A | B' and return 'A | B'. If nothing
            ' matches, the result is ''.
            If Not WS_Data.WS_Data_Data_PR("CREATE OR ALTER Function [dbo].[Get_List](@List_Code varchar(150),@Noe_SC tinyint)  Returns Nvarchar(500) As  Begin
                DECLARE CUR CURSOR FOR SELECT * FROM fn_spliter(@List_Code,',')
                DECLARE @str_Temp int
                Declare @Name_SC varchar(50),@Return_Name Nvarchar(500) =''
                OPEN CUR
                FETCH NEXT FROM CUR INTO @str_Temp
                WHILE @@FETCH_STATUS = 0
                    BEGIN 
		                set @Name_SC= ''
                        Select @Name_SC = Name_SC From SUB_Child Where Noe_SC=@Noe_SC AND Code_SC =@str_Temp
                        if @Name_SC <> '' Begin
			                Set @Return_Name = @Return_Name + ' | ' + @Name_SC
		                end 
                        FETCH NEXT FROM CUR INTO @str_Temp
                    END 
                CLOSE CUR
                DEALLOCATE  CUR
                Return SubString(@Return_Name,4,999) 
                End") Then Return False
        End If
        ' Creates the work-hour list header table. It has foreign keys to consultant, user and
        ' branch, and Code_Branch is the only one that may be NULL. The constraints are in the
        ' same batch, so they are added right after the table is created.
        If Max_Version < "1.2021.02.006" Then
            If Not WS_Data.WS_Data_Data_PR("Create Table C_WorkHour_List (Code_WorkHour_List  Int Not Null identity,Date_WorkHour_List  Char(10) Not Null ,Date_WorkHour SmallDateTime NOT NULL,Code_Consultant  Int Not Null 
                ,Status  TinyInt Not Null ,Date_Create  DateTime Not Null ,Date_Update  DateTime Not Null ,Code_User  Int Not Null 
                ,Save_Setting  VarChar(50) Not Null ,Code_Branch  Int Null )
                ALTER TABLE C_WorkHour_List ADD CONSTRAINT PK_C_WorkHour_List PRIMARY KEY CLUSTERED (Code_WorkHour_List) ON [PRIMARY]
                ALTER TABLE C_WorkHour_List ADD CONSTRAINT FK_C_WorkHour_List_Consultant_Consultant FOREIGN KEY (Code_Consultant) REFERENCES C_Consultant (Code_Consultant) ON UPDATE  NO ACTION ON DELETE  NO ACTION 
                ALTER TABLE C_WorkHour_List ADD CONSTRAINT FK_C_WorkHour_List_User_User FOREIGN KEY (Code_User) REFERENCES S_User_Setting (Code_User) ON UPDATE  NO ACTION ON DELETE  NO ACTION 
                ALTER TABLE C_WorkHour_List ADD CONSTRAINT FK_C_WorkHour_List_Branch_Branch FOREIGN KEY (Code_Branch) REFERENCES S_Branch (Code_Branch) ON UPDATE  NO ACTION ON DELETE  NO ACTION 
                ") Then Return False
            ' Each item row ties a list to one SUB_Child row for one DayWeek. Deleting a list
            ' cascades to its items, so items need no separate cleanup. This batch must follow the
            ' header table because of the foreign key.
            If Not WS_Data.WS_Data_Data_PR("Create Table C_WorkHour_List_Items (ID_Session  Int Not Null identity,Code_WorkHour_List  Int Not Null, DayWeek tinyint ,Code_SL_WorkHour  Int Not Null )
                ALTER TABLE C_WorkHour_List_Items ADD CONSTRAINT PK_C_WorkHour_List_Items PRIMARY KEY CLUSTERED (ID_Session) ON [PRIMARY]
                ALTER TABLE C_WorkHour_List_Items ADD CONSTRAINT FK_C_WorkHour_List_Items_WorkHour_List_WorkHour_List FOREIGN KEY (Code_WorkHour_List) REFERENCES C_WorkHour_List (Code_WorkHour_List) ON UPDATE  NO ACTION ON DELETE CASCADE
                ALTER TABLE C_WorkHour_List_Items ADD CONSTRAINT FK_C_WorkHour_List_Items_SUB_Child_WorkHour FOREIGN KEY (Code_SL_WorkHour) REFERENCES dbo.SUB_Child (ID_SC) ON UPDATE  NO ACTION ON DELETE  NO ACTION 
                ") Then Return False
            ' The procedure replaces one day's items: it first deletes that list-and-day pair,
            ' then inserts one row for each SUB_Child row with Noe_SC 170 whose Code_SC appears in
            ' the comma list. Wrapping both sides in commas and removing spaces makes only whole
            ' codes match. For '1, 12' the search text is ',1,12,', which contains ',1,' and
            ' ',12,' but not ',2,'. An empty list just leaves that day cleared.
            If Not WS_Data.WS_Data_Data_PR("CREATE OR ALTER Procedure [dbo].[PR_Save_WorkHour_List](@Code_WorkHour_List Int,@DayWeek tinyint,@Code_SL_WorkHour varchar(500)) AS
                Delete From C_WorkHour_List_Items Where Code_WorkHour_List = @Code_WorkHour_List AND DayWeek = @DayWeek
                if Len(@Code_SL_WorkHour) > 0 begin
	                Insert into C_WorkHour_List_Items Select @Code_WorkHour_List as Code_WorkHour_List, @DayWeek AS DayWeek,ID_SC as Code_SL_WorkHour From SUB_Child Where Noe_SC = 170 AND CHARINDEX(',' + Ltrim(Code_SC) + ',', ',' + Replace(@Code_SL_WorkHour,' ','') + ',') > 0
                end
                ") Then Return False
            ' Reads a day's items back by concatenating either their codes or their names, each
            ' preceded by a comma. Substring from position 2 removes the first comma, so codes 1
            ' and 12 come back as '1,12'. A day with no items gives ''.
            If Not WS_Data.WS_Data_Data_PR("CREATE OR ALTER FUNCTION dbo.Get_List_WorkHour_Items (@Code_WorkHour_List int,@DayWeek tinyint,@IS_Name bit)  RETURNS varchar(max) AS BEGIN 
                Declare @Ret varchar(max) = ''
                if @IS_Name = 0 begin
	                Select @Ret = @Ret +','+ Ltrim(Code_SC) From C_WorkHour_List_Items inner Join SUB_Child ON C_WorkHour_List_Items.Code_SL_WorkHour = SUB_Child.ID_SC Where DayWeek = @DayWeek AND  Code_WorkHour_List = @Code_WorkHour_List
                end
                if @IS_Name = 1 begin
	                Select @Ret = @Ret +','+ Name_SC From C_WorkHour_List_Items inner Join SUB_Child ON C_WorkHour_List_Items.Code_SL_WorkHour = SUB_Child.ID_SC Where DayWeek = @DayWeek AND Code_WorkHour_List = @Code_WorkHour_List 
                end
                Set @Ret = Substring(@Ret,2,9999)
                Return (@Ret) END
                ") Then Return False
        End If
        If Max_Version < "1.2021.02.007" Then
            ' The splitter cuts the text at each separator, skips empty pieces, and then adds
            ' whatever remains after the last separator. For example, 'a,,b' yields the rows 'a'
            ' and 'b', while an empty source yields no rows.
            If Not WS_Data.WS_Data_Data_PR("CREATE OR ALTER FUNCTION [dbo].[fn_Spliter](@str_Source    nvarchar(250),@Separator    nvarchar(50))RETURNS  @tbl_Result TABLE (Word NVARCHAR(250) COLLATE Arabic_CI_AS ) AS BEGIN
                DECLARE @tbl_Temp TABLE(Word NVARCHAR(250) COLLATE Arabic_CI_AS )
                    DECLARE @str_Temp NVARCHAR(250)
                    SET @str_Temp = @str_Source
                    WHILE (len(@str_Temp)>0)
                    BEGIN 
                        IF    CHARINDEX(@Separator,@str_Temp) <> 0 BEGIN
                            IF SUBSTRING (@str_Temp,1,CHARINDEX(@Separator,@str_Temp)-1) <> '' INSERT INTO @tbl_Temp (Word) VALUES (SUBSTRING (@str_Temp,1,CHARINDEX(@Separator,@str_Temp)-1))
		                SET @str_Temp = SUBSTRING (@str_Temp,CHARINDEX(@Separator,@str_Temp)+1,len(@str_Temp) - CHARINDEX(@Separator,@str_Temp))
	                END
                    ELSE BREAK
                END 

                IF (len(@str_Temp)>0 ) INSERT INTO @tbl_Temp (Word) VALUES (@str_Temp)
                INSERT @tbl_Result SELECT WORD FROM @tbl_Temp
                RETURN END
                ") Then Return False
        End If
        If Max_Version < "1.2021.02.010" Then
            ' The view merges five money sources into one ledger: bank deposits, refunds, POS
            ' receipts, reservation cash and session cash. ID_Sanad prefixes each source's code
            ' with 5, 4, 3, 1 or 2, so the same code from two tables stays distinct. Deposits and
            ' refunds fill Bes and leave Bed at 0, while the others fill Bed. Each source includes
            ' only rows with a positive amount, and UNION drops rows that are identical in every
            ' column.
            If Not WS_Data.WS_Data_Data_PR("Create or Alter View ACC_Report as
            Select '5' + ltrim(Code_DepositBank) as ID_Sanad, Code_DepositBank as Code_Sanad,'واریز به بانک' as Type_Sanad,Name_Bank as BedBes,Date_DepositBank as Date_Sanad,0 as Bed,Price_Cash as Bes,FishNum,D.ShortDescription,D.Date_Update from ACC_DepositBank D Inner Join ACC_Bank B ON D.Code_Bank = B.Code_Bank where Price_Cash > 0 
            Union 
            Select '4' + ltrim(Code_PaymentReturn) as ID_Sanad, Code_PaymentReturn as Code_Sanad,'برگشت وجه' as Type_Sanad,Name_Cashier ,Date_PaymentReturn as Date_Sanad,0 as Bed,PriceReturn as Bes,Code_Reservation,DescriptionReturn,D.Date_Update from ACC_PaymentReturn D Inner Join ACC_Cashier B ON D.Code_Cashier = B.Code_Cashier where PriceReturn > 0
            Union 
            Select '3' + ltrim(Code_Payment_Pos) as ID_Sanad, Code_Payment_Pos as Code_Sanad,'دریافت POS' as Type_Sanad,Name_POS,Date_Payment_Pos as Date_Sanad,Price as Bed,0 as Bes,Code_Reference,ltrim(Code_Tracking),D.Date_Update from ACC_Payment_Pos D Inner Join ACC_POS B ON D.Code_Pos = B.Code_Pos where Price > 0
            Union 
            Select '1' + ltrim(Code_Reservation) as ID_Sanad, Code_Reservation as Code_Sanad,'رزرو نوبت','صندوق',Date_Reservation as Date_Sanad,PaymentCash as Bed,0 as Bes,Code_Customer,Description,Date_Update from C_Reservation where PaymentCash > 0 
            Union 
            Select '2' + ltrim(Code_Session) as ID_Sanad, Code_Session as Code_Sanad,'جلسه مشاوره','صندوق',Date_Reservation as Date_Sanad,PaymentCash as Bed,0 as Bes,Code_Customer,Description,Date_Update from C_Session where PaymentCash > 0
               ") Then Return False
        End If
        If Max_Version < "1.2021.02.012" Then
            ' Adds a nullable PaymentRND to reservations and creates the SMS_Send_OK log table.
            ' The following CHECK CONSTRAINT statements enable each foreign key after it is added.
            If Not WS_Data.WS_Data_Data_PR("Alter Table C_Reservation ADD PaymentRND bigint NULL") Then Return False
            If Not WS_Data.WS_Data_Data_PR("CREATE TABLE [dbo].[SMS_Send_OK]([Code_Send_OK] [int] IDENTITY(1,1) NOT NULL,[Refrence] [bigint] NOT NULL,[Mobile] [varchar](11) NOT NULL,[Message] [varchar](1000) NOT NULL,[Code_Branch] [int] NULL,[Status] [tinyint] NOT NULL,[Date_Create] [datetime] NOT NULL, [Code_User] [int] NOT NULL,[Save_Setting] [varchar](50) NOT NULL,CONSTRAINT [PK_SMS_Send_OK] PRIMARY KEY CLUSTERED ([Code_Send_OK] ASC) ON [PRIMARY] ) ON [PRIMARY]
                ALTER TABLE [dbo].[SMS_Send_OK]  WITH CHECK ADD  CONSTRAINT [FK_SMS_Send_OK_Branch_Branch] FOREIGN KEY([Code_Branch]) REFERENCES [dbo].[S_Branch] ([Code_Branch]) ALTER TABLE [dbo].[SMS_Send_OK] CHECK CONSTRAINT [FK_SMS_Send_OK_Branch_Branch]
                ALTER TABLE [dbo].[SMS_Send_OK]  WITH CHECK ADD  CONSTRAINT [FK_SMS_Send_OK_User_User] FOREIGN KEY([Code_User]) REFERENCES [dbo].[S_User_Setting] ([Code_User]) ALTER TABLE [dbo].[SMS_Send_OK] CHECK CONSTRAINT [FK_SMS_Send_OK_User_User]
                ") Then Return False
        End If
        If Max_Version < "1.2021.02.013" Then
            ' Existing reservations get PaymentOnline 0 through the default, since the column is
            ' NOT NULL.
            If Not WS_Data.WS_Data_Data_PR("ALTER TABLE C_Reservation ADD PaymentOnline MONEY NOT NULL Default(0) ") Then Return False
            If Not WS_Data.WS_Data_Data_PR("Alter Table C_Reservation Alter Column Code_Online BIGINT") Then Return False
            ' The view text comes from the reservation model and runs after the two column changes
            ' above in this block.
            If Not WS_Data.WS_Data_Data_PR(New Z_Models.C_Reservation().SQL_Create_View_PAY) Then Return False
            ' Existing branch settings rows get Timer_Send 20 and Timer_Recive 2 through the
            ' defaults.
            If Not WS_Data.WS_Data_Data_PR("Alter Table S_Setting_Branch ADD Timer_Send tinyint not null Default(20),Timer_Recive tinyint not null Default(2)") Then Return False
        End If
        If Max_Version < "1.2021.02.014" Then
            ' Both SMS switches start at 0 for existing branches, and each has an optional text of
            ' up to 500 characters.
            If Not WS_Data.WS_Data_Data_PR("ALTER TABLE S_Setting_Branch ADD IS_SMS_WEB BIT NOT NULL Default(0),SMS_WEB Varchar(500) NULL,IS_SMS_ForPay BIT NOT NULL Default(0),SMS_ForPay Varchar(500) NULL ") Then Return False
        End If
        If Max_Version < "1.2021.02.019" Then
            ' The column must exist before the backfill below, and the default leaves 0 on
            ' sessions the update does not touch.
            If Not WS_Data.WS_Data_Data_PR("ALter Table C_Session ADD ExtraPrice MONEY NOT NULL DEFAULT(0)") Then Return False
            ' Backfills from elapsed time: ElapsedTime 60 gives (60/5 - 9) = 3 times the
            ' consultant's ExtraPrice. Sessions of 45 minutes or less keep 0.
            If Not WS_Data.WS_Data_Data_PR("UPDATE S SET S.ExtraPrice = ((ElapsedTime/5)-9) * C.ExtraPrice FROM C_Session S INNER JOIN C_Consultant C ON S.Code_Consultant = C.Code_Consultant WHERE S.ElapsedTime > 45") Then Return False
        End If
        If Max_Version < "1.2021.02.020" Then
            ' Lets the three customer lookup columns accept NULL.
            If Not WS_Data.WS_Data_Data_PR("ALTER TABLE C_Customer ALTER COLUMN Code_SL_Marital INT NULL; ALTER TABLE C_Customer ALTER COLUMN Code_SL_Degree INT NULL;ALTER TABLE C_Customer ALTER COLUMN Code_SL_Jop INT NULL") Then Return False
            ' Sessions and reservations get the same two discount columns, and existing rows start
            ' at 0.
            If Not WS_Data.WS_Data_Data_PR("ALTER TABLE C_Session ADD ColleagueDiscount MONEY NOT NULL DEFAULT(0),ConsultantDiscount MONEY NOT NULL DEFAULT(0)") Then Return False
            If Not WS_Data.WS_Data_Data_PR("ALTER TABLE C_Reservation ADD ColleagueDiscount MONEY NOT NULL DEFAULT(0),ConsultantDiscount MONEY NOT NULL DEFAULT(0)") Then Return False
            If Not WS_Data.WS_Data_Data_PR("ALTER TABLE C_Reservation ADD StatusDescription Varchar(250) NULL") Then Return False
        End If
        If Max_Version < "1.2021.02.021" Then
            ' Links POS payments to reservations and then to sessions through the shared
            ' NEWID_Reserv. The inner joins update only payments with a matching row, so others
            ' keep their current value.
            If Not WS_Data.WS_Data_Data_PR("UPDATE P SET P.Code_Reservation = C.Code_Reservation FROM ACC_Payment_Pos P Inner Join C_Reservation C ON P.NEWID_Reserv = C.NEWID_Reserv ") Then Return False
            If Not WS_Data.WS_Data_Data_PR("UPDATE P SET P.Code_Session = C.Code_Session FROM ACC_Payment_Pos P Inner Join C_Session C ON P.NEWID_Reserv = C.NEWID_Reserv ") Then Return False
        End If
        ' Reached only when every batch that applied to Max_Version succeeded.
        Return True
    End Function
End Module
End Namespace
