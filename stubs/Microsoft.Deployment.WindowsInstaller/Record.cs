// Stand-in for Windows Installer's record (Microsoft.Deployment.WindowsInstaller.Record): numbered fields from 1, field
// 0 being the format text.
using System;
using System.Text;

namespace Microsoft.Deployment.WindowsInstaller
{
    public class Record : IDisposable
    {
        private readonly object[] _fields;

        /// <summary>
        /// The values become fields 1, 2, ...
        /// </summary>
        public Record(params object[] fields)
        {
            fields = fields ?? new object[0];
            _fields = new object[fields.Length + 1];
            Array.Copy(fields, 0, _fields, 1, fields.Length);
        }

        public int FieldCount
        {
            get { return _fields.Length - 1; }
        }

        public object this[int field]
        {
            get
            {
                CheckField(field);
                return _fields[field];
            }
            set
            {
                CheckField(field);
                _fields[field] = value;
            }
        }

        /// <summary>
        /// With a format text, its [n] are replaced by the fields; without one, the fields are listed as "1: value 2:
        /// value", as the installer formats a record.
        /// </summary>
        public override string ToString()
        {
            var text = new StringBuilder();
            var format = _fields[0] as string;
            if (!string.IsNullOrEmpty(format))
            {
                text.Append(format);
                for (var i = 1; i < _fields.Length; i++)
                {
                    text.Replace("[" + i + "]", Convert.ToString(_fields[i]));
                }
                return text.ToString();
            }
            for (var i = 1; i < _fields.Length; i++)
            {
                text.AppendFormat("{0}: {1} ", i, Convert.ToString(_fields[i]));
            }
            return text.ToString();
        }

        public void Dispose()
        {
        }

        private void CheckField(int field)
        {
            if (field < 0 || field >= _fields.Length)
            {
                throw new ArgumentOutOfRangeException("field");
            }
        }
    }
}
