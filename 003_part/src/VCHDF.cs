/*
 * Exposes HDF5 library calls and constants as plain instance methods, so that callers who cannot
 * use the native C headers can inspect, read and close groups, datasets, dataspaces, attributes
 * and types. Most methods pass their arguments straight to the function of the same base name on
 * Module and return its status or identifier unchanged. The constant methods return fixed
 * literals, some after a native version check or after H5open, which sets up the native type
 * globals. Identifiers returned here, such as dataset, space and type handles, are passed into the
 * other methods and released through the matching close method. The H5Dread_VB overloads read into
 * a temporary unmanaged buffer, then copy the values into a managed int or float array.
 */
using System;
using System.Runtime.InteropServices;

public class VCHDF
{
    public VCHDF()
    {

    }
    // NOTE THAT HAS BEEN CREATED THIS INTERFACE TO ENABLE THE USE OF CONSTANTS / FUNCTIONS AND VARIABLES FROM NATIVE C FILES

    public int H5open_VB()
    {
        // Initializes the native library and passes back its status, so callers can start it
        // before using any handle-based method.
        return Module.H5open();
    }

    public int H5P_DEFAULT_VB()
    {
        // Returns a fixed 0 for the default property list rather than asking the native library
        // for it.
        return 0;
    }

    public int H5Fclose_VB(int file_id)
    {
        return Module.H5Fclose(file_id);
    }

    public int H5F_ACC_RDONLY_VB()
    {
        // Each access-flag method first runs the native version check with 1, 6, 4, then returns a
        // fixed flag value rather than reading it from the library.
        Module.H5check_version(1, 6, 4);
        return 0;
    }

    public int H5F_ACC_TRUNC_VB()
    {
        Module.H5check_version(1, 6, 4);
        return 2;
    }

    public int H5F_ACC_RDWR_VB()
    {
        Module.H5check_version(1, 6, 4);
        return 1;
    }

    public int H5Gclose_VB(int group_id)
    {
        return Module.H5Gclose(group_id);
    }

    public int H5Gget_objtype_by_idx_VB(int loc_id, ulong idx)
    {
        // The result can be compared with the values from H5G_GROUP_VB and H5G_DATASET_VB to tell
        // groups from datasets at position idx.
        return Module.H5Gget_objtype_by_idx(loc_id, idx);
    }

    public int H5G_GROUP_VB()
    {
        return 1;
    }

    public int H5G_DATASET_VB()
    {
        return 2;
    }

    public int H5Dget_space_VB(int dataset_id)
    {
        return Module.H5Dget_space(dataset_id);
    }

    public int H5Dget_type_VB(int dataset_id)
    {
        return Module.H5Dget_type(dataset_id);
    }

    public unsafe int H5Dread_VB(int dataset_id, int mem_type_id, int mem_space_id, int file_space_id, int xfer_plist_id, int[,,] Array3D)
    {
        int upper0 = Array3D.GetUpperBound(0);
        int upper1 = Array3D.GetUpperBound(1);
        int upper2 = Array3D.GetUpperBound(2);
        // The size is the element count times 4 bytes, which is the size of an int. For example, a
        // [2,3,4] array gives 24 elements and 96 bytes. The native read is given no length, so the
        // selection and mem_type_id must fill exactly this many 4-byte elements.
        int* buffer = (int*)Marshal.AllocHGlobal((upper2 + 1) * (upper1 + 1) * (upper0 + 1) * 4);
        var ret = Module.H5Dread(dataset_id, mem_type_id, mem_space_id, file_space_id, xfer_plist_id, (void*)buffer);
        int n = 0;
        // The copy runs with the first index fastest, so n = i + (upper0+1)*(j + (upper1+1)*k).
        // For [2,3,4], buffer[1] goes to [1,0,0], buffer[2] to [0,1,0] and buffer[6] to [0,0,1].
        for (int k = 0; k <= upper2; k++)
        {
            for (int j = 0; j <= upper1; j++)
            {
                for (int i = 0; i <= upper0; i++)
                {
                    Array3D[i, j, k] = buffer[n];
                    n++;
                }
            }
        }
        // The buffer is freed once the copy is done, and the native read status is then returned
        // as is. The copy runs whatever that status is.
        Marshal.FreeHGlobal((IntPtr)buffer);
        return ret;
    }

    public unsafe int H5Dread_VB(int dataset_id, int mem_type_id, int mem_space_id, int file_space_id, int xfer_plist_id, int[,] Array2D)
    {
        int upper0 = Array2D.GetUpperBound(0);
        int upper1 = Array2D.GetUpperBound(1);
        int* buffer = (int*)Marshal.AllocHGlobal((upper1 + 1) * (upper0 + 1) * 4);
        var ret = Module.H5Dread(dataset_id, mem_type_id, mem_space_id, file_space_id, xfer_plist_id, (void*)buffer);
        int n = 0;
        // The same ordering applies in two dimensions. For [2,3], buffer[1] goes to [1,0] and
        // buffer[2] goes to [0,1].
        for (int j = 0; j <= upper1; j++)
        {
            for (int i = 0; i <= upper0; i++)
            {
                Array2D[i, j] = buffer[n];
                n++;
            }
        }
        Marshal.FreeHGlobal((IntPtr)buffer);
        return ret;
    }

