-- Upgrade script ArcDepartments_Drop (My.Resources.ArcDepartments_Drop, run by DBUpdate.updateDB).
-- ArcDepartments: positions move to Base_Department; the old table is dropped.
INSERT INTO [dbo].[Base_Department] ([fGID], [fDeptName], [fContactName], [fPhone], [fState], [fRemark], [fRight])
SELECT NEWID(), d.DeptName, d.ContactName, d.Phone, CASE WHEN d.State = 0 THEN 0 ELSE 1 END, d.Remark, d.fRight
FROM [dbo].[ArcDepartments] AS d
WHERE NOT EXISTS (SELECT 1 FROM [dbo].[Base_Department] AS n WHERE n.fDeptName = d.DeptName)
GO
DROP TABLE [dbo].[ArcDepartments]
GO
