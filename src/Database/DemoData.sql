-- Demo data for the folder page (T-SQL), run after Schema.sql on a fresh database. The README
-- example and the tests start from it. Generated ids follow the insert order and are noted on
-- each row. Dates are relative to GETDATE(), so the demo stays valid whenever it is loaded.
--
-- Users:   demo   - Admin (A) on everything below; the page opens on folder 1.
--          viewer - View (V) only: on Home and folder 1 directly, on list 2 through the group
--                   "Auditors", and a one-time grant on list 3 (used up by the first view or copy).
-- Tree:    0 Passwords Home
--          +- 1 Demo Folder (folder, propagates permissions)
--          |  +- 2 Servers      (list: resets enabled, values hidden from non-admins)
--          |  +- 3 Web Accounts (list: a reason is required to see a password)
--          +- 4 Branch Office (folder at the site "Branch Office", manual permissions, empty)

INSERT INTO [Users] (UserID, FirstName, Surname, EmailAddress, HPPasswordListID, ScreenResolution, UserCultureInfo, DefaultRSL)
VALUES (N'demo', N'Demo', N'User', N'demo@example.com', 1, N'1920x1080', N'en-US', 0);
INSERT INTO [Users] (UserID, FirstName, Surname, EmailAddress, HPPasswordListID, ScreenResolution, UserCultureInfo, DefaultRSL)
VALUES (N'viewer', N'View', N'Only', N'viewer@example.com', 1, N'1920x1080', N'en-US', 0);
GO

INSERT INTO [SecurityGroups] (SecurityGroupName) VALUES (N'Auditors');                                   -- SecurityGroupID 1
INSERT INTO [SecurityGroupsMembership] (SecurityGroupID, UserID) VALUES (1, N'viewer');
INSERT INTO [FeaturePermissions] (FeatureName, UserID) VALUES (N'Record Remote Sessions', N'demo');
GO

INSERT INTO [SiteLocations] (SiteID, SiteLocation) VALUES (1, N'Branch Office');
INSERT INTO [AccountTypes] (AccountType) VALUES (N'Windows');                                            -- AccountTypeID 1
INSERT INTO [AccountTypes] (AccountType) VALUES (N'MS SQL Server');                                      -- AccountTypeID 2
INSERT INTO [BadPasswords] (BadPassword) VALUES (N'letmein');
INSERT INTO [Hosts] (HostName, HostTitle, HostType, OperatingSystem, RemoteConnectionType, RemoteConnectionPortNumber, RemoteConnectionParameters)
VALUES (N'web01.example.local', N'Web Server 01', N'Windows', N'Windows Server 2022', N'RDP', 3389, N'');    -- HostID 1
GO

