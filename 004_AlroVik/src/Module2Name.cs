/*
 * Module2Sub1 builds local values of its own struct and of Module3Name's point types, copies the
 * 2D point's x into the 3D point's zz, then passes buf on to Module1Name.mySub with a fixed tag.
 * The three static myType fields are not read or written here.
 */
using System;

namespace AlroVik
{
    public class Module2Name
    {
        public struct myType
        {
            public double Version;
            public double Price;
        }
        private static myType mtModule2Dim;
        public static myType mtModule2Public;
        private static myType mtModule2Private;
        public static void Module2Sub1(string buf)
        {
            Module2Name.myType mt1;
            mt1 = new Module2Name.myType();
            mt1.Version = 2.1;
            Module3Name.myPoint2D p;
            p = new Module3Name.myPoint2D();
            Module3Name.myPoint3D p3;
            p3 = new Module3Name.myPoint3D();
            p.x = (float)(11);
            // p.x was just set to 11, so zz gets 11 as well.
            p3.zz = p.x;
            Module1Name.mySub(buf, "from Module2");
        }
    }
}
