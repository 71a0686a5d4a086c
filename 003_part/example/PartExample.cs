/*
 * The file is opened read-only with Module's handle-mapping H5Fopen and read through VCHDF's
 * wrappers. The types of its first two objects are printed. The integer dataset grid is read into
 * a 4 x 3 array and the float dataset values into five floats. Each dataset is closed before the
 * file.
 */
using System;

/// <summary>Reads sample.h5 (or the file named on the command line) through VCHDF.</summary>
class PartExample
{
    static void Main(string[] args)
    {
        var h = new VCHDF();
        h.H5open_VB();
        // H5open_VB comes first. Module.H5Fopen returns an int handle that the VCHDF wrappers
        // accept as it is.
        int file = Module.H5Fopen(args.Length > 0 ? args[0] : "sample.h5", (uint)h.H5F_ACC_RDONLY_VB(), h.H5P_DEFAULT_VB());
        Console.WriteLine("object 0 is a group: " + (h.H5Gget_objtype_by_idx_VB(file, 0) == h.H5G_GROUP_VB()));
        Console.WriteLine("object 1 is a dataset: " + (h.H5Gget_objtype_by_idx_VB(file, 1) == h.H5G_DATASET_VB()));

        int grid = Module.H5Dopen(file, "grid");
        // The array takes the file's 3 x 4 shape reversed. Each printed line shows the four cells
        // that share one second index.
        var cells = new int[4, 3];
        h.H5Dread_VB(grid, h.H5T_NATIVE_INT_VB(), h.H5S_ALL_VB(), h.H5S_ALL_VB(), h.H5P_DEFAULT_VB(), cells);
        for (int j = 0; j < 3; j++)
            Console.WriteLine("grid[*, " + j + "]: " + cells[0, j] + " " + cells[1, j] + " " + cells[2, j] + " " + cells[3, j]);
        Console.WriteLine("attributes of grid: " + h.H5Aget_num_attrs_VB(grid));
        h.H5Dclose_VB(grid);

        int values = Module.H5Dopen(file, "values");
        var numbers = new float[5];
        h.H5Dread_VB(values, h.H5T_NATIVE_FLOAT_VB(), h.H5S_ALL_VB(), h.H5S_ALL_VB(), h.H5P_DEFAULT_VB(), numbers);
        Console.WriteLine("values: " + string.Join(" ", numbers));
        h.H5Dclose_VB(values);
        h.H5Fclose_VB(file);
    }
}
