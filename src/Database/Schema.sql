-- Schema of the folder page's database (T-SQL for SQL Server): every table the page's own SQL and
-- the business layer (src/Passwordstate) read or write, and the rows the page needs to open at all.
-- Run on an empty database, then DemoData.sql.
-- Flags are BIT NOT NULL and the Session values are NOT NULL where the page compares them with
-- "True"/"False" or converts them, since a NULL there throws in the page.

-- The signed-in user. Sign-in copies every column into the Session under its column name, so the
-- per-user Session keys the page reads are columns here. UserID is the lower-case login id.
CREATE TABLE [Users] (
    UserID                   NVARCHAR(255) NOT NULL PRIMARY KEY,
    FirstName                NVARCHAR(100) NOT NULL,
    Surname                  NVARCHAR(100) NOT NULL,
    EmailAddress             NVARCHAR(255) NOT NULL,
    HPPasswordListID         INT           NOT NULL DEFAULT 0,        -- last viewed folder, 0 = Passwords Home
    UserAccountSiteID        INT           NOT NULL DEFAULT 0,        -- 0 = an internal account
    ImpersonatingUser        NVARCHAR(5)   NOT NULL DEFAULT N'',      -- "True" while impersonating
    ViewAccessRequests       NVARCHAR(5)   NOT NULL DEFAULT N'False',
    ScreenResolution         NVARCHAR(20)  NOT NULL DEFAULT N'',      -- grid layouts are saved per resolution
    UserCultureInfo          NVARCHAR(20)  NOT NULL DEFAULT N'',      -- '' = the system culture
    PagerStyle               INT           NOT NULL DEFAULT 1,        -- 0 NextPrev (NextPrevAndNumeric on first load), 1 Advanced, 2 NumericPages
    HomePage_Records         INT           NOT NULL DEFAULT 20,       -- search grid page size, 0 = no paging
    ShowAccountTypeLabel     BIT           NOT NULL DEFAULT 1,
    ShowIconForURLFields     BIT           NOT NULL DEFAULT 1,
    Notes_Visible            NVARCHAR(5)   NOT NULL DEFAULT N'True',
    SortHomeFolderGrids      NVARCHAR(50)  NOT NULL DEFAULT N'',      -- '' or a search grid column name
    RememberLastPasswordList BIT           NOT NULL DEFAULT 1,
    PasswordsLoadOnDemand    NVARCHAR(5)   NOT NULL DEFAULT N'False',
    DefaultRSL               BIT           NOT NULL DEFAULT 1         -- 1 = the browser launcher by default
);
GO

-- The one row of system-wide settings; sign-in copies every column into the Session as well.
CREATE TABLE [SystemSettings] (
    CultureInfo                      NVARCHAR(20)  NOT NULL,
    PassiveNode                      BIT           NOT NULL,
    AllowDocuments                   BIT           NOT NULL,
    AllowViewPasswordListPermissions BIT           NOT NULL,
    CreateFoldersPasswordsHome       BIT           NOT NULL,
    ShowManageFolderPermissions      BIT           NOT NULL,
    ExpireNowViewAccess              BIT           NOT NULL,
    ModifyPermissions                NVARCHAR(50)  NOT NULL,          -- "x:Unlink:Delete" for Modify rights
    EnableCompareScreen              INT           NOT NULL,          -- sum of V=1, M=5, A=10 allowed to compare
    BrowserRSL                       BIT           NOT NULL,
    ClientRSL                        BIT           NOT NULL,
    RSLMatchingPasswords             BIT           NOT NULL,
    SessionRecordingWarning          BIT           NOT NULL,
    ShowEmailPermalinks              BIT           NOT NULL,
    ShowSelfDestructPassword         BIT           NOT NULL,
    SyncLinkedPasswordDeleteStatus   BIT           NOT NULL,
    BadPasswordStrengthIndicator     INT           NOT NULL,          -- 0-4, 5 = bad-password check off
    UseRegExMatchingBadPasswords     BIT           NOT NULL,
    PasswordMaskingLength            INT           NOT NULL,          -- 0 = mask as long as the password
    AutoHidePasswords                NVARCHAR(10)  NOT NULL,          -- seconds, '' = never
    AutoHidePasswordsComplexity      NVARCHAR(10)  NOT NULL,
    AutoHidePasswordsLength          NVARCHAR(10)  NOT NULL,
    SiteURL                          NVARCHAR(255) NOT NULL,          -- base of permalinks, no trailing slash
    BaseColor                        NVARCHAR(20)  NOT NULL           -- menu highlight colour
);
GO

