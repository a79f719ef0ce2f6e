-- The prototype config model.rcc: the register map of an RC50 with every value cleared.
CREATE TABLE Reg_AddrMap (Page_Name TEXT NOT NULL, Reg_Name TEXT NOT NULL, Reg_HexAddr TEXT, Reg_ByteLength INTEGER,
  Reg_DataType TEXT, Reg_Accessible TEXT, Reg_FromAddr INTEGER, Reg_ToAddr INTEGER, Reg_Value TEXT,
  PRIMARY KEY (Page_Name, Reg_Name));

CREATE TEMP TABLE Reg (Page_Name, Reg_Name, Reg_FromAddr, Reg_ByteLength, Reg_DataType);
INSERT INTO Reg VALUES
  ('SystemStatus', 'FirmwareRelease', 0x00, 1, 'UINT8'),
  ('SystemStatus', 'FirmwareMajor', 0x01, 1, 'UINT8'),
  ('SystemStatus', 'FirmwareMinor', 0x02, 1, 'UINT8'),
  ('SystemStatus', 'PCBVersion', 0x03, 1, 'CHAR'),
  ('SystemStatus', 'SerialNumber', 0x04, 8, 'CHAR'),
  ('SystemStatus', 'ModelID', 0x0C, 32, 'CHAR'),
  ('SystemStatus', 'MacAddr', 0x2C, 6, 'MAC6'),
  ('SystemStatus', 'IP4Address', 0x32, 4, 'IPV4'),
  ('SystemStatus', 'IP4SubnetMask', 0x36, 4, 'IPV4'),
  ('SystemStatus', 'IP4DefaultGateway', 0x3A, 4, 'IPV4'),
  ('SystemStatus', 'IP4DnsPrimary', 0x3E, 4, 'IPV4'),
  ('SystemStatus', 'IP4DnsSecondary', 0x42, 4, 'IPV4'),
  ('SystemStatus', 'LastConnectionTime', 0x46, 6, 'TIME6'),
  ('SystemStatus', 'SystemTime', 0x4C, 6, 'TIME6'),
  ('SystemStatus', 'SynchronizationStatus', 0x52, 1, 'UINT8'),
  ('SystemStatus', 'SynchronizeTableMode', 0x53, 2, 'UINT8'),
  ('SystemStatus', 'SynchronizeTableFlag', 0x55, 1, 'UINT8'),
  ('SystemStatus', 'SynchronizeTagsBuffer', 0x56, 2, 'UINT16'),
  ('SystemStatus', 'SaveSetting', 0x5C, 1, 'UINT8'),
  ('SystemStatus', 'RebootSystem', 0x5D, 1, 'UINT8'),
  ('SystemConfig', 'ModuleName', 0x100, 32, 'CHAR'),
  ('SystemConfig', 'GroupName', 0x120, 32, 'CHAR'),
  ('SystemConfig', 'GroupPassword', 0x140, 32, 'CHAR'),
  ('SystemConfig', 'Hostname', 0x160, 64, 'CHAR'),
  ('SystemConfig', 'HostScriptFile', 0x1A0, 96, 'CHAR'),
  ('SystemConfig', 'HostTableName', 0x200, 32, 'CHAR'),
  ('SystemConfig', 'IP4Address', 0x220, 4, 'IPV4'),
  ('SystemConfig', 'IP4SubnetMask', 0x224, 4, 'IPV4'),
  ('SystemConfig', 'IP4DefaultGateway', 0x228, 4, 'IPV4'),
  ('SystemConfig', 'IP4DnsPrimary', 0x22C, 4, 'IPV4'),
  ('SystemConfig', 'IP4DnsSecondary', 0x230, 4, 'IPV4'),
  ('SystemConfig', 'IP4HostAddress', 0x234, 4, 'IPV4'),
  ('SystemConfig', 'HostPort', 0x238, 2, 'UINT16'),
  ('SystemConfig', 'DHCPEnable', 0x23A, 1, 'UINT8'),
  ('SystemConfig', 'UseStaticDNS', 0x23B, 1, 'UINT8'),
  ('SystemConfig', 'LoggingEnable', 0x23C, 1, 'UINT8'),
  ('SystemConfig', 'DataTransferMode', 0x23D, 1, 'UINT8'),
  ('SystemConfig', 'IntervalTime', 0x23E, 4, 'UINT32'),
  ('SystemConfig', 'ScheduleStart', 0x242, 6, 'TIME6'),
  ('SystemConfig', 'ScheduleStop', 0x248, 6, 'TIME6'),
  ('SystemConfig', 'ScheduleWorkDay', 0x24E, 1, 'UINT8'),
  ('SystemConfig', 'TrancsactionTimeout', 0x24F, 2, 'UINT16'),
  ('SystemConfig', 'ConnectionTimeout', 0x251, 2, 'UINT16'),
  ('SystemConfig', 'ConnectionRetries', 0x253, 1, 'UINT8'),
  ('SystemConfig', 'DelayBetweenConnect', 0x254, 2, 'UINT16'),
  ('SystemConfig', 'WriteBackEnable', 0x256, 1, 'UINT8'),
  ('SystemConfig', 'WriteBackInterval', 0x257, 4, 'UINT32'),
  ('SystemConfig', 'ExtrasEnable', 0x25B, 1, 'UINT8'),
  ('ModbusConfig', 'BaudRate', 0x300, 4, 'UINT32'),
  ('ModbusConfig', 'DataBit', 0x304, 1, 'UINT8'),
  ('ModbusConfig', 'ParityBit', 0x305, 1, 'UINT8'),
  ('ModbusConfig', 'StopBit', 0x306, 1, 'UINT8'),
  ('ModbusConfig', 'SerialInterfaceMode', 0x307, 1, 'UINT8'),
  ('ModbusConfig', 'SerialProtocol', 0x308, 2, 'UINT16'),
  ('ModbusConfig', 'ModbusTimeout', 0x30A, 2, 'UINT16'),
  ('ModbusConfig', 'DelayBetweenTask', 0x30C, 2, 'UINT16'),
  ('ModbusConfig', 'TotalOfActivedTasks', 0x30E, 1, 'UINT8'),
  ('ModbusConfig', 'TotalOfTags', 0x30F, 1, 'UINT8'),
  ('ModbusConfig', 'BadValue', 0x310, 4, 'FLOAT'),
  ('Extras', 'Message', 0x400, 128, 'CHAR');