    public unsafe int H5Dread_VB(int dataset_id, int mem_type_id, int mem_space_id, int file_space_id, int xfer_plist_id, int[] Array1D)
    {
        int upper0 = Array1D.GetUpperBound(0);
        // upper0*4+4 equals Length*4. An empty array has upper bound -1, so it gets zero bytes and
        // no copy.
        int* buffer = (int*)Marshal.AllocHGlobal(upper0 * 4 + 4);
        var ret = Module.H5Dread(dataset_id, mem_type_id, mem_space_id, file_space_id, xfer_plist_id, (void*)buffer);
        for (int i = 0; i <= upper0; i++)
        {
            Array1D[i] = buffer[i];
        }
        Marshal.FreeHGlobal((IntPtr)buffer);
        return ret;
    }

    public unsafe int H5Dread_VB(int dataset_id, int mem_type_id, int mem_space_id, int file_space_id, int xfer_plist_id, float[,,] Array3D)
    {
        int upper0 = Array3D.GetUpperBound(0);
        int upper1 = Array3D.GetUpperBound(1);
        int upper2 = Array3D.GetUpperBound(2);
        // A float is also 4 bytes, so the sizing and first-index-fastest copy match the int
        // overload.
        float* buffer = (float*)Marshal.AllocHGlobal((upper2 + 1) * (upper1 + 1) * (upper0 + 1) * 4);
        var ret = Module.H5Dread(dataset_id, mem_type_id, mem_space_id, file_space_id, xfer_plist_id, (void*)buffer);
        int n = 0;
        for (int k = 0; k <= upper2; k++)
        {
            for (int j = 0; j <= upper1; j++)
            {
                for (int i = 0; i <= upper0; i++)
                {
                    Array3D[i, j, k] = buffer[n];
                    n++;
                }
            }
        }
        Marshal.FreeHGlobal((IntPtr)buffer);
        return ret;
    }

    public unsafe int H5Dread_VB(int dataset_id, int mem_type_id, int mem_space_id, int file_space_id, int xfer_plist_id, float[,] Array2D)
    {
        int upper0 = Array2D.GetUpperBound(0);
        int upper1 = Array2D.GetUpperBound(1);
        float* buffer = (float*)Marshal.AllocHGlobal((upper1 + 1) * (upper0 + 1) * 4);
        var ret = Module.H5Dread(dataset_id, mem_type_id, mem_space_id, file_space_id, xfer_plist_id, (void*)buffer);
        int n = 0;
        for (int j = 0; j <= upper1; j++)
        {
            for (int i = 0; i <= upper0; i++)
            {
                Array2D[i, j] = buffer[n];
                n++;
            }
        }
        Marshal.FreeHGlobal((IntPtr)buffer);
        return ret;
    }

    public unsafe int H5Dread_VB(int dataset_id, int mem_type_id, int mem_space_id, int file_space_id, int xfer_plist_id, float[] Array1D)
    {
        int upper0 = Array1D.GetUpperBound(0);
        // Same sizing as the int version: Length*4 bytes, and zero bytes for an empty array.
        float* buffer = (float*)Marshal.AllocHGlobal(upper0 * 4 + 4);
        var ret = Module.H5Dread(dataset_id, mem_type_id, mem_space_id, file_space_id, xfer_plist_id, (void*)buffer);
        for (int i = 0; i <= upper0; i++)
        {
            Array1D[i] = buffer[i];
        }
        Marshal.FreeHGlobal((IntPtr)buffer);
        return ret;
    }

    public int H5Dclose_VB(int dataset_id)
    {
        return Module.H5Dclose(dataset_id);
    }

    public int H5Sget_simple_extent_ndims_VB(int space_id)
    {
        return Module.H5Sget_simple_extent_ndims(space_id);
    }

    public int H5Sselect_all_VB(int space_id)
    {
        return Module.H5Sselect_all(space_id);
    }

    public int H5Sclose_VB(int space_id)
    {
        return Module.H5Sclose(space_id);
    }

    /// <summary>
    /// Both selection constants are the literal 0.
    /// </summary>
    public int H5S_SELECT_SET_VB()
    {
        return 0;
    }

    public int H5S_ALL_VB()
    {
        return 0;
    }

    public int H5Aget_num_attrs_VB(int loc_id)
    {
        return Module.H5Aget_num_attrs(loc_id);
    }

    public int H5Aopen_idx_VB(int loc_id, uint idx)
    {
        return Module.H5Aopen_idx(loc_id, idx);
    }

    public uint H5Tget_size_VB(int type_id)
    {
        return Module.H5Tget_size(type_id);
    }

    public int H5Tget_class_VB(int type_id)
    {
        return Module.H5Tget_class(type_id);
    }

    public int H5Tget_order_VB(int type_id)
    {
        return Module.H5Tget_order(type_id);
    }

    public int H5Tclose_VB(int type_id)
    {
        return Module.H5Tclose(type_id);
    }

    public int H5T_NATIVE_INT_VB()
    {
        // H5open runs first so that the native type global holds a valid identifier before it is
        // read. The result suits the mem_type_id of the int reads.
        Module.H5open();
        return Module.H5T_NATIVE_INT_g;
    }

    public int H5T_NATIVE_FLOAT_VB()
    {
        Module.H5open();
        return Module.H5T_NATIVE_FLOAT_g;
    }

    /// <summary>
    /// The fixed class values are meant to be compared with the result of H5Tget_class_VB.
    /// </summary>
    public int H5T_FLOAT_VB()
    {
        return 1;
    }

    public int H5T_INTEGER_VB()
    {
        return 0;
    }
}