CREATE TABLE [SecurityGroups] (
    SecurityGroupID   INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SecurityGroupName NVARCHAR(255)     NOT NULL
);
GO

CREATE TABLE [SecurityGroupsMembership] (
    SecurityGroupID INT           NOT NULL,
    UserID          NVARCHAR(255) NOT NULL,
    PRIMARY KEY (SecurityGroupID, UserID)
);
GO

-- A feature granted to a user (UserID) or to a security group (SecurityGroupID).
CREATE TABLE [FeaturePermissions] (
    FeatureName     NVARCHAR(100) NOT NULL,
    UserID          NVARCHAR(255) NULL,
    SecurityGroupID INT           NULL
);
GO

CREATE TABLE [SiteLocations] (
    SiteID       INT           NOT NULL PRIMARY KEY,
    SiteLocation NVARCHAR(100) NOT NULL
);
GO

CREATE TABLE [PasswordStrengthPolicies] (
    PasswordStrengthPolicyID   INT           NOT NULL PRIMARY KEY,
    MinimumLowerCaseCharacters INT           NOT NULL,
    MinimumUpperCaseCharacters INT           NOT NULL,
    MinimumNumericCharacters   INT           NOT NULL,
    MinimumSymbolCharacters    INT           NOT NULL,
    PreferredPasswordLength    INT           NOT NULL,
    RequiresUpperAndLowerCase  BIT           NOT NULL,
    CalculationWeightings      NVARCHAR(100) NOT NULL                 -- "Length;Lower;Upper;Numeric;Symbol" percentages
);
GO

-- The page matches some account types by exact spelling ("Active Directory", "MS SQL Server", ...).
CREATE TABLE [AccountTypes] (
    AccountTypeID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AccountType   NVARCHAR(100)     NOT NULL,
    ImageFileName NVARCHAR(255)     NULL                              -- under ~/images/LookupImages/
);
GO

-- Stored in lower case: the page lower-cases the password and then matches exactly.
CREATE TABLE [BadPasswords] (
    BadPassword NVARCHAR(255) NOT NULL
);
GO

CREATE TABLE [Hosts] (
    HostID                     INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    HostName                   NVARCHAR(255)     NOT NULL,
    HostTitle                  NVARCHAR(255)     NULL,
    HostType                   NVARCHAR(50)      NULL,
    OperatingSystem            NVARCHAR(100)     NULL,
    RemoteConnectionType       NVARCHAR(50)      NULL,                -- RDP, SSH, ...
    RemoteConnectionPortNumber INT               NULL,
    RemoteConnectionParameters NVARCHAR(1000)    NULL
);
GO

-- Folders (Folder = 1) and password lists (Folder = 0). Ids are given, not generated, because
-- Passwords Home is the row with id 0.
CREATE TABLE [PasswordLists] (
    PasswordListID           INT            NOT NULL PRIMARY KEY,
    PasswordList             NVARCHAR(255)  NOT NULL,
    Description              NVARCHAR(MAX)  NULL,
    Folder                   BIT            NOT NULL DEFAULT 0,
    TreePath                 NVARCHAR(4000) NOT NULL DEFAULT N'\',    -- path of the parent: '\' or '\A\B'
    SiteID                   INT            NOT NULL DEFAULT 0,       -- 0 = Internal, which has no SiteLocations row
    ImageFileName            NVARCHAR(255)  NULL,                     -- under ~/images/lookupimages/
    CustomPermalink          NVARCHAR(255)  NULL,
    ManualFolderPermissions  BIT            NOT NULL DEFAULT 0,
    PropagatePermissions     BIT            NOT NULL DEFAULT 0,
    PasswordStrengthPolicyID INT            NOT NULL DEFAULT 1,
    PrivatePasswordList      BIT            NOT NULL DEFAULT 0,
    ProvideAccessReason      BIT            NOT NULL DEFAULT 0,
    HidePasswords            BIT            NOT NULL DEFAULT 0,       -- values hidden from all but Admin
    PasswordResetEnabled     BIT            NOT NULL DEFAULT 0,
    SessionRecording         BIT            NOT NULL DEFAULT 0,
    RequiresCheckOut         BIT            NOT NULL DEFAULT 0,
    ChangeOnCheckin          BIT            NOT NULL DEFAULT 0,
    CheckInHour              INT            NOT NULL DEFAULT 1,       -- check-out duration
    CheckInMin               INT            NOT NULL DEFAULT 0
);
GO