INSERT INTO [PasswordLists] (PasswordListID, PasswordList, Description, Folder, TreePath, PropagatePermissions)
VALUES (1, N'Demo Folder', N'Credentials for the demo environment.', 1, N'\', 1);
INSERT INTO [PasswordLists] (PasswordListID, PasswordList, Description, Folder, TreePath, HidePasswords, PasswordResetEnabled, CheckInHour, CheckInMin)
VALUES (2, N'Servers', N'Server accounts.', 0, N'\Demo Folder', 1, 1, 2, 0);
INSERT INTO [PasswordLists] (PasswordListID, PasswordList, Description, Folder, TreePath, ProvideAccessReason)
VALUES (3, N'Web Accounts', N'Web site and portal accounts.', 0, N'\Demo Folder', 1);
INSERT INTO [PasswordLists] (PasswordListID, PasswordList, Description, Folder, TreePath, SiteID, ManualFolderPermissions)
VALUES (4, N'Branch Office', N'Credentials kept at the branch office.', 1, N'\', 1, 1);
INSERT INTO [TreeViewState] (PasswordListID, ParentListID) VALUES (1, 0);
INSERT INTO [TreeViewState] (PasswordListID, ParentListID) VALUES (2, 1);
INSERT INTO [TreeViewState] (PasswordListID, ParentListID) VALUES (3, 1);
INSERT INTO [TreeViewState] (PasswordListID, ParentListID) VALUES (4, 0);
GO

INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (0, N'demo', N'A');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (1, N'demo', N'A');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (2, N'demo', N'A');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (3, N'demo', N'A');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (4, N'demo', N'A');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (0, N'viewer', N'V');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions) VALUES (1, N'viewer', N'V');
INSERT INTO [PasswordListsACL] (PasswordListID, SecurityGroupID, Permissions) VALUES (2, 1, N'V');
INSERT INTO [PasswordListsACL] (PasswordListID, UserID, Permissions, OneTimeAccess) VALUES (3, N'viewer', N'V', 1);
GO

-- PasswordID 1: on host 1 with resets enabled (the session launcher), expires within a month.
INSERT INTO [Passwords] (PasswordListID, Title, UserName, Description, AccountTypeID, Password, HostID, PasswordResetEnabled, ExpiryDate)
VALUES (2, N'Web Server 01', N'administrator', N'IIS web server', 1, N'Xk9#mP2$vL7q', 1, 1, DATEADD(day, 10, GETDATE()));
-- PasswordID 2: checked out to demo.
INSERT INTO [Passwords] (PasswordListID, Title, UserName, Description, AccountTypeID, Password, ExpiryDate, CheckOutUserID, CheckInAt)
VALUES (2, N'Database Server', N'sa', N'Production SQL Server', 2, N'Qw7!tR4#zP9m', DATEADD(day, 90, GETDATE()), N'demo', DATEADD(day, 1, GETDATE()));
-- PasswordIDs 3 and 4: a linked pair (LinkID 1) across the two lists, with a bad password and notes.
INSERT INTO [Passwords] (PasswordListID, Title, UserName, Description, Password, Notes, LinkID)
VALUES (2, N'Backup Service', N'svc-backup', N'Backup agent account', N'letmein', N'<b>Rotate</b> after each restore test.', 1);
INSERT INTO [Passwords] (PasswordListID, Title, UserName, Description, Password, LinkID)
VALUES (3, N'Backup Service', N'svc-backup', N'Backup agent account', N'letmein', 1);
-- PasswordID 5: a web account with a URL and notes, in the list that requires a reason.
INSERT INTO [Passwords] (PasswordListID, Title, UserName, Description, Password, URL, Notes, ExpiryDate)
VALUES (3, N'Intranet Portal', N'jsmith', N'Staff intranet', N'Hn3$kW8!pQ2x', N'https://intranet.example.com', N'Shared with the help desk.', DATEADD(day, 200, GETDATE()));
GO

INSERT INTO [PasswordsACL] (PasswordID) VALUES (5);                                                   -- PasswordACLID 1
GO

-- DocumentIDs 1 and 2, both on folder 1; the second holds a script the download must strip.
INSERT INTO [Documents] (PasswordListID, DocumentName, DocumentDescription, DocumentContent, Modified, ModifiedBy)
VALUES (1, N'readme.txt', N'How the demo folder is organised', N'Servers holds the server accounts; Web Accounts holds the portal logins.', DATEADD(day, -3, GETDATE()), N'Demo User');
INSERT INTO [Documents] (PasswordListID, DocumentName, DocumentDescription, DocumentContent, Modified, ModifiedBy)
VALUES (1, N'report.html', N'Backup report', N'<h1>Backup report</h1><p>All restores passed.</p><script>alert(''report'')</script>', DATEADD(day, -1, GETDATE()), N'Demo User');
-- ExternalLinkIDs 1 and 2, on folder 1.
INSERT INTO [ExternalLinks] (PasswordListID, URL, Description) VALUES (1, N'https://www.example.com', N'Example home page');
INSERT INTO [ExternalLinks] (PasswordListID, URL, Description) VALUES (1, N'https://intranet.example.com/wiki', N'Team wiki');
GO

-- demo's search grid shows every column; viewer keeps the grid's defaults.
INSERT INTO [HomePageColumns] (UserID, GridType, UserName_Visible, Description_Visible, AccountType_Visible, URL_Visible, Password_Visible,
    PasswordStrength_Visible, ExpiryDate_Visible, TreePath_Visible)
VALUES (N'demo', N'S', 1, 1, 1, 1, 1, 1, 1, 1);
-- demo's saved layout of the documents grid: 10 records a page.
INSERT INTO [GridSettings] (UserID, GridName, ScreenResolution, PageSize) VALUES (N'demo', N'PasswordFolderDocuments', N'1920x1080', 10);
-- demo hears of every password viewed; viewer of copies from list 3.
INSERT INTO [EmailSubscriptions] (UserID, EventName, PasswordListID) VALUES (N'demo', N'Password Viewed', NULL);
INSERT INTO [EmailSubscriptions] (UserID, EventName, PasswordListID) VALUES (N'viewer', N'Password Copied To Clipboard', 3);
GO
