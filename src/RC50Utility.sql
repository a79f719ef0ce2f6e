-- The application database RC50Utility.db: settings, register programs, record layouts and option lists.
CREATE TABLE AppConfig (Config_name TEXT PRIMARY KEY, config_value TEXT);
INSERT INTO AppConfig VALUES ('MbTaskMaxAddrLength', '100'), ('MbTaskTimeOut', '10'), ('ZaldedorTCPPort', '8888');

-- One step of a register program: RREG reads ByteLength bytes at StartAddr, WREG writes WriteValue
-- there, or the config's register values when WriteValue is empty.
CREATE TABLE Reg_Prog (PID TEXT NOT NULL, SeqNo INTEGER NOT NULL, CmdName TEXT NOT NULL, StartAddr INTEGER NOT NULL,
  ByteLength INTEGER, WriteValue TEXT, Remark TEXT, PRIMARY KEY (PID, CmdName, StartAddr));
INSERT INTO Reg_Prog VALUES
  ('ReadConfig', 1, 'RREG', 0x000, 0x5E, '', 'Read System Status'),
  ('ReadConfig', 2, 'RREG', 0x100, 0x100, '', 'Read System Config 1'),
  ('ReadConfig', 3, 'RREG', 0x200, 0x5C, '', 'Read System Config 2'),
  ('ReadConfig', 4, 'RREG', 0x300, 0x14, '', 'Read Modbus Config'),
  ('WriteConfig', 1, 'WREG', 0x100, 0x100, '', 'Write System Config 1'),
  ('WriteConfig', 2, 'WREG', 0x200, 0x5C, '', 'Write System Config 2'),
  ('WriteConfig', 3, 'WREG', 0x300, 0x14, '', 'Write Modbus Config'),
  ('ReadExtras', 1, 'RREG', 0x400, 128, '', 'Read Extras'),
  ('WriteExtras', 1, 'WREG', 0x400, 128, '', 'Write Extras'),
  ('ReadRTC', 1, 'RREG', 0x4C, 6, '', 'Read System Time'),
  ('WriteRTC', 1, 'WREG', 0x4C, 6, '', 'Write System Time'),
  ('RebootHw', 1, 'WREG', 0x5D, 1, 'AA', 'Reboot System'),
  ('WriteTagUpdateMode', 1, 'WREG', 0x53, 2, '', 'Write Tag Update Mode');
-- Tasks in blocks of 16 records (256 bytes), tags in blocks of 3 records (219 bytes).
INSERT INTO Reg_Prog
  WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 3)
  SELECT 'ReadTasks', i + 1, 'RREG', 0x800 + i * 256, 256, '', printf('Read Tasks %d', i + 1) FROM n
  UNION ALL SELECT 'WriteConfig', i + 4, 'WREG', 0x800 + i * 256, 256, '', printf('Write Tasks %d', i + 1) FROM n;
INSERT INTO Reg_Prog
  WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 26)
  SELECT 'ReadDataTags', i + 1, 'RREG', 0x2000 + i * 219, min(219, 5840 - i * 219), '', printf('Read Tags %d', i + 1) FROM n
  UNION ALL SELECT 'WriteConfig', i + 8, 'WREG', 0x2000 + i * 219, min(219, 5840 - i * 219), '', printf('Write Tags %d', i + 1) FROM n;

-- The fields of a task record (MBTASK) and of a tag record (DATATAG), at their byte offsets.
CREATE TABLE Reg_DefineType (RegDataType TEXT NOT NULL, Reg_Name TEXT NOT NULL, Reg_HexAddr TEXT, Reg_ByteLength INTEGER,
  Reg_DataType TEXT, Reg_Accessible TEXT, Reg_FromAddr INTEGER, Reg_ToAddr INTEGER, PRIMARY KEY (RegDataType, Reg_Name));
CREATE TEMP TABLE Field (RegDataType, Reg_Name, Reg_FromAddr, Reg_ByteLength, Reg_DataType);
INSERT INTO Field VALUES
  ('MBTASK', 'TaskId', 0, 1, 'UINT8'),
  ('MBTASK', 'Actived', 1, 1, 'UINT8'),
  ('MBTASK', 'TimeOut', 2, 2, 'UINT16'),
  ('MBTASK', 'SlaveAddr', 4, 1, 'UINT8'),
  ('MBTASK', 'CommandNo', 5, 1, 'UINT8'),
  ('MBTASK', 'StartAddr', 6, 2, 'UINT16'),
  ('MBTASK', 'Quantity', 8, 2, 'UINT16'),
  ('MBTASK', 'StartTagID', 10, 1, 'UINT8'),
  ('MBTASK', 'NumTag', 11, 1, 'UINT8'),
  ('MBTASK', 'TaskResponse', 12, 1, 'UINT8'),
  ('MBTASK', 'TaskExceptionCode', 13, 1, 'UINT8'),
  ('MBTASK', 'Reserved', 14, 2, 'UINT16'),
  ('DATATAG', 'TagID', 0, 1, 'UINT8'),
  ('DATATAG', 'TagNo', 1, 1, 'UINT8'),
  ('DATATAG', 'TaskID', 2, 1, 'UINT8'),
  ('DATATAG', 'TagType', 3, 1, 'UINT8'),
  ('DATATAG', 'TagName', 4, 12, 'CHAR'),
  ('DATATAG', 'Unit', 16, 10, 'CHAR'),
  ('DATATAG', 'DataSwap', 26, 1, 'UINT8'),
  ('DATATAG', 'SlaveAddr', 27, 1, 'UINT8'),
  ('DATATAG', 'CommandNo', 28, 1, 'UINT8'),
  ('DATATAG', 'DecimalPoint', 29, 1, 'UINT8'),
  ('DATATAG', 'StartAddr', 30, 2, 'UINT16'),
  ('DATATAG', 'Quantity', 32, 2, 'UINT16'),
  ('DATATAG', 'ScaleInputMax', 34, 4, 'FLOAT'),
  ('DATATAG', 'ScaleInputMin', 38, 4, 'FLOAT'),
  ('DATATAG', 'ScaleOutputMax', 42, 4, 'FLOAT'),
  ('DATATAG', 'ScaleOutputMin', 46, 4, 'FLOAT'),
  ('DATATAG', 'ScaleGain', 50, 4, 'FLOAT'),
  ('DATATAG', 'AdjustGain', 54, 4, 'FLOAT'),
  ('DATATAG', 'AdjustOffset', 58, 4, 'FLOAT'),
  ('DATATAG', 'TagLastStatus', 62, 1, 'UINT8'),
  ('DATATAG', 'TagLastUpdateTime', 63, 6, 'TIME6'),
  ('DATATAG', 'TagLastValue', 69, 4, 'FLOAT');
