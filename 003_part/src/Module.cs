/*
 * Each public method turns VCHDF's int handles into library ids with Id, calls the native
 * function, and turns any id it gets back into a handle with Handle, so all handles index one
 * static list. No method removes an entry: a closed object's handle still points at its old id,
 * and an id the library hands out again gets its earlier handle back. The native type ids are
 * library global variables, not functions, so they are read through dlopen and dlsym.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;

/// <summary>
/// Binding to Debian's HDF5 library (1.10) for VCHDF. VCHDF keeps ids in an int while the
/// library's hid_t is 64-bit, so ids are handed out as small numbers: 0 passes through as
/// H5P_DEFAULT / H5S_ALL and negative values as errors. Object type codes and the version check
/// are answered the way VCHDF expects them (HDF5 1.6).
/// </summary>
public static unsafe class Module
{
    const string Lib = "libhdf5_serial.so.103";

    /// <summary>
    /// Handle n stands for ids[n - 1]. The list only grows.
    /// </summary>
    static readonly List<long> ids = new List<long>();

    /// <summary>
    /// Zero and negative ids come back unchanged. A stored id gets its existing handle, and a new
    /// id is appended. With two ids stored, a third new one lands at index 2 and is returned as 3.
    /// </summary>
    static int Handle(long id)
    {
        if (id <= 0) return (int)id;
        int index = ids.IndexOf(id);
        if (index < 0) { ids.Add(id); index = ids.Count - 1; }
        return index + 1;
    }

    /// <summary>
    /// A handle larger than the list's count makes the list indexer throw
    /// ArgumentOutOfRangeException.
    /// </summary>
    static long Id(int handle)
    {
        return handle <= 0 ? handle : ids[handle - 1];
    }

    [DllImport(Lib, EntryPoint = "H5open")] static extern int h5open();
    [DllImport(Lib, EntryPoint = "H5get_libversion")] static extern int h5get_libversion(out uint major, out uint minor, out uint release);
    [DllImport(Lib, EntryPoint = "H5Fopen")] static extern long h5fopen(string name, uint flags, long fapl);
    [DllImport(Lib, EntryPoint = "H5Fclose")] static extern int h5fclose(long id);
    [DllImport(Lib, EntryPoint = "H5Gclose")] static extern int h5gclose(long id);
    [DllImport(Lib, EntryPoint = "H5Gget_objtype_by_idx")] static extern int h5gget_objtype_by_idx(long loc, ulong idx);
    /// <summary>
    /// Module's H5Dopen passes 0 as the access list, the library's value of H5P_DEFAULT.
    /// </summary>
    [DllImport(Lib, EntryPoint = "H5Dopen2")] static extern long h5dopen2(long loc, string name, long dapl);
    [DllImport(Lib, EntryPoint = "H5Dget_space")] static extern long h5dget_space(long id);
    [DllImport(Lib, EntryPoint = "H5Dget_type")] static extern long h5dget_type(long id);
    [DllImport(Lib, EntryPoint = "H5Dread")] static extern int h5dread(long id, long memType, long memSpace, long fileSpace, long xfer, void* buffer);
    [DllImport(Lib, EntryPoint = "H5Dclose")] static extern int h5dclose(long id);
    [DllImport(Lib, EntryPoint = "H5Sget_simple_extent_ndims")] static extern int h5sget_simple_extent_ndims(long id);
    [DllImport(Lib, EntryPoint = "H5Sselect_all")] static extern int h5sselect_all(long id);
    [DllImport(Lib, EntryPoint = "H5Sclose")] static extern int h5sclose(long id);
    [DllImport(Lib, EntryPoint = "H5Aget_num_attrs")] static extern int h5aget_num_attrs(long id);
    [DllImport(Lib, EntryPoint = "H5Aopen_idx")] static extern long h5aopen_idx(long id, uint idx);
    [DllImport(Lib, EntryPoint = "H5Tget_size")] static extern UIntPtr h5tget_size(long id);
    [DllImport(Lib, EntryPoint = "H5Tget_class")] static extern int h5tget_class(long id);
    [DllImport(Lib, EntryPoint = "H5Tget_order")] static extern int h5tget_order(long id);
    [DllImport(Lib, EntryPoint = "H5Tclose")] static extern int h5tclose(long id);
    [DllImport("libdl.so.2")] static extern IntPtr dlopen(string file, int mode);
    [DllImport("libdl.so.2")] static extern IntPtr dlsym(IntPtr handle, string name);

    public static int H5open() { return h5open(); }

    /// <summary>
    /// 0 when the library is at least the version asked for, -1 otherwise (the library's own
    /// check aborts the process on any mismatch).
    /// </summary>
    public static int H5check_version(uint major, uint minor, uint release)
    {
        uint a, b, c;
        h5get_libversion(out a, out b, out c);
        // Versions are packed as major*1000000 + minor*1000 + release in long arithmetic. A
        // library reporting 1.10.4 gives 1010004, which is at least the 1006004 of 1.6.4, so the
        // result is 0.
        return (a * 1000000L + b * 1000L + c) >= (major * 1000000L + minor * 1000L + release) ? 0 : -1;
    }

    public static int H5Fopen(string name, uint flags, int fapl) { return Handle(h5fopen(name, flags, Id(fapl))); }
    public static int H5Fclose(int id) { return h5fclose(Id(id)); }
    public static int H5Gclose(int id) { return h5gclose(Id(id)); }

    /// <summary>Codes of HDF5 1.6: link 0, group 1, dataset 2, type 3.</summary>
    public static int H5Gget_objtype_by_idx(int loc, ulong idx)
    {
        int type = h5gget_objtype_by_idx(Id(loc), idx);
        // The library's codes move up by one and wrap around: 0 (group) becomes 1, 1 (dataset)
        // becomes 2, 2 (type) becomes 3 and 3 (link) becomes 0. Negative results and codes above 3
        // pass unchanged.
        return type < 0 || type > 3 ? type : (type + 1) % 4;
    }

    public static int H5Dopen(int loc, string name) { return Handle(h5dopen2(Id(loc), name, 0)); }
    public static int H5Dget_space(int id) { return Handle(h5dget_space(Id(id))); }
    public static int H5Dget_type(int id) { return Handle(h5dget_type(Id(id))); }
    public static int H5Dread(int id, int memType, int memSpace, int fileSpace, int xfer, void* buffer)
    {
        // Every argument goes through Id, so H5S_ALL and H5P_DEFAULT given as 0 reach the library
        // as 0. The buffer is a raw pointer, so its memory must stay fixed until the call returns.
        return h5dread(Id(id), Id(memType), Id(memSpace), Id(fileSpace), Id(xfer), buffer);
    }
    public static int H5Dclose(int id) { return h5dclose(Id(id)); }
    public static int H5Sget_simple_extent_ndims(int id) { return h5sget_simple_extent_ndims(Id(id)); }
    public static int H5Sselect_all(int id) { return h5sselect_all(Id(id)); }
    public static int H5Sclose(int id) { return h5sclose(Id(id)); }
    public static int H5Aget_num_attrs(int id) { return h5aget_num_attrs(Id(id)); }
    public static int H5Aopen_idx(int id, uint idx) { return Handle(h5aopen_idx(Id(id), idx)); }
    public static uint H5Tget_size(int id) { return (uint)h5tget_size(Id(id)); }
    public static int H5Tget_class(int id) { return h5tget_class(Id(id)); }
    public static int H5Tget_order(int id) { return h5tget_order(Id(id)); }
    public static int H5Tclose(int id) { return h5tclose(Id(id)); }

    /// <summary>The library's native int type, read after H5open has set it.</summary>
    public static int H5T_NATIVE_INT_g { get { return Native("H5T_NATIVE_INT_g"); } }
    public static int H5T_NATIVE_FLOAT_g { get { return Native("H5T_NATIVE_FLOAT_g"); } }

    static int Native(string variable)
    {
        // Mode 2 is RTLD_NOW, and dlopen on a library that is already loaded returns its existing
        // handle. The variable is read as a 64-bit hid_t and mapped to a handle like any returned
        // id.
        return Handle(*(long*)dlsym(dlopen(Lib, 2), variable));
    }
}
