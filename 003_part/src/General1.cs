using System;

public static class General1
{
   public static void c(object Obj)
   {
      Console.WriteLine(Obj.ToString());
   } // c()

   public static void d(object Obj) 
   {
       #if DEBUG
       System.Diagnostics.Debug.WriteLine(Obj.ToString());
       #endif
   } // d()

   public static void m(object Obj)
   {
      System.Windows.Forms.MessageBox.Show(Obj.ToString());
   } // m()
} // General1
