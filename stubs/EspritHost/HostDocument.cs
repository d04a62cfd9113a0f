// Stand-in for the CAM host program (part of stubs/EspritHost): the open document, with the group of
// picked features and operations that the add-in's commands read.
namespace EspritHost
{
    using System;
    using System.Collections.Generic;

    partial class HostDocument : Esprit.DocumentClass
    {
        readonly HostGroup group = new HostGroup();

        public override Esprit.Group Group => group;
    }

    class HostGroup : Esprit.GroupClass
    {
        readonly List<Esprit.GraphicObject> items = new List<Esprit.GraphicObject>();

        public override int Count => items.Count;
        public override Esprit.GraphicObject this[int Index] => items[Index - 1];
    }
}
