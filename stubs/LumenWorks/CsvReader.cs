// Stand-in for LumenWorks.Framework.IO.Csv (LumenWorks CSV reader): a forward-only reader of comma-separated
// records with the members that the project's files call. CsvHelper's parser splits the records (quotes, line
// breaks); blank lines are skipped and spaces around a field are dropped.
using System;
using System.Globalization;
using System.IO;
using CsvHelper;
using CsvHelper.Configuration;

namespace LumenWorks.Framework.IO.Csv
{
    public class CsvReader : IDisposable
    {
        private readonly CsvParser _Parser;
        private int _FieldCount = -1;
        private string[] _Ahead;
        private string[] _Record;
        private long _Index = -1;

        /// <summary>With hasHeaders the first record names the fields and is not handed out as a record.</summary>
        public CsvReader(TextReader reader, bool hasHeaders)
        {
            var vConfig = new CsvConfiguration(CultureInfo.InvariantCulture)
            {
                HasHeaderRecord = hasHeaders,
                TrimOptions = TrimOptions.Trim
            };
            _Parser = new CsvParser(reader, vConfig);
            if (hasHeaders)
                _FieldCount = readRecord()?.Length ?? 0;
        }

        /// <summary>The number of fields of the first record; asked before any record is read, it reads that record ahead.</summary>
        public int FieldCount
        {
            get
            {
                if (_FieldCount < 0)
                {
                    _Ahead = readRecord();
                    _FieldCount = _Ahead?.Length ?? 0;
                }
                return _FieldCount;
            }
        }

        /// <summary>The index from 0 of the current record, -1 before the first.</summary>
        public long CurrentRecordIndex => _Index;

        /// <summary>Moves to the next record; False at the end of the data.</summary>
        public bool ReadNextRecord()
        {
            if (_FieldCount < 0) _ = FieldCount;
            _Record = _Ahead ?? readRecord();
            _Ahead = null;
            if (_Record == null) return false;
            _Index++;
            return true;
        }

        /// <summary>A field of the current record.</summary>
        public string this[int field]
        {
            get
            {
                if (_Record == null)
                    throw new InvalidOperationException("There is no current record.");
                if (field < 0 || field >= _Record.Length)
                    throw new ArgumentOutOfRangeException(nameof(field), field, "Record " + _Index + " has " + _Record.Length + " fields.");
                return _Record[field];
            }
        }

        /// <summary>A field of the record with that index: the current one or one further on, which is read up to.</summary>
        public string this[long record, int field]
        {
            get
            {
                if (record < _Index)
                    throw new InvalidOperationException("Record " + record + " has already been passed.");
                while (_Index < record)
                    if (!ReadNextRecord())
                        throw new ArgumentOutOfRangeException(nameof(record), record, "There is no such record.");
                return this[field];
            }
        }

        private string[] readRecord()
        {
            return _Parser.Read() ? _Parser.Record : null;
        }

        public void Dispose()
        {
            _Parser.Dispose();
        }
    }
}
