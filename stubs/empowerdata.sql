-- Stand-in for the sign-in database (empowerdata): the four tables, and the columns, that
-- frmMain.InitializeConnection and frmMain.loadUsers read. ApplicationTable's row for AppId 23 points
-- at this machine's MariaDB and the mail database (AppPwd is Enkrypt("mailguard")); employee 1001,
-- password "secret", may use it.
CREATE TABLE IF NOT EXISTS ApplicationTable (AppId int NOT NULL PRIMARY KEY, AppIp varchar(255), AppUID varchar(255), AppPwd varchar(255), AppDatabase varchar(255));
CREATE TABLE IF NOT EXISTS EmployeeTable (EmpId int NOT NULL PRIMARY KEY, EmpName varchar(255));
CREATE TABLE IF NOT EXISTS emp_pwdTable (EmpId int NOT NULL PRIMARY KEY, Pass varchar(255));
CREATE TABLE IF NOT EXISTS emp_ProgramAccessTable (EmpId int NOT NULL, AppId int NOT NULL, UserType varchar(50), PRIMARY KEY (EmpId, AppId));
INSERT IGNORE INTO ApplicationTable VALUES (23, '127.0.0.1', 'mailguard', 'lx1hWZa9k0RQLp+dtegxkg==', 'hmailserver');
INSERT IGNORE INTO EmployeeTable VALUES (1001, 'Administrator');
INSERT IGNORE INTO emp_pwdTable VALUES (1001, 'secret');
INSERT IGNORE INTO emp_ProgramAccessTable VALUES (1001, 23, 'admin');