-- One row per node with its parent; the root row (0, NULL) is Passwords Home.
CREATE TABLE [TreeViewState] (
    PasswordListID INT NOT NULL PRIMARY KEY,
    ParentListID   INT NULL
);
GO

-- A right (V view, M modify, A admin) on a folder or list, for a user or a security group.
-- A one-time row is used up (deleted) when the user first sees or copies a password of the list.
CREATE TABLE [PasswordListsACL] (
    PasswordListID  INT           NOT NULL,
    UserID          NVARCHAR(255) NULL,
    SecurityGroupID INT           NULL,
    Permissions     NVARCHAR(1)   NOT NULL,
    OneTimeAccess   BIT           NOT NULL DEFAULT 0
);
GO

-- Passwords are stored as plain text in this demo database; LinkID is shared by linked copies;
-- Deleted = 1 is the recycle bin.
CREATE TABLE [Passwords] (
    PasswordID           INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PasswordListID       INT               NOT NULL,
    Title                NVARCHAR(255)     NOT NULL,
    UserName             NVARCHAR(255)     NULL,
    Description          NVARCHAR(MAX)     NULL,
    AccountTypeID        INT               NULL,
    Password             NVARCHAR(MAX)     NOT NULL DEFAULT N'',      -- '' = a URL-only record
    URL                  NVARCHAR(2000)    NULL,
    Notes                NVARCHAR(MAX)     NULL,
    ExpiryDate           DATETIME          NULL,
    LinkID               INT               NULL,
    HostID               INT               NULL,
    ScriptID             INT               NULL,
    PasswordResetEnabled BIT               NOT NULL DEFAULT 0,
    CheckOutUserID       NVARCHAR(255)     NULL,                      -- holder; NULL = checked in
    CheckInAt            DATETIME          NULL,                      -- automatic check-in time
    Deleted              BIT               NOT NULL DEFAULT 0,
    DeletedBy            NVARCHAR(255)     NULL,
    DeletedDate          DATETIME          NULL
);
GO

-- Passwords with individual permissions: the grid only marks them with an icon, so who holds
-- them is not kept here.
CREATE TABLE [PasswordsACL] (
    PasswordACLID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PasswordID    INT               NOT NULL
);
GO

CREATE TABLE [FavoritePasswords] (
    FavoritePasswordID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID             NVARCHAR(255)     NOT NULL,
    PasswordID         INT               NOT NULL
);
GO

-- Documents of a folder or list (PasswordListID) or of a password (PasswordID). The content is
-- text, because the download code turns a string into the file's bytes.
CREATE TABLE [Documents] (
    DocumentID          INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PasswordListID      INT               NULL,
    PasswordID          INT               NULL,
    DocumentName        NVARCHAR(500)     NOT NULL,
    DocumentDescription NVARCHAR(MAX)     NULL,
    DocumentContent     NVARCHAR(MAX)     NOT NULL,
    Modified            DATETIME          NOT NULL,
    ModifiedBy          NVARCHAR(255)     NULL
);
GO

CREATE TABLE [ExternalLinks] (
    ExternalLinkID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PasswordListID INT               NOT NULL,
    URL            NVARCHAR(2000)    NOT NULL,
    Description    NVARCHAR(1000)    NULL
);
GO