-- 64 task records of 16 bytes from 0x800, 80 tag records of 73 bytes from 0x2000.
INSERT INTO Reg
  WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 63)
  SELECT 'ModbusTask', printf('MbTask%02d', i), 0x800 + i * 16, 16, 'MBTASK' FROM n;
INSERT INTO Reg
  WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 79)
  SELECT 'DataTag', printf('DataTag%02d', i), 0x2000 + i * 73, 73, 'DATATAG' FROM n;

INSERT INTO Reg_AddrMap
  SELECT Page_Name, Reg_Name, printf('%04X', Reg_FromAddr), Reg_ByteLength, Reg_DataType,
    CASE Page_Name WHEN 'SystemStatus' THEN 'R' ELSE 'RW' END,
    Reg_FromAddr, Reg_FromAddr + Reg_ByteLength - 1, hex(zeroblob(Reg_ByteLength))
  FROM Reg;

-- Settings a new config starts with.
UPDATE Reg_AddrMap SET Reg_Value = hex('module1') || substr(Reg_Value, 15) WHERE Reg_Name = 'ModuleName';
UPDATE Reg_AddrMap SET Reg_Value = '00002580' WHERE Reg_Name = 'BaudRate';
UPDATE Reg_AddrMap SET Reg_Value = '08' WHERE Reg_Name = 'DataBit';
UPDATE Reg_AddrMap SET Reg_Value = '01' WHERE Reg_Name = 'StopBit';
UPDATE Reg_AddrMap SET Reg_Value = '01' WHERE Reg_Name = 'DHCPEnable';
