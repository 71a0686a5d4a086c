/*
 * xUnit builds a new instance for each fact. Its constructor initialises the library and opens
 * sample.h5 read-only, and Dispose closes that file, while Module's id list keeps growing across
 * the facts. The facts check the layout of data read through VCHDF, the remapped object type
 * codes, and type, space and version queries.
 */
using System;
using Xunit;

/// <summary>VCHDF against sample.h5: grid (int, 3 x 4 in the file), values (5 floats), group Results.</summary>
public class VCHDFTests : IDisposable
{
    readonly VCHDF h = new VCHDF();
    readonly int file;

    public VCHDFTests()
    {
        h.H5open_VB();
        file = Module.H5Fopen("sample.h5", (uint)h.H5F_ACC_RDONLY_VB(), h.H5P_DEFAULT_VB());
    }

    public void Dispose() { h.H5Fclose_VB(file); }

    [Fact]
    public void DatasetsReadWithTheFirstIndexFastest()
    {
        int grid = Module.H5Dopen(file, "grid");
        // The 3 x 4 dataset goes into a 4 x 3 array, so cells[i, j] is expected to hold the file's
        // row j, column i. For example, cells[3, 0] is row 0, column 3.
        var cells = new int[4, 3];
        Assert.True(h.H5Dread_VB(grid, h.H5T_NATIVE_INT_VB(), h.H5S_ALL_VB(), h.H5S_ALL_VB(), h.H5P_DEFAULT_VB(), cells) >= 0);
        Assert.Equal(3, cells[3, 0]);
        Assert.Equal(21, cells[1, 2]);
        Assert.Equal(2, h.H5Aget_num_attrs_VB(grid));
        h.H5Dclose_VB(grid);

        int values = Module.H5Dopen(file, "values");
        var numbers = new float[5];
        h.H5Dread_VB(values, h.H5T_NATIVE_FLOAT_VB(), h.H5S_ALL_VB(), h.H5S_ALL_VB(), h.H5P_DEFAULT_VB(), numbers);
        Assert.Equal(new[] { 0.5f, 1.5f, 2.5f, 3.5f, 4.5f }, numbers);
        h.H5Dclose_VB(values);
    }

    [Fact]
    public void ObjectTypesUseTheCodesVCHDFComparesWith()
    {
        // These codes match only because Module's H5Gget_objtype_by_idx shifts the library's codes
        // up by one.
        Assert.Equal(h.H5G_GROUP_VB(), h.H5Gget_objtype_by_idx_VB(file, 0));
        Assert.Equal(h.H5G_DATASET_VB(), h.H5Gget_objtype_by_idx_VB(file, 1));
        Assert.Equal(h.H5G_DATASET_VB(), h.H5Gget_objtype_by_idx_VB(file, 2));
    }

    [Fact]
    public void TypesTellClassAndSize()
    {
        int values = Module.H5Dopen(file, "values");
        int type = h.H5Dget_type_VB(values);
        Assert.Equal(h.H5T_FLOAT_VB(), h.H5Tget_class_VB(type));
        Assert.Equal(4u, h.H5Tget_size_VB(type));
        h.H5Tclose_VB(type);
        int space = h.H5Dget_space_VB(values);
        Assert.Equal(1, h.H5Sget_simple_extent_ndims_VB(space));
        h.H5Sclose_VB(space);
        h.H5Dclose_VB(values);

        Assert.Equal(h.H5T_INTEGER_VB(), h.H5Tget_class_VB(h.H5T_NATIVE_INT_VB()));
        Assert.Equal(h.H5T_FLOAT_VB(), h.H5Tget_class_VB(h.H5T_NATIVE_FLOAT_VB()));
        // In HDF5's byte order codes, 0 is little-endian.
        Assert.Equal(0, h.H5Tget_order_VB(h.H5T_NATIVE_INT_VB()));
        // The version check answers instead of aborting the process.
        Assert.Equal(0, Module.H5check_version(1, 6, 4));
    }
}