-- A user's visible columns of a grid (GridType 'S' = the search grid).
CREATE TABLE [HomePageColumns] (
    UserID                   NVARCHAR(255) NOT NULL,
    GridType                 NVARCHAR(1)   NOT NULL,
    UserName_Visible         BIT           NOT NULL,
    Description_Visible      BIT           NOT NULL,
    AccountType_Visible      BIT           NOT NULL,
    URL_Visible              BIT           NOT NULL,
    Password_Visible         BIT           NOT NULL,
    PasswordStrength_Visible BIT           NOT NULL,
    ExpiryDate_Visible       BIT           NOT NULL,
    TreePath_Visible         BIT           NOT NULL,
    PRIMARY KEY (UserID, GridType)
);
GO

-- Saved grid layouts: the page size per user, grid and screen resolution (0 = no paging).
CREATE TABLE [GridSettings] (
    UserID           NVARCHAR(255) NOT NULL,
    GridName         NVARCHAR(100) NOT NULL,
    ScreenResolution NVARCHAR(20)  NOT NULL,
    PageSize         INT           NOT NULL,
    PRIMARY KEY (UserID, GridName, ScreenResolution)
);
GO

CREATE TABLE [Auditing] (
    AuditDate      DATETIME      NOT NULL,
    UserID         NVARCHAR(255) NULL,
    ActivityName   NVARCHAR(100) NOT NULL,
    Description    NVARCHAR(MAX) NOT NULL,
    PasswordListID INT           NULL,
    PasswordID     INT           NULL,
    HostID         INT           NULL
);
GO

CREATE TABLE [DebugInfo] (
    LogDate  DATETIME       NOT NULL,
    Title    NVARCHAR(255)  NOT NULL,
    Details  NVARCHAR(MAX)  NOT NULL,
    Category NVARCHAR(50)   NOT NULL,
    UserID   NVARCHAR(255)  NULL,
    PageURL  NVARCHAR(1000) NULL
);
GO

-- A user's subscription to an event on one list (PasswordListID) or on all lists (NULL).
CREATE TABLE [EmailSubscriptions] (
    UserID         NVARCHAR(255) NOT NULL,
    EventName      NVARCHAR(100) NOT NULL,
    PasswordListID INT           NULL
);
GO

-- Messages waiting for the mail service.
CREATE TABLE [EmailQueue] (
    ToAddress  NVARCHAR(255) NOT NULL,
    Subject    NVARCHAR(500) NOT NULL,
    Body       NVARCHAR(MAX) NOT NULL,
    QueuedDate DATETIME      NOT NULL
);
GO

-- Rows the page needs to open at all: the system settings, policy 1 (its strength indicator),
-- and Passwords Home (row 0, a folder) with its tree root. Site 0 needs no row: the page names
-- it "Internal" itself.
INSERT INTO [SystemSettings] (CultureInfo, PassiveNode, AllowDocuments, AllowViewPasswordListPermissions, CreateFoldersPasswordsHome,
    ShowManageFolderPermissions, ExpireNowViewAccess, ModifyPermissions, EnableCompareScreen, BrowserRSL, ClientRSL, RSLMatchingPasswords,
    SessionRecordingWarning, ShowEmailPermalinks, ShowSelfDestructPassword, SyncLinkedPasswordDeleteStatus, BadPasswordStrengthIndicator,
    UseRegExMatchingBadPasswords, PasswordMaskingLength, AutoHidePasswords, AutoHidePasswordsComplexity, AutoHidePasswordsLength, SiteURL, BaseColor)
VALUES (N'en-US', 0, 1, 1, 1,
    1, 1, N'True:True:True', 16, 1, 1, 1,
    1, 1, 1, 0, 0,
    0, 0, N'30', N'', N'', N'http://127.0.0.1:8080', N'#2d3e50');
GO

INSERT INTO [PasswordStrengthPolicies] (PasswordStrengthPolicyID, MinimumLowerCaseCharacters, MinimumUpperCaseCharacters,
    MinimumNumericCharacters, MinimumSymbolCharacters, PreferredPasswordLength, RequiresUpperAndLowerCase, CalculationWeightings)
VALUES (1, 1, 1, 1, 1, 12, 1, N'40;15;15;15;15');
GO

INSERT INTO [PasswordLists] (PasswordListID, PasswordList, Description, Folder, TreePath) VALUES (0, N'Passwords Home', N'', 1, N'\');
INSERT INTO [TreeViewState] (PasswordListID, ParentListID) VALUES (0, NULL);
GO