INSERT INTO Reg_DefineType
  SELECT RegDataType, Reg_Name, printf('%02X', Reg_FromAddr), Reg_ByteLength, Reg_DataType, 'RW',
    Reg_FromAddr, Reg_FromAddr + Reg_ByteLength - 1 FROM Field;

-- Option lists: the values a setting takes and the name shown for each.
CREATE TABLE PropValue (PropName TEXT NOT NULL, PropValue INTEGER NOT NULL, ValueName TEXT NOT NULL, PRIMARY KEY (PropName, PropValue));
INSERT INTO PropValue VALUES
  ('Baudrate', 1200, '1200'), ('Baudrate', 2400, '2400'), ('Baudrate', 4800, '4800'), ('Baudrate', 9600, '9600'),
  ('Baudrate', 19200, '19200'), ('Baudrate', 38400, '38400'), ('Baudrate', 57600, '57600'), ('Baudrate', 115200, '115200'),
  ('DataBit', 7, '7'), ('DataBit', 8, '8'),
  ('ParityBit', 0, 'None'), ('ParityBit', 1, 'Odd'), ('ParityBit', 2, 'Even'),
  ('StopBit', 1, '1'), ('StopBit', 2, '2'),
  ('DataTransferMode', 0, 'Interval'), ('DataTransferMode', 1, 'Schedule'), ('DataTransferMode', 2, 'Interval and Schedule'),
  ('DHCPEnable', 0, 'Disable'), ('DHCPEnable', 1, 'Enable'),
  ('LoggingEnable', 0, 'Disable'), ('LoggingEnable', 1, 'Enable'),
  ('SerialInterfaceMode', 0, 'RS-232'), ('SerialInterfaceMode', 1, 'RS-485'), ('SerialInterfaceMode', 2, 'RS-422'),
  ('SerialProtocol', 0, 'Modbus RTU'), ('SerialProtocol', 1, 'Modbus ASCII'),
  ('SynchronizeTableFlag', 0, 'Not synchronized'), ('SynchronizeTableFlag', 1, 'Synchronized'),
  ('SynchronizeTableMode', 16, 'Synchronize log table and tags'), ('SynchronizeTableMode', 32, 'Synchronize tags only'),
  ('SynchronizationStatus', 0, 'Idle'), ('SynchronizationStatus', 1, 'Connecting to server'),
  ('SynchronizationStatus', 2, 'Transferring buffered data'), ('SynchronizationStatus', 3, 'Updating tables'),
  ('SynchronizationStatus', 129, 'Error: cannot connect to server'), ('SynchronizationStatus', 130, 'Error: table update failed'),
  ('SynchronizationStatus', 131, 'Completed with server response'), ('SynchronizationStatus', 170, 'Synchronization succeeded'),
  ('ModCmdNo', 1, 'Coil (0x)'), ('ModCmdNo', 2, 'Discrete Input (1x)'), ('ModCmdNo', 3, 'Holding Register (4x)'),
  ('ModCmdNo', 4, 'Input Register (3x)'),
  ('TagType', 1, 'BIT'), ('TagType', 2, 'CHAR'), ('TagType', 3, 'INT8'), ('TagType', 4, 'UINT8'), ('TagType', 5, 'INT16'),
  ('TagType', 6, 'UINT16'), ('TagType', 7, 'INT32'), ('TagType', 8, 'UINT32'), ('TagType', 9, 'FLOAT'), ('TagType', 10, 'BCD8'),
  ('TagType', 11, 'BCD16'), ('TagType', 12, 'BCD32'), ('TagType', 13, 'STRING'),
  ('DataSwap', 0, 'None'), ('DataSwap', 1, 'Swap bytes'), ('DataSwap', 2, 'Swap words'), ('DataSwap', 3, 'Swap bytes and words'),
  ('TagStatus', 0, 'Unused'), ('TagStatus', 1, 'Used'),
  ('TagLastStatus', 0, 'OK'), ('TagLastStatus', 1, 'Timeout'), ('TagLastStatus', 2, 'Exception'), ('TagLastStatus', 3, 'Bad value'),
  ('TaskActivated', 0, 'Inactive'), ('TaskActivated', 170, 'Active'),
  ('TaskResponse', 0, 'No response'), ('TaskResponse', 1, 'OK'), ('TaskResponse', 2, 'Timeout'), ('TaskResponse', 3, 'Exception'),
  ('TaskExceptionCode', 0, 'None'), ('TaskExceptionCode', 1, 'Illegal function'), ('TaskExceptionCode', 2, 'Illegal data address'),
  ('TaskExceptionCode', 3, 'Illegal data value'), ('TaskExceptionCode', 4, 'Slave device failure');
