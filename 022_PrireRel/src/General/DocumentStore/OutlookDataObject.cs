/*
 * Wraps the data of a drag so that Outlook's virtual files can be read: FileGroupDescriptor is
 * parsed into an array of file names, and FileContents into one MemoryStream per name. Contents
 * are fetched file by file through the COM IDataObject interface with an index, copying either an
 * IStream or an HGLOBAL block into memory and freeing the medium afterwards. Every other request,
 * and every SetData or GetDataPresent call, passes straight to the wrapped object.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using ComTypes = System.Runtime.InteropServices.ComTypes;

namespace PrireRel.General.DocumentStore
{
    /// <summary>
    /// Reads files dragged from Outlook: "FileGroupDescriptor" gives the file names and
    /// "FileContents" one stream per file, fetched by index from the drag's COM data object.
    /// Every other format is read from the drag data as it is.
    /// </summary>
    public class OutlookDataObject : System.Windows.Forms.IDataObject
    {
        // FILEDESCRIPTORA: flags (4), clsid (16), sizel (8), pointl (8), attributes (4), three
        // file times (24), size (8), then the 260-byte name.
        private const int FileDescriptorNameOffset = 72;
        /// <summary>
        /// 332 bytes per descriptor; the entries follow a 4-byte count.
        /// </summary>
        private const int FileDescriptorSize = FileDescriptorNameOffset + 260;

        private System.Windows.Forms.IDataObject underlying;

        public OutlookDataObject(System.Windows.Forms.IDataObject underlying)
        {
            this.underlying = underlying;
        }

        public object GetData(string format)
        {
            return GetData(format, true);
        }

        public object GetData(string format, bool autoConvert)
        {
            if (format == "FileGroupDescriptor")
            {
                // Expects the wrapped object to return a MemoryStream for this format; the first
                // four bytes hold the file count.
                byte[] descriptor = ((MemoryStream)underlying.GetData("FileGroupDescriptor", autoConvert)).ToArray();
                int count = BitConverter.ToInt32(descriptor, 0);
                string[] names = new string[count];
                for (int i = 0; i < count; i++)
                {
                    // For file 1 the name starts at 4 + 332 + 72 = 408.
                    int nameStart = 4 + i * FileDescriptorSize + FileDescriptorNameOffset;
                    // The name ends at its first zero byte within its 260 bytes; when there is
                    // none, all 260 bytes are taken.
                    int nameEnd = Array.IndexOf(descriptor, (byte)0, nameStart, 260);
                    // Encoding.Default is the machine's ANSI code page, matching the single-byte
                    // names of this descriptor form.
                    names[i] = Encoding.Default.GetString(descriptor, nameStart, (nameEnd < 0 ? nameStart + 260 : nameEnd) - nameStart);
                }
                return names;
            }
            if (format == "FileContents")
            {
                // The descriptor is read again only for its count, so the streams line up with the
                // names by index.
                string[] names = (string[])GetData("FileGroupDescriptor", autoConvert);
                MemoryStream[] contents = new MemoryStream[names.Length];
                for (int i = 0; i < names.Length; i++)
                {
                    contents[i] = GetFileContents(i);
                }
                return contents;
            }
            return underlying.GetData(format, autoConvert);
        }

        private MemoryStream GetFileContents(int index)
        {
            ComTypes.FORMATETC format = new ComTypes.FORMATETC();
            // lindex selects the file by its position in the descriptor, and either a stream or a
            // memory handle is accepted.
            format.cfFormat = (short)DataFormats.GetFormat("FileContents").Id;
            format.dwAspect = ComTypes.DVASPECT.DVASPECT_CONTENT;
            format.lindex = index;
            format.tymed = ComTypes.TYMED.TYMED_ISTREAM | ComTypes.TYMED.TYMED_HGLOBAL;
            // The cast below requires the wrapped object to implement the COM IDataObject
            // interface, as the Windows Forms DataObject does; otherwise it throws.
            ComTypes.STGMEDIUM medium;
            ((ComTypes.IDataObject)underlying).GetData(ref format, out medium);
            try
            {
                // Any medium other than a stream is treated as an HGLOBAL handle.
                if (medium.tymed == ComTypes.TYMED.TYMED_ISTREAM)
                {
                    ComTypes.IStream stream = (ComTypes.IStream)Marshal.GetObjectForIUnknown(medium.unionmember);
                    ComTypes.STATSTG stat;
                    stream.Stat(out stat, 1);
                    // The stream's reported size sets the buffer; Read is given a null pointer for
                    // the count of bytes read, so no count comes back.
                    byte[] data = new byte[stat.cbSize];
                    stream.Read(data, data.Length, IntPtr.Zero);
                    // Only the runtime wrapper is released here; the medium itself is freed in
                    // finally.
                    Marshal.ReleaseComObject(stream);
                    return new MemoryStream(data);
                }
                int size = GlobalSize(medium.unionmember).ToInt32();
                byte[] bytes = new byte[size];
                // The handle is locked only while its bytes are copied.
                IntPtr pointer = GlobalLock(medium.unionmember);
                Marshal.Copy(pointer, bytes, 0, size);
                GlobalUnlock(medium.unionmember);
                return new MemoryStream(bytes);
            }
            finally
            {
                // Runs on both paths and also when reading throws, so once GetData has succeeded
                // the medium is freed.
                ReleaseStgMedium(ref medium);
            }
        }

        public object GetData(Type format)
        {
            return underlying.GetData(format);
        }

        public bool GetDataPresent(string format)
        {
            return underlying.GetDataPresent(format);
        }

        public bool GetDataPresent(string format, bool autoConvert)
        {
            return underlying.GetDataPresent(format, autoConvert);
        }

        public bool GetDataPresent(Type format)
        {
            return underlying.GetDataPresent(format);
        }

        public string[] GetFormats()
        {
            return underlying.GetFormats();
        }

        public string[] GetFormats(bool autoConvert)
        {
            return underlying.GetFormats(autoConvert);
        }

        public void SetData(object data)
        {
            underlying.SetData(data);
        }

        public void SetData(string format, object data)
        {
            underlying.SetData(format, data);
        }

        public void SetData(Type format, object data)
        {
            underlying.SetData(format, data);
        }

        public void SetData(string format, bool autoConvert, object data)
        {
            underlying.SetData(format, autoConvert, data);
        }

        [DllImport("kernel32.dll")]
        private static extern IntPtr GlobalLock(IntPtr hMem);

        [DllImport("kernel32.dll")]
        private static extern bool GlobalUnlock(IntPtr hMem);

        [DllImport("kernel32.dll")]
        private static extern IntPtr GlobalSize(IntPtr hMem);

        [DllImport("ole32.dll")]
        private static extern void ReleaseStgMedium(ref ComTypes.STGMEDIUM pmedium);
    }
}
