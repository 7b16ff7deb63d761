-- The tables of Database.mdb. The build makes an empty database from this file beside cylalin.exe.
-- Dates are kept as the text of the date pickers.
CREATE TABLE 配件材料 (编号 TEXT, 名称 TEXT, 品牌 TEXT, 型号 TEXT, 车型 TEXT, 单位 TEXT, 进价 REAL, 售价 REAL, 备注 TEXT);
CREATE TABLE 员工档案 (姓名 TEXT, 性别 TEXT, 电话 TEXT, 手机 TEXT, 身份证 TEXT, 地址 TEXT, 说明 TEXT);
CREATE TABLE 客户信息 (客户编号 TEXT, 客户名称 TEXT, 客户类型 TEXT, 联系人 TEXT, 电话 TEXT, 手机 TEXT, 传真 TEXT, 邮编 TEXT, Email TEXT, 网址 TEXT, 税号 TEXT, 银行帐号 TEXT, 开户行 TEXT, 所属地区 TEXT, 地址 TEXT, 备注 TEXT, 卡号 TEXT, 生日 TEXT);
CREATE TABLE 客户类型 (名称 TEXT, 说明 TEXT);
CREATE TABLE 会员信息 (卡号 TEXT, 卡类型 TEXT, 客户编号 TEXT, 客户名称 TEXT, 发卡日期 TEXT, 身份证号 TEXT, 电话 TEXT, 地址 TEXT, 折扣 REAL, 状态 TEXT, 卡余额 REAL, 备注 TEXT);
CREATE TABLE 会员类型 (名称 TEXT, 说明 TEXT);
CREATE TABLE 供应商信息 (供应商编号 TEXT, 供应商名称 TEXT, 供应商类型 TEXT, 联系人 TEXT, 电话 TEXT, 传真 TEXT, 邮编 TEXT, Email TEXT, 网址 TEXT, 税号 TEXT, 银行帐号 TEXT, 开户行 TEXT, 所属地区 TEXT, 地址 TEXT, 备注 TEXT);
CREATE TABLE 供应商类型 (名称 TEXT, 说明 TEXT);
CREATE TABLE 车型 (名称 TEXT, 说明 TEXT);
CREATE TABLE 采购记录 (单号 TEXT, 供应商编号 TEXT, 供应商名称 TEXT, 导购员 TEXT, 总额 REAL, 已付 REAL, 日期 TEXT, 状态 TEXT, 说明 TEXT);
CREATE TABLE 采购配件材料 (单号 TEXT, 配件编号 TEXT, 配件名称 TEXT, 数量 REAL, 单价 REAL, 总额 REAL);
CREATE TABLE 采购订单 (单号 TEXT, 供应商编号 TEXT, 供应商名称 TEXT, 导购员 TEXT, 总额 REAL, 已付 REAL, 日期 TEXT, 开单日期 TEXT, 状态 TEXT, 说明 TEXT);
CREATE TABLE 采购订单材料 (单号 TEXT, 配件编号 TEXT, 配件名称 TEXT, 数量 REAL, 单价 REAL, 总额 REAL);
CREATE TABLE 采购退货记录 (单号 TEXT, 供应商编号 TEXT, 供应商名称 TEXT, 退货员 TEXT, 总额 REAL, 已收 REAL, 日期 TEXT, 状态 TEXT, 说明 TEXT);
CREATE TABLE 采购退货配件材料 (单号 TEXT, 配件编号 TEXT, 配件名称 TEXT, 数量 REAL, 单价 REAL, 总额 REAL);
CREATE TABLE 销售记录 (单号 TEXT, 客户编号 TEXT, 客户名称 TEXT, 业务员 TEXT, 总额 REAL, 已收 REAL, 日期 TEXT, 状态 TEXT, 说明 TEXT);
CREATE TABLE 销售记录材料 (单号 TEXT, 材料编号 TEXT, 材料名称 TEXT, 数量 REAL, 折扣 REAL, 单价 REAL, 金额 REAL);
CREATE TABLE 销售订单 (单号 TEXT, 客户编号 TEXT, 客户名称 TEXT, 业务员 TEXT, 总额 REAL, 已收 REAL, 日期 TEXT, 开单日期 TEXT, 状态 TEXT, 说明 TEXT);
CREATE TABLE 销售订单材料 (单号 TEXT, 材料编号 TEXT, 材料名称 TEXT, 数量 REAL, 折扣 REAL, 单价 REAL, 金额 REAL);
CREATE TABLE 销售退货记录 (单号 TEXT, 客户编号 TEXT, 客户名称 TEXT, 退货员 TEXT, 总额 REAL, 已付 REAL, 日期 TEXT, 状态 TEXT, 说明 TEXT);
CREATE TABLE 销售退货记录材料 (单号 TEXT, 材料编号 TEXT, 材料名称 TEXT, 数量 REAL, 折扣 REAL, 单价 REAL, 金额 REAL);
CREATE TABLE 库存输出 (配件编号 TEXT, 配件名称 TEXT, 品牌 TEXT, 型号 TEXT, 采购量 REAL, 销售量 REAL, 库存量 REAL);
CREATE TABLE 财务统计 (项目用途 TEXT, 金额 REAL, 类型 TEXT, 交易 REAL);
