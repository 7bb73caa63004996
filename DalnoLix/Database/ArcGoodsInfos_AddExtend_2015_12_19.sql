-- Upgrade script ArcGoodsInfos_AddExtend_2015_12_19 (My.Resources.ArcGoodsInfos_AddExtend_2015_12_19, run by DBUpdate.updateDB).
-- ArcGoodsInfos: the extend columns of ProductEntity.
ALTER TABLE [dbo].[ArcGoodsInfos] ADD
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL
GO
